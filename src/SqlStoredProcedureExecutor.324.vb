' Wraps a group of SQL Server reporting stored procedures as shared functions, each returning the
' procedure's result sets as a DataSet. For each procedure, the shorter overloads only fill in
' Nothing for the transaction and/or the connection string name and forward to the full overload,
' which does all the work. The full overload picks a Database from the named connection string,
' falling back to ConfigManager.ConnectionStringName. It builds a stored-procedure command, binds
' each nullable input as its value or DBNull, runs it in the caller's transaction when one is
' given, and then copies non-null output values back into the ByRef arguments. Without a
' transaction the method closes the command's connection in Finally; with a transaction it leaves
' the connection to the caller.
Imports System.Diagnostics
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_interestProvisionStatement"
    ''' <summary>
    ''' Full overload for the interest provision statement, taking an as-on date and a from/to
    ''' account id pair. It is the only overload in its region, so callers pass transaction (Nothing
    ''' for none) and connectionStringName (Nothing or "" for the configured default) themselves.
    ''' </summary>
    Public Shared Function pr_x_r_interestProvisionStatement(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), p_fromaccountid As System.Nullable(Of Integer), p_toaccountid As System.Nullable(Of Integer), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing

        ' Both Nothing and an empty string select the configured default name. Any other value
        ' must name a configured connection string, or CreateDatabase fails before any command is
        ' built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand makes this a stored-procedure command, so the parameters below bind
        ' to the procedure's parameters by name, such as "@p_asOnDate". Renaming one here without
        ' renaming it in the procedure breaks the call.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_interestProvisionStatement")

        ' The procedure's RETURN statement fills this parameter. What the caller gets back in
        ' return_value is read from the parameter after execution, not the value handed in here.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input follows this pattern: a value is sent as is, and Nothing is sent as
        ' DBNull.Value so the procedure receives SQL NULL. For example, p_asondate = Nothing sends
        ' @p_asOnDate = NULL instead of leaving the parameter out.
        If p_asondate.HasValue Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The two account ids are bound independently, so either end of the range can be NULL
        ' while the other is set. No ordering check between them is made here.
        If p_fromaccountid.HasValue Then
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        Else
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_toaccountid.HasValue Then
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        Else
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput. The string the caller passes in is sent to the procedure, and the
        ' procedure's final value comes back through the same ByRef argument.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size, or ADO.NET rejects the
        ' command. With 4000, a longer message from the procedure comes back cut to its first 4000
        ' characters.
        dbCommand.Parameters("@error").Size = 4000
        ' debug uses the same null rule, so Nothing passes SQL NULL, not False.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager.CommandTimeOut on every call and applied
            ' before execution, so a long report is bounded by that configured value rather than
            ' the provider default.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the Database opens a connection for this one call. With a
            ' transaction, the command runs on the transaction's connection, sees its uncommitted
            ' work and is committed or rolled back with it.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are only readable once all result sets are consumed, which
            ' ExecuteDataSet has done by this point. A NULL return leaves the caller's
            ' return_value as it was instead of clearing it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' If the procedure leaves @error NULL, the caller keeps the string it passed in, so a
            ' caller that passed "x" still sees "x" afterward.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            ' The DataSet holds one table per result set, in the order the procedure returns them.
            ' Returning from inside Try still runs Finally first.
            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran without a caller's transaction.
            ' Closing it while a transaction is active would cut that transaction off from its
            ' connection, so that case skips cleanup.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_isCCODAccount"
    ''' <summary>
    ''' Shortest form: no transaction, and the configured default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_isCCODAccount(ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), ByRef p_isccod As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_isCCODAccount(Nothing, return_value, p_accountheadid, p_isccod, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs outside any transaction against the named connection string. Nothing or "" still falls
    ''' back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_isCCODAccount(ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), ByRef p_isccod As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_isCCODAccount(Nothing, return_value, p_accountheadid, p_isccod, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the given transaction with the default connection string name. The command
    ''' executes on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_r_isCCODAccount(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), ByRef p_isccod As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_isCCODAccount(transaction, return_value, p_accountheadid, p_isccod, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload for the account-head check. Besides the DataSet and the shared return and
    ''' error values, the answer comes back through p_isccod, which is read only after execution.
    ''' </summary>
    Public Shared Function pr_x_r_isCCODAccount(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), ByRef p_isccod As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing

        ' Connection selection is identical to the other procedures, so a bad name fails here
        ' before any parameter is bound.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_isCCODAccount")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the inputs above, p_isccod is bound without a HasValue branch and declared
        ' InputOutput. Its incoming value goes to the procedure, and the procedure's value
        ' replaces it on return.
        db.AddParameter(dbCommand, "@p_isCCOD", DbType.[Boolean], ParameterDirection.InputOutput, "", DataRowVersion.Current, p_isccod)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character cap as every other @error parameter in this class.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The transaction choice decides who owns the connection, and the Finally block below
            ' depends on that same test.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' p_isccod is overwritten only for a non-NULL result. If the procedure leaves
            ' @p_isCCOD NULL, the argument keeps what the caller passed in; for example, True
            ' stays True.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_isCCOD")) Then
                p_isccod = db.GetParameterValue(dbCommand, "@p_isCCOD")
            End If
            ' The value is converted with CStr, so any non-null value the provider returns for
            ' @error arrives as a String.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Same ownership rule as elsewhere: only a connection this call opened for itself is
            ' closed here.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_ledger"
    ''' <summary>
    ''' No-transaction, default-connection form of the ledger call. All eight filter arguments are
    ''' forwarded unchanged and in the same order.
    ''' </summary>
    Public Shared Function pr_x_r_ledger(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_isstandardaccount As System.Nullable(Of [Boolean]), p_orgelementid As System.Nullable(Of Integer), p_rowcount As System.Nullable(Of [Byte]), p_ledgertype As System.Nullable(Of Integer), p_flagshowunpass As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_ledger(Nothing, return_value, p_accountid, p_fromdate, p_todate, p_isstandardaccount, p_orgelementid, p_rowcount, p_ledgertype, p_flagshowunpass, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Same as above, but against the named connection string. Nothing or "" still means the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_r_ledger(ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_isstandardaccount As System.Nullable(Of [Boolean]), p_orgelementid As System.Nullable(Of Integer), p_rowcount As System.Nullable(Of [Byte]), p_ledgertype As System.Nullable(Of Integer), p_flagshowunpass As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_ledger(Nothing, return_value, p_accountid, p_fromdate, p_todate, p_isstandardaccount, p_orgelementid, p_rowcount, p_ledgertype, p_flagshowunpass, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form with the default connection string. The caller keeps ownership of the
    ''' transaction and must commit or roll it back.
    ''' </summary>
    Public Shared Function pr_x_r_ledger(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_isstandardaccount As System.Nullable(Of [Boolean]), p_orgelementid As System.Nullable(Of Integer), p_rowcount As System.Nullable(Of [Byte]), p_ledgertype As System.Nullable(Of Integer), p_flagshowunpass As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_ledger(transaction, return_value, p_accountid, p_fromdate, p_todate, p_isstandardaccount, p_orgelementid, p_rowcount, p_ledgertype, p_flagshowunpass, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full ledger overload. It binds account, date range, standard-account flag, org element, row
    ''' count, ledger type and p_flagshowunpass, each as its value or NULL, and returns the ledger
    ''' result sets.
    ''' </summary>
    Public Shared Function pr_x_r_ledger(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountid As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of Date), p_todate As System.Nullable(Of Date), p_isstandardaccount As System.Nullable(Of [Boolean]), p_orgelementid As System.Nullable(Of Integer), p_rowcount As System.Nullable(Of [Byte]), p_ledgertype As System.Nullable(Of Integer), p_flagshowunpass As System.Nullable(Of [Boolean]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This string must match the database object's name exactly. The region and method names
        ' only mirror it.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_ledger")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' From and to dates are sent independently, so one can be NULL while the other is set. No
        ' check that p_fromdate precedes p_todate is made here.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isstandardaccount.HasValue Then
            db.AddParameter(dbCommand, "@p_isStandardAccount", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_isstandardaccount)
        Else
            db.AddParameter(dbCommand, "@p_isStandardAccount", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @p_rowCount is a Byte, so only 0 through 255 can be sent. A larger count cannot be held
        ' by the Nullable(Of Byte) argument and fails in the caller's conversion before this
        ' method runs.
        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.[Byte], ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.[Byte], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_ledgertype.HasValue Then
            db.AddParameter(dbCommand, "@p_ledgerType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ledgertype)
        Else
            db.AddParameter(dbCommand, "@p_ledgerType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The flag is tri-state on the wire: True, False, or NULL when p_flagshowunpass is
        ' Nothing.
        If p_flagshowunpass.HasValue Then
            db.AddParameter(dbCommand, "@p_flagshowUnPass", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_flagshowunpass)
        Else
            db.AddParameter(dbCommand, "@p_flagshowUnPass", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The output buffer is sized here, after the parameter is added, because
        ' Parameters("@error") only exists once AddParameter has run.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' With a transaction, its connection must already be open and belong to the same
            ' database as db, since the command runs on it.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The Object from GetParameterValue is converted to Nullable(Of Integer) at run time.
            ' This works because the return parameter is declared Int32.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A transaction passed in by the caller is never touched here, even when the procedure
            ' or the read-back throws.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_lienInformationRegister"
    ''' <summary>
    ''' No-transaction, default-connection form of the lien register call.
    ''' </summary>
    Public Shared Function pr_x_r_lienInformationRegister(ByRef return_value As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_lienInformationRegister(Nothing, return_value, p_asondate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form. An empty or Nothing name behaves like the overload above.
    ''' </summary>
    Public Shared Function pr_x_r_lienInformationRegister(ByRef return_value As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_lienInformationRegister(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_lienInformationRegister(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_lienInformationRegister(transaction, return_value, p_asondate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload: a single as-on date filter plus the shared return, error and debug
    ''' parameters.
    ''' </summary>
    Public Shared Function pr_x_r_lienInformationRegister(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_lienInformationRegister")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing for p_asondate sends NULL, not the current date. Any defaulting of the date
        ' depends on the procedure.
        If p_asondate.HasValue Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' ExecuteDataSet fills every result set before returning, so the output reads below
            ' see final values.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' As elsewhere, a NULL @error keeps the caller's incoming string.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Only a connection owned by this call is closed. The State check avoids closing one
            ' that is already closed.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_listOfAccounts"
    ''' <summary>
    ''' No-transaction, default-connection form of the account list call.
    ''' </summary>
    Public Shared Function pr_x_r_listOfAccounts(ByRef return_value As System.Nullable(Of Integer), p_typeofaccount As System.Nullable(Of [Byte]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_listOfAccounts(Nothing, return_value, p_typeofaccount, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form.
    ''' </summary>
    Public Shared Function pr_x_r_listOfAccounts(ByRef return_value As System.Nullable(Of Integer), p_typeofaccount As System.Nullable(Of [Byte]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_listOfAccounts(Nothing, return_value, p_typeofaccount, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_listOfAccounts(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_typeofaccount As System.Nullable(Of [Byte]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_listOfAccounts(transaction, return_value, p_typeofaccount, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload taking one Byte filter, p_typeofaccount, plus the shared return, error and
    ''' debug parameters.
    ''' </summary>
    Public Shared Function pr_x_r_listOfAccounts(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_typeofaccount As System.Nullable(Of [Byte]), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_listOfAccounts")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing sends NULL, which differs from sending 0. Zero is an ordinary Byte value and is
        ' passed to the procedure as 0.
        If p_typeofaccount.HasValue Then
            db.AddParameter(dbCommand, "@p_typeOfAccount", DbType.[Byte], ParameterDirection.Input, "", DataRowVersion.Current, p_typeofaccount)
        Else
            db.AddParameter(dbCommand, "@p_typeOfAccount", DbType.[Byte], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] string is sent as the parameter's input value, and a non-null
        ' result replaces it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Setting the timeout inside Try means a failure here still reaches the Finally cleanup.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value stays at its incoming value when the procedure's return comes back
            ' NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Both checks are needed: the connection can be Nothing if execution never attached
            ' one, or already closed.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_loanBalancing"
    ''' <summary>
    ''' No-transaction, default-connection form of the loan balancing call. It forwards the account
    ''' head id and as-on date unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_loanBalancing(ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_loanBalancing(Nothing, return_value, p_accountheadid, p_asondate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form. Nothing or "" still selects the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_loanBalancing(ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean]), connectionStringName As String) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_loanBalancing(Nothing, return_value, p_accountheadid, p_asondate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form with the default connection string name. The caller keeps the transaction's
    ''' connection open and decides commit or rollback.
    ''' </summary>
    Public Shared Function pr_x_r_loanBalancing(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_accountheadid As System.Nullable(Of Integer), p_asondate As System.Nullable(Of Date), ByRef [error] As [String], debug As System.Nullable(Of [Boolean])) As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_x_r_loanBalancing(transaction, return_value, p_accountheadid, p_asondate, [error], debug, Nothing)
    End Function
#End Region


End Class
