' Runs a set of stored procedures through shared functions that return the procedure's result sets
' as a DataSet and copy its return code and string output parameters back into ByRef arguments.
' Each full overload picks a Database from a named connection string, or from ConfigManager's
' default when none is given. It builds the stored-procedure command, sending every nullable input
' either as its value or as SQL NULL, and runs it either standalone or inside a caller's
' transaction. It then reads the output parameters. The shorter overloads fill in a Nothing
' transaction and/or a Nothing connection name and forward to the full overload, so each
' procedure's logic sits in one function. A connection opened for a standalone call is closed in
' Finally, while a connection that belongs to a supplied transaction is left open for the caller.
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports System
Imports System.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "pr_p_GetAnnexColQuery"

    Public Shared Function pr_p_GetAnnexColQuery(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_level As Nullable(Of Int32), p_annexid As Nullable(Of Int32), p_coltypeid As Nullable(Of Int32), p_notincolid As Nullable(Of Int32), ByRef returnquery As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' An empty string is treated the same as Nothing, so both select
        ' ConfigManager.ConnectionStringName. Any other value must be a connection string name
        ' that DatabaseFactory can resolve from configuration, or CreateDatabase fails before the
        ' command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets the command type to stored procedure, so the text holds only
        ' the procedure name and every value below is bound as a named parameter rather than
        ' spliced into SQL.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetAnnexColQuery")
        ' A ReturnValue parameter receives the procedure's RETURN status. The return_value passed
        ' in is never sent to the procedure and only matters if the database reports NULL, in
        ' which case the caller's variable is left as it was.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is sent as its value when present and as DBNull.Value otherwise, so
        ' the procedure always receives an explicit SQL NULL for a missing argument. For example,
        ' p_level = 3 with p_annexid = Nothing binds @p_level to 3 and @p_annexId to NULL.
        If p_level.HasValue Then
            db.AddParameter(command, "@p_level", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_level)
        Else
            db.AddParameter(command, "@p_level", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_annexid.HasValue Then
            db.AddParameter(command, "@p_annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_annexid)
        Else
            db.AddParameter(command, "@p_annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_coltypeid.HasValue Then
            db.AddParameter(command, "@p_colTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_coltypeid)
        Else
            db.AddParameter(command, "@p_colTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_notincolid.HasValue Then
            db.AddParameter(command, "@p_notInColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_notincolid)
        Else
            db.AddParameter(command, "@p_notInColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @returnQuery is InputOutput, so the string the caller passes is also sent into the
        ' procedure, which may read it and replace it.
        db.AddParameter(command, "@returnQuery", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, returnquery)
        ' A variable-length output needs an explicit size. Otherwise the size would be inferred
        ' from the input string, and a short or Nothing input could not carry a longer result
        ' back. With 4000, values up to 4000 characters are returned.
        command.Parameters("@returnQuery").Size = 4000

        ' @error follows the same InputOutput pattern and 4000-character limit as @returnQuery, so
        ' the caller's current message goes in and the procedure's message comes back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        ' @debug is a three-state flag: True, False, or NULL when the caller gives no value.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' The timeout comes from shared configuration and is set before the branch below, so
            ' standalone and transactional executions both use it.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, ExecuteDataSet gets and opens a connection from db on its
            ' own. With a transaction, the command runs on that transaction's connection, so its
            ' effects commit or roll back together with the caller's other statements.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Output parameters are read only after ExecuteDataSet has consumed every result set,
            ' which is when ADO.NET fills them. Each ByRef argument is overwritten only when the
            ' database returned a non-NULL value. For example, if @error comes back NULL, the
            ' caller's [error] still holds whatever it held before the call.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@returnQuery")) Then returnquery = CType(db.GetParameterValue(command, "@returnQuery"), String)
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call that owns its connection closes it. With a supplied transaction the
            ' connection belongs to that transaction and must stay open so the caller can run
            ' further commands and then commit or roll back. The Nothing check covers a command
            ' that never had a connection attached.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region ' "pr_p_GetAnnexColQuery"


#Region "pr_p_GetAnnexColumns"

    ''' <summary>
    ''' Standalone call against the configured default connection: Nothing is forwarded for both the
    ''' transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexColumns(ByRef return_value As Nullable(Of Int32), p_AnnexId As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexColumns(CType(Nothing, DbTransaction), return_value, p_AnnexId, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call against a chosen connection string name. Nothing or empty still falls back
    ''' to the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexColumns(ByRef return_value As Nullable(Of Int32), p_AnnexId As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_p_GetAnnexColumns(CType(Nothing, DbTransaction), return_value, p_AnnexId, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The Database is still built from the default
    ''' connection name, so the transaction should come from a connection to that same database.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexColumns(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_AnnexId As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexColumns(transaction, return_value, p_AnnexId, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetAnnexColumns(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_AnnexId As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names bound below must match the ones declared by pr_p_GetAnnexColumns,
        ' because a stored-procedure command binds by name.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetAnnexColumns")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_AnnexId.HasValue Then
            db.AddParameter(command, "@p_AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_AnnexId)
        Else
            db.AddParameter(command, "@p_AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' With no returnQuery in this procedure, @error is the only InputOutput string. Its
        ' 4000-character size keeps the returned message from being limited to the length of the
        ' caller's input.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' The same two execution paths as pr_p_GetAnnexColQuery: ExecuteDataSet manages its
            ' own connection when transaction is Nothing, and otherwise runs on the transaction's
            ' connection.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return status and @error are copied back only when non-NULL, so a caller that
            ' inspects [error] should clear it before the call if it needs to tell a new message
            ' from an old one.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region ' "pr_p_GetAnnexColumns"

#Region "pr_p_GetAnnexDLBAnnexList"

    ''' <summary>
    ''' Standalone call against the default connection for a procedure with five nullable integer
    ''' filters. Each filter that is Nothing reaches the procedure as NULL.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexDLBAnnexList(ByRef return_value As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_annexid As Nullable(Of Int32), p_loanannexid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_querytype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexDLBAnnexList(CType(Nothing, DbTransaction), return_value, p_schemepurposeid, p_annexid, p_loanannexid, p_loancaseid, p_querytype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call with a chosen connection name. The nine caller arguments keep their order
    ''' and gain a leading Nothing transaction.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexDLBAnnexList(ByRef return_value As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_annexid As Nullable(Of Int32), p_loanannexid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_querytype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_p_GetAnnexDLBAnnexList(CType(Nothing, DbTransaction), return_value, p_schemepurposeid, p_annexid, p_loanannexid, p_loancaseid, p_querytype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call on the default connection. Nothing is forwarded as the connection name,
    ''' so ConfigManager's name is used.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexDLBAnnexList(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_annexid As Nullable(Of Int32), p_loanannexid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_querytype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexDLBAnnexList(transaction, return_value, p_schemepurposeid, p_annexid, p_loanannexid, p_loancaseid, p_querytype, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetAnnexDLBAnnexList(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_schemepurposeid As Nullable(Of Int32), p_annexid As Nullable(Of Int32), p_loanannexid As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), p_querytype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The five filters are bound in the same order as the method's arguments, though binding
        ' is by name, so reordering these calls would not change which value reaches which
        ' procedure parameter.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetAnnexDLBAnnexList")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_schemepurposeid.HasValue Then
            db.AddParameter(command, "@p_schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemepurposeid)
        Else
            db.AddParameter(command, "@p_schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_annexid.HasValue Then
            db.AddParameter(command, "@p_annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_annexid)
        Else
            db.AddParameter(command, "@p_annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_loanannexid.HasValue Then
            db.AddParameter(command, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanannexid)
        Else
            db.AddParameter(command, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_loancaseid.HasValue Then
            db.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @p_queryType is passed through like the other filters: an integer, or NULL when
        ' p_querytype has no value. For example, p_querytype = 2 with every other filter Nothing
        ' sends 2 and four NULLs.
        If p_querytype.HasValue Then
            db.AddParameter(command, "@p_queryType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_querytype)
        Else
            db.AddParameter(command, "@p_queryType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' A standalone call here opens and releases its own connection inside ExecuteDataSet.
            ' The Finally block only closes a connection that is still open on the command.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Only the return status and @error come back from this procedure. Both are copied
            ' into the ByRef arguments only when non-NULL.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region ' "pr_p_GetAnnexDLBAnnexList"

#Region "pr_p_GetAnnexItemFormula"

    ''' <summary>
    ''' Standalone call against the default connection for the annex item formula lookup, which
    ''' takes four nullable integer keys.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexItemFormula(ByRef return_value As Nullable(Of Int32), annexid As Nullable(Of Int32), schemecontributorid As Nullable(Of Int32), colheadingid As Nullable(Of Int32), coefficientitemid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexItemFormula(CType(Nothing, DbTransaction), return_value, annexid, schemecontributorid, colheadingid, coefficientitemid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call with a chosen connection name. Nothing or empty falls back to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexItemFormula(ByRef return_value As Nullable(Of Int32), annexid As Nullable(Of Int32), schemecontributorid As Nullable(Of Int32), colheadingid As Nullable(Of Int32), coefficientitemid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_p_GetAnnexItemFormula(CType(Nothing, DbTransaction), return_value, annexid, schemecontributorid, colheadingid, coefficientitemid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call on the default connection, forwarding Nothing as the connection name.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexItemFormula(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), annexid As Nullable(Of Int32), schemecontributorid As Nullable(Of Int32), colheadingid As Nullable(Of Int32), coefficientitemid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexItemFormula(transaction, return_value, annexid, schemecontributorid, colheadingid, coefficientitemid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for pr_p_GetAnnexItemFormula. Unlike the other procedures here, its bound
    ''' parameter names have no p_ prefix, and they must match this procedure's own declared names.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexItemFormula(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), annexid As Nullable(Of Int32), schemecontributorid As Nullable(Of Int32), colheadingid As Nullable(Of Int32), coefficientitemid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command name and the four key parameters below are fixed strings. Renaming a
        ' parameter in the database means editing the matching AddParameter name here as well.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetAnnexItemFormula")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If annexid.HasValue Then
            db.AddParameter(command, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            db.AddParameter(command, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If schemecontributorid.HasValue Then
            db.AddParameter(command, "@schemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemecontributorid)
        Else
            db.AddParameter(command, "@schemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If colheadingid.HasValue Then
            db.AddParameter(command, "@colHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, colheadingid)
        Else
            db.AddParameter(command, "@colHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If coefficientitemid.HasValue Then
            db.AddParameter(command, "@coefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientitemid)
        Else
            db.AddParameter(command, "@coefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput with a 4000-character size, as in the other wrappers, so longer
        ' messages are not limited by the input's length.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Standalone execution uses a connection managed by ExecuteDataSet, while
            ' transactional execution uses the caller's connection and leaves it open.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The outputs are copied back after the DataSet is complete. A NULL from the database
            ' leaves the caller's return_value or [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region ' "pr_p_GetAnnexItemFormula"

#Region "pr_p_GetAnnexPreLSDetails"

    ''' <summary>
    ''' Standalone call against the default connection for a procedure keyed only by a nullable loan
    ''' case id.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexPreLSDetails(ByRef return_value As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexPreLSDetails(CType(Nothing, DbTransaction), return_value, p_loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call with a chosen connection name. An empty name behaves like Nothing.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexPreLSDetails(ByRef return_value As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_p_GetAnnexPreLSDetails(CType(Nothing, DbTransaction), return_value, p_loancaseid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call on the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetAnnexPreLSDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetAnnexPreLSDetails(transaction, return_value, p_loancaseid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetAnnexPreLSDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_loancaseid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetAnnexPreLSDetails")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A p_loancaseid of Nothing sends NULL for @p_LoanCaseId, leaving it to the procedure to
        ' decide what a missing loan case means.
        If p_loancaseid.HasValue Then
            db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                ' Without a transaction the connection is opened and released by ExecuteDataSet;
                ' with one, the command shares the transaction's connection.
                returnDataSet = db.ExecuteDataSet(command)
            Else
                returnDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Return status and @error are read after execution and copied only when non-NULL.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owns it, meaning no transaction was
            ' supplied and the command still has an open connection.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region ' "pr_p_GetAnnexPreLSDetails"

#Region "pr_p_GetApplicantBankInformation"

    ''' <summary>
    ''' Standalone call against the default connection for a procedure keyed by a nullable scheme
    ''' id. It forwards Nothing for both the transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_p_GetApplicantBankInformation(ByRef return_value As Nullable(Of Int32), p_schemeid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetApplicantBankInformation(CType(Nothing, DbTransaction), return_value, p_schemeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call with a chosen connection name, forwarded with a Nothing transaction.
    ''' </summary>
    Public Shared Function pr_p_GetApplicantBankInformation(ByRef return_value As Nullable(Of Int32), p_schemeid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_p_GetApplicantBankInformation(CType(Nothing, DbTransaction), return_value, p_schemeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call, forwarded with Nothing as the connection name so the configured default
    ''' is used.
    ''' </summary>
    Public Shared Function pr_p_GetApplicantBankInformation(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_schemeid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetApplicantBankInformation(transaction, return_value, p_schemeid, [error], debug, Nothing)
    End Function

#End Region ' "pr_p_GetApplicantBankInformation"

End Class
