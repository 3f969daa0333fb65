' Wraps several stored procedures as shared functions that each return the procedure's result sets
' as a DataSet. Every full overload picks a Database through DatabaseFactory and builds a
' stored-procedure command with a return-value slot, typed inputs, an in-out @error string and a
' @debug flag. It runs the command on its own connection or on the caller's transaction, then
' copies @RETURN_VALUE and @error back into the ByRef arguments. The shorter overloads only
' forward to a longer one, passing Nothing for the transaction and/or the connection-string name,
' so the execution, parameter and cleanup rules live in the long forms. Callers read rows from the
' returned DataSet and status from return_value and error after the call.
Imports Pelravia.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data.Aspects
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql


Partial Public Class SqlStoredProcedureExecutor
    #Region "pr_re_GetBranchName"
    
    ''' <summary>
    ''' Runs pr_re_GetBranchName for one account id and returns every result set it selects. It is
    ''' the only overload in its region, so callers must pass the transaction and connection-string
    ''' name explicitly; Nothing works for either.
    ''' </summary>
    Public Shared Function pr_re_GetBranchName(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim dbase As Database
        ' Nothing and "" both select ConfigManager.ConnectionStringName, so an empty string means
        ' the same as Nothing; any other value must name a configured connection, or
        ' CreateDatabase fails before any command is built.
        If [String].IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = dbase.GetStoredProcCommand("pr_re_GetBranchName")
        ' With ReturnValue direction the incoming return_value is not sent to the procedure. The
        ' parameter only reserves a slot for the integer the procedure returns, which is read back
        ' after execution.
        dbase.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If accountid.HasValue then
            ' A missing id is sent as DBNull.Value rather than Nothing so the procedure receives
            ' SQL NULL, because ADO.NET treats a parameter whose value is Nothing as not supplied.
            ' For example, accountid = Nothing gives @AccountId = NULL, and accountid = 42 gives
            ' 42.
            dbase.AddParameter(dbcmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            dbase.AddParameter(dbcmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is in-out: the caller's current text goes in, and the procedure's text replaces
        ' it afterwards only if the procedure leaves a non-NULL value.
        dbase.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a Size before execution, and 4000 caps the
        ' message the procedure can hand back. The lookup by name works only because the parameter
        ' was added on the line above.
        dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue then
            ' The same null mapping as @AccountId applies here: debug = Nothing sends NULL, so the
            ' procedure sees no flag rather than False.
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' DbCommand.CommandTimeout is in seconds. It is set on every call because each call
            ' builds a new command.
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, the Database opens and closes a connection for this one call.
            ' With one, the command runs on the transaction's connection and enlists in it, so
            ' commit, rollback and closing stay with the caller.
            If transaction is nothing Then 
                returnDataSet = dbase.ExecuteDataSet(dbcmd)
            Else
                returnDataSet = dbase.ExecuteDataSet(dbcmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, which is when ADO.NET fills them in. The DBNull check leaves the
            ' caller's return_value unchanged when nothing came back.
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
            return_value = dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@error")) Then
            [error] = CType(dbase.GetParameterValue(dbcmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            ' Any failure is rethrown to the caller. return_value and error are written only after
            ' ExecuteDataSet succeeds, so on failure they keep the values the caller passed in.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, because closing it under a
            ' transaction would end the caller's transaction. The null and state checks cover a
            ' command that never got a connection or one the Database already closed.
            If transaction Is Nothing Then 
                If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    #End Region
    
    #Region "pr_re_GetCode"
    
    ''' <summary>
    ''' Runs pr_re_GetCode, filtering by a numeric code id and/or a main code string, and follows
    ''' the same connection, execution and read-back rules as pr_re_GetBranchName.
    ''' </summary>
    Public Shared Function pr_re_GetCode(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), codeid As Nullable(Of Integer), maincode As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim dbase As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = dbase.GetStoredProcCommand("pr_re_GetCode")
        dbase.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If codeid.HasValue then
            dbase.AddParameter(dbcmd, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, codeid)
        Else
            dbase.AddParameter(dbcmd, "@CodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If maincode IsNot Nothing Then
            ' Only Nothing becomes NULL. An empty string is sent as an empty value and is not
            ' treated as missing, unlike the empty-string handling of connectionStringName.
            dbase.AddParameter(dbcmd, "@MainCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, maincode)
        Else
            dbase.AddParameter(dbcmd, "@MainCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The declared size bounds what is sent. With SqlClient, a longer input string is cut to
        ' its first 10 characters, so "ABCDEFGHIJKL" arrives as "ABCDEFGHIJ".
        dbcmd.Parameters("@MainCode").Size = 10
        dbase.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue then
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction is nothing Then 
                ' When no transaction is passed, this call owns its connection, and the Finally
                ' block below closes it if it is still open.
                returnDataSet = dbase.ExecuteDataSet(dbcmd)
            Else
                returnDataSet = dbase.ExecuteDataSet(dbcmd, transaction)
            End If
            ' The procedure's integer status is copied into return_value before @error is read.
            ' Both reads look up the command's parameters by the names used when adding them, so a
            ' renamed parameter must be changed in both places.
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
            return_value = dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@error")) Then
            [error] = CType(dbase.GetParameterValue(dbcmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Under a caller's transaction the connection is left open on purpose, even when the
            ' call throws.
            If transaction Is Nothing Then 
                If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards with no transaction and Nothing as the connection-string name, so the call uses the
    ''' configured default connection and opens its own connection. ByRef arguments pass through, so
    ''' updates reach the caller.
    ''' </summary>
    Public Shared Function pr_re_GetCode(ByRef return_value As Nullable(Of Integer), codeid As Nullable(Of Integer), maincode As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetCode(nothing, return_value, codeid, maincode, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with no transaction but an explicit connection-string name; Nothing or "" still
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_re_GetCode(ByRef return_value As Nullable(Of Integer), codeid As Nullable(Of Integer), maincode As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetCode(nothing, return_value, codeid, maincode, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction with the default connection-string name. The transaction's
    ''' connection is what the command actually runs on.
    ''' </summary>
    Public Shared Function pr_re_GetCode(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), codeid As Nullable(Of Integer), maincode As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetCode(transaction, return_value, codeid, maincode, [error], debug, Nothing)
        Return returnDataSet
    End Function

    #End Region
    
    #Region "pr_re_GetLastReconciliationDate"
    
    ''' <summary>
    ''' Runs pr_re_GetLastReconciliationDate for one account. Whatever the procedure selects comes
    ''' back only through the DataSet, while return_value carries just its integer return status.
    ''' </summary>
    Public Shared Function pr_re_GetLastReconciliationDate(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim dbase As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = dbase.GetStoredProcCommand("pr_re_GetLastReconciliationDate")
        dbase.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' accountid = Nothing sends NULL, so what the procedure returns for a NULL account depends
        ' only on the procedure.
        If accountid.HasValue then
            dbase.AddParameter(dbcmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            dbase.AddParameter(dbcmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's error string is sent as the starting value, so stale text from an earlier
        ' call goes in unless the caller clears it first.
        dbase.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue then
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction is nothing Then 
                ' The non-transactional path lets the Database manage the whole connection
                ' lifetime for this single execution.
                returnDataSet = dbase.ExecuteDataSet(dbcmd)
            Else
                returnDataSet = dbase.ExecuteDataSet(dbcmd, transaction)
            End If
            ' A NULL return status leaves return_value as the caller passed it, so callers should
            ' set it to Nothing first if they need to tell "no status" apart from a previous
            ' value.
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
            return_value = dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@error")) Then
            [error] = CType(dbase.GetParameterValue(dbcmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs whether execution succeeded or threw, and never touches a connection
            ' that belongs to a transaction.
            If transaction Is Nothing Then 
                If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards without a transaction, so the procedure runs on a connection opened for this call.
    ''' </summary>
    Public Shared Function pr_re_GetLastReconciliationDate(ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetLastReconciliationDate(nothing, return_value, accountid, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards within the caller's transaction and with the default connection-string name.
    ''' </summary>
    Public Shared Function pr_re_GetLastReconciliationDate(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetLastReconciliationDate(transaction, return_value, accountid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the default connection, which is the simplest way to call
    ''' this procedure.
    ''' </summary>
    Public Shared Function pr_re_GetLastReconciliationDate(ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetLastReconciliationDate(nothing, return_value, accountid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    #End Region
    
    #Region "pr_re_GetLedgerReportData"
    
    ''' <summary>
    ''' Runs pr_re_GetLedgerReportData for an account over a date range and ledger type, returning
    ''' the report rows as a DataSet, with the same execution and read-back rules as the other
    ''' procedures.
    ''' </summary>
    Public Shared Function pr_re_GetLedgerReportData(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), fromdate As Nullable(Of datetime), todate As Nullable(Of datetime), ledgertype As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim dbase As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = dbase.GetStoredProcCommand("pr_re_GetLedgerReportData")
        dbase.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If accountid.HasValue then
            dbase.AddParameter(dbcmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            dbase.AddParameter(dbcmd, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Each date bound is mapped on its own. For example, fromdate set and todate = Nothing
        ' sends a real @FromDate with @ToDate = NULL, and the procedure alone decides what an open
        ' bound means.
        If fromdate.HasValue then
            dbase.AddParameter(dbcmd, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            dbase.AddParameter(dbcmd, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If todate.HasValue then
            dbase.AddParameter(dbcmd, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            dbase.AddParameter(dbcmd, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' ledgertype = Nothing becomes NULL, while an empty string is sent as an empty value.
        If ledgertype IsNot Nothing Then
            dbase.AddParameter(dbcmd, "@LedgerType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, ledgertype)
        Else
            dbase.AddParameter(dbcmd, "@LedgerType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' With SqlClient, a longer ledger type is cut to five characters before sending, so
        ' "ABCDEFG" arrives as "ABCDE".
        dbcmd.Parameters("@LedgerType").Size = 5
        dbase.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As in the other procedures, the Size must be set after the AddParameter call above,
        ' because the name lookup needs the parameter to exist.
        dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue then
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' The transaction choice decides both which connection runs the report and who must
            ' close it.
            If transaction is nothing Then 
                returnDataSet = dbase.ExecuteDataSet(dbcmd)
            Else
                returnDataSet = dbase.ExecuteDataSet(dbcmd, transaction)
            End If
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
            return_value = dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            ' The procedure's error text replaces the caller's value only when it is non-NULL, and
            ' the CType converts the returned object to String.
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@error")) Then
            [error] = CType(dbase.GetParameterValue(dbcmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only the connection this call opened is closed, and only if it is still open.
            If transaction Is Nothing Then 
                If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the caller's connection-string name, and passes all report
    ''' filters through unchanged.
    ''' </summary>
    Public Shared Function pr_re_GetLedgerReportData(ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), fromdate As Nullable(Of datetime), todate As Nullable(Of datetime), ledgertype As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetLedgerReportData(nothing, return_value, accountid, fromdate, todate, ledgertype, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards within the caller's transaction, using the default connection-string name.
    ''' </summary>
    Public Shared Function pr_re_GetLedgerReportData(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), fromdate As Nullable(Of datetime), todate As Nullable(Of datetime), ledgertype As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetLedgerReportData(transaction, return_value, accountid, fromdate, todate, ledgertype, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with neither a transaction nor a connection-string name, so the report runs on the
    ''' default connection.
    ''' </summary>
    Public Shared Function pr_re_GetLedgerReportData(ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), fromdate As Nullable(Of datetime), todate As Nullable(Of datetime), ledgertype As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetLedgerReportData(nothing, return_value, accountid, fromdate, todate, ledgertype, [error], debug, Nothing)
        Return returnDataSet
    End Function

    #End Region
    
    #Region "pr_re_GetMicroFinsAccountHead"
    
    ''' <summary>
    ''' Runs pr_re_GetMicroFinsAccountHead, passing four server-related strings to the procedure as
    ''' ordinary input parameters. The command itself still runs against the connection chosen from
    ''' connectionStringName, not against those server values.
    ''' </summary>
    Public Shared Function pr_re_GetMicroFinsAccountHead(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), servername As String, serverdatabase As String, serveruserid As String, serverpassword As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim dbase As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            dbase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand = dbase.GetStoredProcCommand("pr_re_GetMicroFinsAccountHead")
        dbase.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each of the four strings follows the same rule: Nothing becomes NULL, and any other
        ' value, including "", is sent as given.
        If servername IsNot Nothing Then
            dbase.AddParameter(dbcmd, "@serverName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, servername)
        Else
            dbase.AddParameter(dbcmd, "@serverName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' 500 is the declared size for each of the four server strings, so longer values are cut
        ' to 500 characters with SqlClient.
        dbcmd.Parameters("@serverName").Size = 500
        If serverdatabase IsNot Nothing Then
            dbase.AddParameter(dbcmd, "@serverDatabase", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, serverdatabase)
        Else
            dbase.AddParameter(dbcmd, "@serverDatabase", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbcmd.Parameters("@serverDatabase").Size = 500
        If serveruserid IsNot Nothing Then
            dbase.AddParameter(dbcmd, "@serverUserId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, serveruserid)
        Else
            dbase.AddParameter(dbcmd, "@serverUserId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbcmd.Parameters("@serverUserId").Size = 500
        If serverpassword IsNot Nothing Then
            dbase.AddParameter(dbcmd, "@serverPassword", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, serverpassword)
        Else
            dbase.AddParameter(dbcmd, "@serverPassword", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbcmd.Parameters("@serverPassword").Size = 500
        ' The in-out @error parameter is added after the four server strings, with the same size
        ' cap as in the other procedures.
        dbase.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue then
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbase.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction is nothing Then 
                ' The procedure runs on a connection opened for this call when no transaction is
                ' given.
                returnDataSet = dbase.ExecuteDataSet(dbcmd)
            Else
                returnDataSet = dbase.ExecuteDataSet(dbcmd, transaction)
            End If
            ' return_value and error are written only after the DataSet has been fully filled.
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")) Then
            return_value = dbase.GetParameterValue(dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(dbase.GetParameterValue(dbcmd, "@error")) Then
            [error] = CType(dbase.GetParameterValue(dbcmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction is passed and the connection is
            ' still open.
            If transaction Is Nothing Then 
                If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards without a transaction and passes the caller's connection-string name along with the
    ''' server arguments.
    ''' </summary>
    Public Shared Function pr_re_GetMicroFinsAccountHead(ByRef return_value As Nullable(Of Integer), servername As String, serverdatabase As String, serveruserid As String, serverpassword As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetMicroFinsAccountHead(nothing, return_value, servername, serverdatabase, serveruserid, serverpassword, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards within the caller's transaction, using the default connection-string name.
    ''' </summary>
    Public Shared Function pr_re_GetMicroFinsAccountHead(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), servername As String, serverdatabase As String, serveruserid As String, serverpassword As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetMicroFinsAccountHead(transaction, return_value, servername, serverdatabase, serveruserid, serverpassword, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the default connection, keeping every server argument as
    ''' given.
    ''' </summary>
    Public Shared Function pr_re_GetMicroFinsAccountHead(ByRef return_value As Nullable(Of Integer), servername As String, serverdatabase As String, serveruserid As String, serverpassword As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetMicroFinsAccountHead(nothing, return_value, servername, serverdatabase, serveruserid, serverpassword, [error], debug, Nothing)
        Return returnDataSet
    End Function

    #End Region
    
    #Region "pr_re_GetOLedger"
    
    ''' <summary>
    ''' Forwards to the overload that takes a transaction and a connection-string name, passing
    ''' Nothing as the transaction. accountid and transactiondate go through unchanged, so Nothing
    ''' in either is left for that overload to map.
    ''' </summary>
    Public Overloads Shared Function pr_re_GetOLedger(ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), transactiondate As Nullable(Of datetime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetOLedger(nothing, return_value, accountid, transactiondate, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction with Nothing as the connection-string name. ByRef
    ''' return_value and error come back as that overload sets them.
    ''' </summary>
    Public Overloads Shared Function pr_re_GetOLedger(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), transactiondate As Nullable(Of datetime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetOLedger(transaction, return_value, accountid, transactiondate, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with Nothing for both the transaction and the connection-string name.
    ''' </summary>
    Public Overloads Shared Function pr_re_GetOLedger(ByRef return_value As Nullable(Of Integer), accountid As Nullable(Of Integer), transactiondate As Nullable(Of datetime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet 
        Dim returnDataSet As DataSet = pr_re_GetOLedger(nothing, return_value, accountid, transactiondate, [error], debug, Nothing)
        Return returnDataSet
    End Function

    #End Region
    
End Class
