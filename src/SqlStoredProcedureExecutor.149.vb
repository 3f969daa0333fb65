' Calls a group of stored procedures by name and returns each one's result sets as a DataSet,
' while passing the procedure's return code, a query text and an error text back through ByRef
' arguments. The full worker functions resolve a Database from a connection string name, build a
' stored procedure command, turn each Nothing argument into DBNull, and run the command either
' inside the caller's transaction or on its own. After a successful run they copy the non-null
' output values back to the caller. The shorter overloads fill in Nothing for the transaction, the
' connection string name or both, then forward to the worker. A worker closes the connection only
' when no transaction was given; with a transaction, the caller owns the connection and its commit
' or rollback.
Option Strict Off

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_p_GetSQAnnexColumn" 
    ''' <summary>
    ''' Callers pass the transaction and connection name directly; Nothing for the transaction
    ''' selects the standalone path, and Nothing or "" for the name selects the configured default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexColumn(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), coltypeid As String, notincolid As System.Nullable(Of Int32), selectmode As String, ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty makes Nothing and "" behave the same here, so an empty name can never
        ' select a named connection; both use ConfigManager.ConnectionStringName().
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is created with CommandType StoredProcedure, so every name added below must
        ' match a parameter the procedure declares, or the call fails at execution.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQAnnexColumn")

        ' A ReturnValue parameter is not sent to the server, so whatever return_value holds on
        ' entry is ignored; the parameter only receives the procedure's RETURN code once the
        ' command has run.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty Nullable becomes DBNull, so the procedure sees SQL NULL rather than a default
        ' number; for example, annexid = Nothing sends NULL while annexid = 0 sends 0.
        If annexid.HasValue Then
            db.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            db.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Only Nothing is mapped to DBNull, so an empty string "" reaches the procedure as an
        ' empty string, unlike the connection name check above, which treats the two alike.
        If Not (coltypeid Is Nothing) Then
            db.AddParameter(cmd, "@colTypeId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, coltypeid)
        Else
            db.AddParameter(cmd, "@colTypeId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set afterwards through the Parameters collection because this AddParameter
        ' overload takes no size; it declares @colTypeId as a 10-character ANSI string.
        cmd.Parameters("@colTypeId").Size = 10

        If notincolid.HasValue Then
            db.AddParameter(cmd, "@notInColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, notincolid)
        Else
            db.AddParameter(cmd, "@notInColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not (selectmode Is Nothing) Then
            db.AddParameter(cmd, "@selectMode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, selectmode)
        Else
            db.AddParameter(cmd, "@selectMode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same 10-character declared length as @colTypeId, applied once the parameter exists in
        ' the collection.
        cmd.Parameters("@selectMode").Size = 10

        ' As an InputOutput parameter, the caller's current return_query is sent in and may be
        ' replaced by the procedure; unlike the pure inputs, Nothing is not swapped for DBNull
        ' here.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' An InputOutput string needs a size so the provider can reserve room for the returned
        ' text; 4000 is the most query text that can come back.
        cmd.Parameters("@Return_Query").Size = 4000
        ' Follows the same InputOutput pattern as @Return_Query, so the caller's existing error
        ' text is sent in and may be overwritten.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' A debug flag left as Nothing sends NULL, so the procedure applies its own handling of a
        ' missing flag.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If


        Dim appDataSet As DataSet

        Try
            ' The timeout is read from configuration on every call and must be set before
            ' execution; doing it inside Try means a failure here still passes through the Finally
            ' block.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut()

            ' With no transaction, ExecuteDataSet opens and releases its own connection. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other commands.
            If transaction Is Nothing Then
                appDataSet = db.ExecuteDataSet(cmd)
            Else
                appDataSet = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values are only readable after ExecuteDataSet has filled every result set. A
            ' DBNull result leaves the ByRef variable as the caller passed it; for example, if
            ' error was "" and @error comes back NULL, error stays "".
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' The boxed Int32 return code is converted into the Nullable(Of Integer) that the
                ' caller's return_value holds.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' A NULL @Return_Query keeps the text the caller sent in, so callers should reset
            ' return_query before the call if they need to detect that no query came back.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            ' The DataSet is returned only after all three outputs are copied, and the Finally
            ' block still runs before control reaches the caller.
            Return appDataSet

        Catch ex As Exception
            ' On any failure the ByRef arguments keep the caller's values, because they are
            ' assigned only after a successful execution.
            Throw ex

        Finally
            ' A caller-supplied transaction's connection is left open, because closing it would
            ' break later commands in that transaction. The Nothing and state checks skip the
            ' close when no connection is attached or it is already closed.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region " pr_p_GetSQAnnexColumnNew" 
    ''' <summary>
    ''' Simplest form: no transaction and the configured default connection; both are passed on as
    ''' Nothing.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexColumnNew(ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), coltypeid As String, notincolid As System.Nullable(Of Int32), selectmode As String, ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexColumnNew(Nothing, return_value, annexid, coltypeid, notincolid, selectmode, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs on the named connection without a transaction; a Nothing or empty name still falls back
    ''' to the default.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexColumnNew(ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), coltypeid As String, notincolid As System.Nullable(Of Int32), selectmode As String, ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexColumnNew(Nothing, return_value, annexid, coltypeid, notincolid, selectmode, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default connection; the caller must open the
    ''' transaction on a connection to that same database.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexColumnNew(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), coltypeid As String, notincolid As System.Nullable(Of Int32), selectmode As String, ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexColumnNew(transaction, return_value, annexid, coltypeid, notincolid, selectmode, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same parameter list and steps as pr_p_GetSQAnnexColumn; only the procedure name passed to
    ''' GetStoredProcCommand differs, so any change to one parameter block has to be repeated in
    ''' both.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexColumnNew(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), coltypeid As String, notincolid As System.Nullable(Of Int32), selectmode As String, ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The name string is the only link to the database object, so renaming the procedure means
        ' changing this literal.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQAnnexColumnNew")

        ' Declared first, like every worker here, though it is the procedure's RETURN code and is
        ' read back by name afterwards, not by position.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If annexid.HasValue Then
            db.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            db.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not (coltypeid Is Nothing) Then
            db.AddParameter(cmd, "@colTypeId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, coltypeid)
        Else
            db.AddParameter(cmd, "@colTypeId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The 10-character size matches the earlier worker, so both procedures receive @colTypeId
        ' with the same declared length.
        cmd.Parameters("@colTypeId").Size = 10

        If notincolid.HasValue Then
            db.AddParameter(cmd, "@notInColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, notincolid)
        Else
            db.AddParameter(cmd, "@notInColId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not (selectmode Is Nothing) Then
            db.AddParameter(cmd, "@selectMode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, selectmode)
        Else
            db.AddParameter(cmd, "@selectMode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        cmd.Parameters("@selectMode").Size = 10

        ' The caller's return_query is both sent in and possibly overwritten, so a value left over
        ' from a previous call travels to the procedure.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If


        Dim appDataSet As DataSet

        Try
            ' Applied to every run, with or without a transaction.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut()

            If transaction Is Nothing Then
                appDataSet = db.ExecuteDataSet(cmd)
            Else
                appDataSet = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Outputs are copied in a fixed order: return code, then query text, then error text.
            ' All three are copied or none are, depending on whether execution succeeded.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return appDataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' Connection cleanup depends only on whether a transaction was passed, not on whether
            ' execution succeeded.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region " pr_p_GetSQAnnexDesignerAnnexes" 
    ''' <summary>
    ''' Forwards with no transaction and the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexDesignerAnnexes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexDesignerAnnexes(Nothing, return_value, schemepurposeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection and no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexDesignerAnnexes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexDesignerAnnexes(Nothing, return_value, schemepurposeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses the caller's transaction and the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexDesignerAnnexes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexDesignerAnnexes(transaction, return_value, schemepurposeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Takes a single input, schemepurposeid, plus the shared return code, query text, error text
    ''' and debug arguments.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexDesignerAnnexes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQAnnexDesignerAnnexes")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing for schemepurposeid sends NULL, so the procedure receives no id rather than 0.
        If schemepurposeid.HasValue Then
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Same 4000-character InputOutput buffers for query and error text as in the other
        ' workers.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If


        Dim appDataSet As DataSet

        Try
            ' The timeout is set inside Try, right before the transaction check chooses which
            ' ExecuteDataSet overload to call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut()

            If transaction Is Nothing Then
                appDataSet = db.ExecuteDataSet(cmd)
            Else
                appDataSet = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Values are read by parameter name after execution; a NULL output leaves the caller's
            ' variable as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return appDataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' Inside a transaction the connection is left for the caller, who must end the
            ' transaction and close it.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region " pr_p_GetSQAnnexSchemePurposes" 
    ''' <summary>
    ''' Default connection and no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSchemePurposes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexSchemePurposes(Nothing, return_value, schemepurposeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection and no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSchemePurposes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexSchemePurposes(Nothing, return_value, schemepurposeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSchemePurposes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexSchemePurposes(transaction, return_value, schemepurposeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Takes the same single schemepurposeid input as pr_p_GetSQAnnexDesignerAnnexes; only the
    ''' procedure name differs.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSchemePurposes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQAnnexSchemePurposes")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty Nullable maps to DBNull before it reaches the procedure.
        If schemepurposeid.HasValue Then
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If


        Dim appDataSet As DataSet

        Try
            ' The timeout comes from ConfigManager, so every call in this class uses the same
            ' limit.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut()

            If transaction Is Nothing Then
                appDataSet = db.ExecuteDataSet(cmd)
            Else
                appDataSet = db.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code is taken from the ReturnValue parameter only after ExecuteDataSet
            ' completes.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return appDataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' The close runs only for the standalone path and only if the connection is still
            ' open.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region " pr_p_GetSQAnnexSelectorColumnsConfig" 
    ''' <summary>
    ''' Default connection and no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSelectorColumnsConfig(ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexSelectorColumnsConfig(Nothing, return_value, loancaseid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection and no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSelectorColumnsConfig(ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexSelectorColumnsConfig(Nothing, return_value, loancaseid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSelectorColumnsConfig(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexSelectorColumnsConfig(transaction, return_value, loancaseid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Its only input is loancaseid; the steps are the same as in the other single-input workers.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexSelectorColumnsConfig(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), loancaseid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQAnnexSelectorColumnsConfig")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing loancaseid is sent as NULL, letting the procedure tell "no id" apart from 0.
        If loancaseid.HasValue Then
            db.AddParameter(cmd, "@loancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@loancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If


        Dim appDataSet As DataSet

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut()

            If transaction Is Nothing Then
                appDataSet = db.ExecuteDataSet(cmd)
            Else
                appDataSet = db.ExecuteDataSet(cmd, transaction)
            End If

            ' A NULL return code leaves return_value as the caller had it, including Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return appDataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' Within a transaction the caller's connection stays open for later commands.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region " pr_p_GetSQAnnexes" 
    ''' <summary>
    ''' Passes Nothing for both the transaction and the connection string name to the overload that
    ''' takes both.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexes(Nothing, return_value, schemepurposeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Passes the caller's connection string name and Nothing for the transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexes(Nothing, return_value, schemepurposeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes the caller's transaction and Nothing for the connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSQAnnexes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_GetSQAnnexes(transaction, return_value, schemepurposeid, return_query, [error], debug, Nothing)
    End Function

#End Region
End Class
