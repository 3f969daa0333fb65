' Wraps a set of database stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. Each procedure has a group of overloads, and the shorter ones fill in
' Nothing for the transaction, the connection string name or both before calling the fullest
' overload. That overload picks the database, builds a parameter for each procedure argument, runs
' the command and copies the return code and any @error text back into the caller's ByRef
' variables. When the caller supplies no transaction, the method closes the command's connection
' after the run; a caller's transaction keeps its connection open.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "LoanAnnexContributor"

#Region "SPs for table LoanAnnexContributor "

#Region "pr_p_LoanAnnexContributorDataView"
    ''' <summary>
    ''' Runs with no transaction against the default connection string from ConfigManager, because
    ''' it passes Nothing for both to the full overload.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexContributorDataView(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexContributorDataView(Nothing, return_value, loanannexid, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Runs outside any transaction against the named connection string; an empty or Nothing name
    ''' still falls back to the ConfigManager default.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexContributorDataView(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexContributorDataView(Nothing, return_value, loanannexid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the procedure inside the caller's transaction on the default connection string. The
    ''' caller still owns the transaction and must commit or roll it back.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexContributorDataView(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexContributorDataView(transaction, return_value, loanannexid, Nothing)
    End Function
    
    ''' <summary>
    ''' Returns every result set of pr_p_LoanAnnexContributorDataView in one DataSet and sets
    ''' return_value from the procedure's return code. The other three overloads all end up here, so
    ''' a change to the parameter list or to cleanup only needs to be made in this one.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexContributorDataView(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' String.IsNullOrEmpty treats Nothing and "" the same way, so either one selects
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexContributorDataView")

        ' The incoming return_value is only a starting value. With ParameterDirection.ReturnValue,
        ' the procedure's RETURN code replaces it after the command executes.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL for
        ' @LoanAnnexId and not zero.
        If loanannexid.HasValue Then
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
        Else
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set inside the Try, so a failure to read it from ConfigManager still
            ' reaches the Finally cleanup.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim oDataSet As DataSet
            ' With a transaction, the command must run on that transaction's connection. Without
            ' one, ExecuteDataSet uses a connection of its own.
            If (transaction Is Nothing) Then
                oDataSet = db.ExecuteDataSet(command)
            Else
                oDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is copied back only when it is not DBNull. For example, if the
            ' caller passes 5 and the procedure returns 0, return_value becomes 0, but if the
            ' parameter comes back DBNull it stays 5.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The Finally block still runs after this Return, so the connection is closed before
            ' the caller gets the DataSet.
            Return oDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method controls it. Closing it while a
            ' caller's transaction is still open would break the rest of that transaction.
            If (transaction Is Nothing) Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region
#End Region

#End Region

#Region "LoanAnnexData"

#Region "SPs for table LoanAnnexData "

#Region "pr_p_LoanAnnexCopy"
    ''' <summary>
    ''' Copies data between two loan cases by running pr_p_LoanAnnexCopy outside any transaction
    ''' against the default connection. [error] is passed ByRef so the procedure can return message
    ''' text to the caller.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexCopy(ByRef return_value As System.Nullable(Of Int32), ByVal newloancaseid As System.Nullable(Of Int32), ByVal oldloancaseid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexCopy(Nothing, return_value, newloancaseid, oldloancaseid, createdby, [error], debug, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Same as the previous overload but with a chosen connection string; an empty name falls back
    ''' to the ConfigManager default.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexCopy(ByRef return_value As System.Nullable(Of Int32), ByVal newloancaseid As System.Nullable(Of Int32), ByVal oldloancaseid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexCopy(Nothing, return_value, newloancaseid, oldloancaseid, createdby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the copy inside the caller's transaction, so a later rollback by the caller also undoes
    ''' whatever the procedure wrote.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexCopy(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal newloancaseid As System.Nullable(Of Int32), ByVal oldloancaseid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexCopy(transaction, return_value, newloancaseid, oldloancaseid, createdby, [error], debug, Nothing)
    End Function
    
    Public Shared Function pr_p_LoanAnnexCopy(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal newloancaseid As System.Nullable(Of Int32), ByVal oldloancaseid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexCopy")

        ' As in every full overload here, @RETURN_VALUE is added first and holds the procedure's
        ' RETURN status, not a result row.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each optional id is mapped the same way: a value is sent as is, and an empty Nullable
        ' becomes SQL NULL. The procedure decides what a NULL id means.
        If newloancaseid.HasValue Then
            db.AddParameter(command, "@NewLoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, newloancaseid)
        Else
            db.AddParameter(command, "@NewLoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If oldloancaseid.HasValue Then
            db.AddParameter(command, "@OldLoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, oldloancaseid)
        Else
            db.AddParameter(command, "@OldLoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If createdby.HasValue Then
            db.AddParameter(command, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(command, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current text is sent in and the procedure can
        ' overwrite it. DbType.AnsiString maps to a non-Unicode string type.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A fixed Size of 4000 lets the returned message be up to 4000 characters. Without it, the
        ' parameter size would depend on the text the caller passed in.
        command.Parameters("@error").Size = 4000
        ' debug is three-valued: True, False, or SQL NULL when the Nullable is empty.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim oDataSet As DataSet
            If (transaction Is Nothing) Then
                oDataSet = db.ExecuteDataSet(command)
            Else
                oDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is read after ExecuteDataSet has finished, because output and return
            ' values are only filled in once the command has completed.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A DBNull @error leaves the caller's [error] unchanged. Any other value is converted
            ' with CStr and replaces it, even when it is an empty string.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return oDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Same cleanup rule: only a connection opened without a caller transaction is closed
            ' here.
            If (transaction Is Nothing) Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_p_LoanAnnexData"
    Public Shared Function pr_p_LoanAnnexData(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexData(Nothing, return_value, loanannexid, [error], debug, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Chooses the connection string by name; an empty or Nothing name uses the ConfigManager
    ''' default.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexData(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexData(Nothing, return_value, loanannexid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexData(transaction, return_value, loanannexid, [error], debug, Nothing)
    End Function
    
    Public Shared Function pr_p_LoanAnnexData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexData")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If loanannexid.HasValue Then
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
        Else
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The message parameter works as in pr_p_LoanAnnexCopy: InputOutput, non-Unicode, and
        ' sized to 4000 on the next line.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim oDataSet As DataSet
            If (transaction Is Nothing) Then
                oDataSet = db.ExecuteDataSet(command)
            Else
                oDataSet = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' [error] is only overwritten when the procedure returns a non-null message, so
            ' callers who need to tell a new message from an old one should clear it first.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return oDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied; a transaction's
            ' connection stays open for the caller.
            If (transaction Is Nothing) Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_p_LoanAnnexDataView"
    ''' <summary>
    ''' Runs pr_p_LoanAnnexDataView outside any transaction on the default connection. The annex id
    ''' argument here is named p_loanannexid, matching the procedure's own parameter name.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexDataView(ByRef return_value As System.Nullable(Of Int32), ByVal p_loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexDataView(Nothing, return_value, p_loanannexid, [error], debug, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Uses the named connection string, or the ConfigManager default when the name is empty.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexDataView(ByRef return_value As System.Nullable(Of Int32), ByVal p_loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexDataView(Nothing, return_value, p_loanannexid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexDataView(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexDataView(transaction, return_value, p_loanannexid, [error], debug, Nothing)
    End Function
    
    Public Shared Function pr_p_LoanAnnexDataView(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_loanannexid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexDataView")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty p_loanannexid is sent as SQL NULL, not as zero.
        If p_loanannexid.HasValue Then
            db.AddParameter(command, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanannexid)
        Else
            db.AddParameter(command, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is an InputOutput AnsiString parameter, given a fixed size of 4000 on the next
        ' line so long messages can come back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim oDataSet As DataSet
            If (transaction Is Nothing) Then
                oDataSet = db.ExecuteDataSet(command)
            Else
                oDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is copied back only when it is not DBNull, so the caller's earlier
            ' value survives a null return.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return oDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when a transaction was supplied, because the transaction
            ' still needs it.
            If (transaction Is Nothing) Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region
#End Region

#End Region

#Region "LoanAnnexItems"

#Region "SPs for table LoanAnnexItems "

#Region "pr_p_LoanAnnexItemFormula"

    Public Shared Function pr_p_LoanAnnexItemFormula(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal loanannexcoefficientitemid As System.Nullable(Of Int32), ByVal schemecontributorid As System.Nullable(Of Int32), ByVal loanannexcolheadingid As System.Nullable(Of Int32), ByVal loanannexperiodiccolid As System.Nullable(Of Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItemFormula(Nothing, return_value, loanannexid, loanannexcoefficientitemid, schemecontributorid, loanannexcolheadingid, loanannexperiodiccolid, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Uses the named connection string, or the ConfigManager default when the name is empty.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItemFormula(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal loanannexcoefficientitemid As System.Nullable(Of Int32), ByVal schemecontributorid As System.Nullable(Of Int32), ByVal loanannexcolheadingid As System.Nullable(Of Int32), ByVal loanannexperiodiccolid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItemFormula(Nothing, return_value, loanannexid, loanannexcoefficientitemid, schemecontributorid, loanannexcolheadingid, loanannexperiodiccolid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItemFormula(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal loanannexcoefficientitemid As System.Nullable(Of Int32), ByVal schemecontributorid As System.Nullable(Of Int32), ByVal loanannexcolheadingid As System.Nullable(Of Int32), ByVal loanannexperiodiccolid As System.Nullable(Of Int32)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItemFormula(transaction, return_value, loanannexid, loanannexcoefficientitemid, schemecontributorid, loanannexcolheadingid, loanannexperiodiccolid, Nothing)
    End Function
    
    ''' <summary>
    ''' Sends the annex, coefficient item, scheme contributor, column heading and periodic column
    ''' ids, any of which may be SQL NULL. Returns the procedure's result sets and its return code.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItemFormula(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal loanannexcoefficientitemid As System.Nullable(Of Int32), ByVal schemecontributorid As System.Nullable(Of Int32), ByVal loanannexcolheadingid As System.Nullable(Of Int32), ByVal loanannexperiodiccolid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexItemFormula")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each of the five ids is handled the same way: HasValue sends the number, otherwise
        ' DBNull.Value. A caller can therefore leave any subset of them empty.
        If loanannexid.HasValue Then
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
        Else
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If loanannexcoefficientitemid.HasValue Then
            db.AddParameter(command, "@LoanAnnexCoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexcoefficientitemid)
        Else
            db.AddParameter(command, "@LoanAnnexCoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If schemecontributorid.HasValue Then
            db.AddParameter(command, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemecontributorid)
        Else
            db.AddParameter(command, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If loanannexcolheadingid.HasValue Then
            db.AddParameter(command, "@LoanAnnexColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexcolheadingid)
        Else
            db.AddParameter(command, "@LoanAnnexColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If loanannexperiodiccolid.HasValue Then
            db.AddParameter(command, "@LoanAnnexPeriodicColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexperiodiccolid)
        Else
            db.AddParameter(command, "@LoanAnnexPeriodicColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim oDataSet As DataSet
            If (transaction Is Nothing) Then
                oDataSet = db.ExecuteDataSet(command)
            Else
                oDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' This procedure has no output text parameter, so @RETURN_VALUE is the only value read
            ' back after execution.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            Return oDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The command's connection is closed only when the method ran without a caller
            ' transaction.
            If (transaction Is Nothing) Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_p_LoanAnnexItems"
    ''' <summary>
    ''' Runs pr_p_LoanAnnexItems for one annex outside any transaction on the default connection and
    ''' returns its result sets.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItems(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItems(Nothing, return_value, loanannexid, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Uses the named connection string, or the ConfigManager default when the name is empty.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItems(ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItems(Nothing, return_value, loanannexid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItems(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItems(transaction, return_value, loanannexid, Nothing)
    End Function
    
    Public Shared Function pr_p_LoanAnnexItems(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loanannexid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexItems")

        ' @RETURN_VALUE holds the RETURN status; the incoming return_value is replaced once the
        ' command has run.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If loanannexid.HasValue Then
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loanannexid)
        Else
            db.AddParameter(command, "@LoanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim oDataSet As DataSet
            If (transaction Is Nothing) Then
                oDataSet = db.ExecuteDataSet(command)
            Else
                oDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is read after ExecuteDataSet, because return values are only filled
            ' in once the command has completed.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            Return oDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing happens only without a caller transaction, so a transaction spanning several
            ' of these calls keeps its connection open.
            If (transaction Is Nothing) Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_p_LoanAnnexItemsDisplay"
    ''' <summary>
    ''' Looks up items by loan case id, not annex id. It passes Nothing for both the transaction and
    ''' the connection string name to the four-argument overload.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItemsDisplay(ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItemsDisplay(Nothing, return_value, loancaseid, Nothing)
    End Function
    
    
    ''' <summary>
    ''' Passes the chosen connection string name and no transaction to the four-argument overload.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItemsDisplay(ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
                 Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItemsDisplay(Nothing, return_value, loancaseid, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes the caller's transaction and Nothing for the connection string name to the
    ''' four-argument overload.
    ''' </summary>
    Public Shared Function pr_p_LoanAnnexItemsDisplay(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32)) As DataSet
                   Return SqlStoredProcedureExecutor.pr_p_LoanAnnexItemsDisplay(transaction, return_value, loancaseid, Nothing)
    End Function
    
#End Region

#End Region

#End Region

End Class
