' Runs the stored procedures pr_rbi_GetRBIStatement3 to pr_rbi_GetRBIStatement8 and returns each
' one's result sets as a DataSet. All of them take the same inputs: financial year id, org element
' id, amount-in-lacs flag and debug flag. Each procedure has thin overloads that supply Nothing
' for a missing transaction or connection string name and forward to one full eight-argument
' overload. That overload picks the database, builds the parameters, executes, and copies the
' return code and @error text back. The ByRef arguments are passed straight through every wrapper,
' so values written by the full overload reach the original caller.
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Runs pr_rbi_GetRBIStatement3 outside any transaction against the named connection string.
    ''' Passing Nothing or an empty name falls back to the configured default, because the full
    ''' overload tests the name with String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement3(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_rbi_GetRBIStatement3(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs pr_rbi_GetRBIStatement3 inside the caller's transaction on the default connection. The
    ''' caller keeps ownership of that transaction's connection, and the full overload never closes
    ''' it.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement3(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement3(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Does the work for every Statement3 overload: choose the database, add the parameters,
    ''' execute, then copy the outputs back. Outputs are read only after ExecuteDataSet has
    ''' returned, so if execution throws, return_value and [error] keep whatever the caller passed
    ''' in.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement3(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' An empty string is treated the same as Nothing here, so only a non-empty name selects a
        ' specific connection string; anything else uses ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command only names the procedure at this point; no connection is attached until
        ' execution.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement3")
        ' A ReturnValue parameter is not sent to the server, so the incoming return_value has no
        ' effect. The parameter only receives the procedure's RETURN code once the command has
        ' run.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input becomes SQL NULL when unset. For example, p_financialyearid =
        ' Nothing sends DBNull.Value, while p_financialyearid = 2 sends the boxed Integer 2.
        ' Passing DBNull explicitly keeps the parameter present on the command with a defined
        ' value.
        If (p_financialyearid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same NULL mapping for the org element id. The declared type is Int32 in both branches,
        ' so the parameter's SQL type does not depend on whether a value was given.
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The flag follows the same rule: Nothing becomes NULL, not False, so the procedure
        ' receives an unset flag as distinct from an explicit False.
        If (p_amountinlacs.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error travels both ways. The caller's current text goes in, and whatever the procedure
        ' leaves in the parameter is read back into the ByRef argument after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size. 4000 bounds how much text the
        ' procedure can hand back through @error.
        dbCommand.Parameters("@error").Size = 4000
        ' Debug is mapped like the other flags: Nothing sends NULL rather than False.
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager on each call, so changing that setting
            ' affects each full overload here without code changes.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, ExecuteDataSet manages its own connection. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are only available after the result sets have been fully read, which
            ' ExecuteDataSet has done by this point. A DBNull return leaves return_value
            ' unchanged; a RETURN 0, for example, yields the boxed Integer 0, which is converted
            ' into the Nullable and written back.
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' @error is copied back only when the procedure left a non-NULL value, so a NULL keeps
            ' the caller's original string.
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            ' The exception reaches the caller after the Finally block has run, and the ByRef
            ' outputs stay as they were on entry.
            Throw ex
        Finally
            ' Only a connection that did not come with a transaction is closed; a transaction's
            ' connection stays open for the caller to commit or roll back. The Nothing test covers
            ' a command that never had a connection attached.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest form for Statement4: no transaction and the configured default connection, achieved
    ''' by forwarding Nothing for both.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement4(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement4(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs outside a transaction against a named connection; an empty or Nothing name still
    ''' resolves to the default.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement4(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_rbi_GetRBIStatement4(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction while using the default connection string name.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement4(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement4(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full Statement4 overload. It repeats the Statement3 steps and differs only in the procedure
    ''' name, so any change to parameter handling has to be made in each full overload separately.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement4(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Same rule as before: only a non-empty name overrides ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names added below must match this procedure's declared parameters. The server
        ' rejects a call that names a parameter the procedure does not have.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement4")
        ' The incoming return_value has no effect because ReturnValue parameters are output-only.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_financialyearid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_amountinlacs.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Set after AddParameter, because the parameter must already be in the collection to be
        ' looked up by name.
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout applies to the whole execution, including reading every result set into
            ' the DataSet.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Read only after execution. A DBNull return code leaves the caller's return_value as
            ' it was.
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only what this call opened on its own; inside a transaction the connection is
            ' left to the caller.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Statement5 with no transaction on the default connection; both omitted arguments are
    ''' forwarded as Nothing.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement5(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement5(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Statement5 outside a transaction on a named connection, with an empty name meaning the
    ''' default.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement5(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_rbi_GetRBIStatement5(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Statement5 inside the caller's transaction; the connection name is left as Nothing, so the
    ''' default applies.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement5(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement5(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full Statement5 overload, following the same build, execute and copy-back order as the other
    ''' full overloads.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement5(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name here is the only difference from the neighbouring full overloads.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement5")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing sends NULL; a value such as 5 is sent as the Integer 5.
        If (p_financialyearid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_amountinlacs.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput lets the caller seed @error and read the procedure's text back through the
        ' same ByRef argument.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The transaction decides which connection is used and whether this method may close
            ' it afterwards.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error leaves the caller's string as passed in.
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Skipped inside a transaction so the caller can still commit or roll back on the same
            ' open connection.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Statement6 with no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement6(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement6(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Statement6 on a named connection with no transaction; an empty name resolves to the default.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement6(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_rbi_GetRBIStatement6(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Statement6 inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement6(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement6(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full Statement6 overload; the wrappers above all end here with their missing arguments set
    ''' to Nothing.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement6(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Only the procedure name distinguishes this command from the other full overloads.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement6")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_financialyearid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' An unset flag is sent as NULL rather than False.
        If (p_amountinlacs.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If (transaction Is Nothing) Then
                ' ExecuteDataSet reads every result set the procedure returns into one DataSet,
                ' one table per set.
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Copied back only when non-NULL, matching the return code rule above.
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The State check means only an open connection is closed.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Statement7 with no transaction and the configured default connection.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement7(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement7(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Statement7 outside a transaction on the named connection, or the default if the name is
    ''' empty.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement7(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_rbi_GetRBIStatement7(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Statement7 inside the caller's transaction, using the default connection name.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement7(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_rbi_GetRBIStatement7(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full Statement7 overload; same steps and output rules as the full Statement3 overload.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement7(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is the sole difference from the neighbouring full overloads.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement7")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_financialyearid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_amountinlacs.HasValue = True) Then
            ' Nothing maps to NULL, so True, False and unset reach the procedure as three distinct
            ' values.
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' Set inside the Try, so a failure here also passes through the Finally block.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                ' The RETURN code is written back only when the server supplied one.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (DBNull.Value.Equals(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when a transaction owns it.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Statement8 with no transaction and the configured default connection. It forwards Nothing
    ''' for both the transaction and the connection name to the eight-argument Statement8 overload.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement8(ByRef return_value As System.Nullable(Of Integer), ByVal p_financialyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_amountinlacs As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Both Nothing arguments select the no-transaction path and the ConfigManager connection
        ' name. return_value and [error] are passed ByRef, so any values written by the target
        ' overload come back to this caller.
        Return pr_rbi_GetRBIStatement8(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function

End Class
