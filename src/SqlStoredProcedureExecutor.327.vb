' Wraps six stored procedures as shared functions that return their result sets as a DataSet and
' pass the return code and the @error text back through ByRef arguments. For most procedures,
' shorter overloads forward to the fullest overload and supply Nothing for the transaction, the
' connection string name, or both. The full overload picks a Database from the named connection or
' the configured default, and binds each empty nullable input as DBNull. It runs inside the
' caller's transaction when one is given, and closes the connection itself only when it owns it.
' Option Strict Off lets the Object values from GetParameterValue be assigned directly to the
' Integer? and String arguments.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_ms_GetStatementNo4HO"
    ''' <summary>
    '''  Executes the pr_x_r_ms_GetStatementNo4HO static Procedure in a transaction on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_GetStatementNo4HO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Both a missing name and an empty one fall back to the connection name held in
        ' ConfigManager. The forwarding overloads rely on this when they pass Nothing.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand marks the command as a stored procedure call, so the parameters
        ' added below are passed to the procedure by name, not spliced into SQL text.
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_ms_GetStatementNo4HO")
        ' With the ReturnValue direction, the incoming return_value is never sent to the server.
        ' The slot only receives the procedure's integer return code after execution.
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty nullable input is sent as SQL NULL, not as a default value. For example, p_date
        ' = Nothing reaches the procedure as @p_date NULL, not as the minimum Date.
        If (p_date.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current [error] text is sent in and the procedure
        ' may overwrite it.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size so the provider can hold the
        ' returned text. A message longer than 4000 characters comes back cut to that length.
        dbCmd.Parameters("@error").Size = 4000

        ' debug follows the same rule as the other nullable inputs: Nothing sends NULL, and the
        ' procedure decides what an absent flag means.
        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager and applies whether or not a transaction is
            ' supplied.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, ExecuteDataSet manages its own connection. With one, the
            ' command runs on the transaction's connection, so it sees the caller's uncommitted
            ' work and becomes part of it.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, because the provider fills them in at that point. A DBNull result leaves
            ' the ByRef argument as the caller passed it.
            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' For example, if the caller passes [error] = "none" and the procedure sets @error to
            ' NULL, [error] still holds "none" on return.
            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                [error] = db.GetParameterValue(dbCmd, "@error")
            End If

            Return ds
        Catch e As Exception
            ' Any failure raised inside the Try reaches the caller only after the Finally block
            ' has run. Failures while creating the Database or binding parameters happen before
            ' the Try and skip that block.
            Throw e
        Finally
            ' The connection is closed only when this method owns it. Closing a transaction's
            ' connection would end the caller's transaction, so that connection is left open for
            ' the caller to commit or roll back.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_ms_cashSummaryHO"
    ''' <summary>
    '''  Executes the pr_x_r_ms_cashSummaryHO static Procedure on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_cashSummaryHO(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Passing Nothing for both the transaction and the connection name makes the full overload
        ' run on its own connection, chosen from the configured default.
        Return pr_x_r_ms_cashSummaryHO(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_cashSummaryHO static Procedure on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_cashSummaryHO(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Nothing as the transaction means the full overload executes on its own connection and
        ' closes it before returning.
        Return pr_x_r_ms_cashSummaryHO(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_cashSummaryHO static Procedure in a transaction on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_cashSummaryHO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Nothing as the connection name sends the full overload to the ConfigManager default.
        ' Execution still happens on the supplied transaction's connection.
        Return pr_x_r_ms_cashSummaryHO(transaction, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_cashSummaryHO static Procedure in a transaction on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_cashSummaryHO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Follows the same build, bind, execute and read-back sequence as
        ' pr_x_r_ms_GetStatementNo4HO, but with a date range instead of a single date.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_ms_cashSummaryHO")
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The two range ends are bound independently. Passing only p_fromdate sends @p_toDate as
        ' NULL, and the procedure decides how an open end is treated.
        If (p_fromdate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_todate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] value travels in, and after execution it is replaced only when the
        ' procedure hands back something other than NULL.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting the size after AddParameter works because the parameter is looked up by name in
        ' the command's collection, which AddParameter has just added it to.
        dbCmd.Parameters("@error").Size = 4000

        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The command timeout must be set before ExecuteDataSet runs for it to take effect on
            ' this call.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' The Int32 return code arrives as Object and is converted implicitly to Integer?
            ' under Option Strict Off. With Option Strict On this line would need an explicit
            ' conversion to compile.
            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                [error] = db.GetParameterValue(dbCmd, "@error")
            End If

            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' Same ownership rule as above. A call without a transaction closes its connection if
            ' it is still open, and a transactional call leaves its connection alone.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_ms_dailyPositionHO"
    ''' <summary>
    '''  Executes the pr_x_r_ms_dailyPositionHO static Procedure on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_dailyPositionHO(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_getotherinfo As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs pr_x_r_ms_dailyPositionHO without a transaction on the default connection by
        ' passing Nothing in both of those places.
        Return pr_x_r_ms_dailyPositionHO(Nothing, return_value, p_date, p_accountheadids, p_orgelementid, p_getotherinfo, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_dailyPositionHO static Procedure on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_dailyPositionHO(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_getotherinfo As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' The caller's connection name is forwarded as given. If it is Nothing or empty, the full
        ' overload still falls back to the configured default.
        Return pr_x_r_ms_dailyPositionHO(Nothing, return_value, p_date, p_accountheadids, p_orgelementid, p_getotherinfo, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_dailyPositionHO static Procedure in a transaction on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_dailyPositionHO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_getotherinfo As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' The transaction decides which connection executes the command, so the connection name
        ' left as Nothing here only selects the Database object.
        Return pr_x_r_ms_dailyPositionHO(transaction, return_value, p_date, p_accountheadids, p_orgelementid, p_getotherinfo, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_dailyPositionHO static Procedure in a transaction on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_dailyPositionHO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_getotherinfo As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Adds two inputs beyond the single-date pattern: a string parameter limited to 500
        ' characters and a nullable Boolean, both bound as NULL when absent.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_ms_dailyPositionHO")
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_date.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The string input is checked only for Nothing, so any other string, whatever its length,
        ' is bound as given.
        If (Not p_accountheadids Is Nothing) Then
            db.AddParameter(dbCmd, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadids)
        Else
            db.AddParameter(dbCmd, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after either branch, so it applies whether the value is text or DBNull.
        ' For example, a 600-character value reaches the procedure cut to its first 500
        ' characters.
        dbCmd.Parameters("@p_accountHeadIds").Size = 500

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_getotherinfo follows the nullable pattern: True or False is sent as given, and Nothing
        ' becomes NULL.
        If (p_getotherinfo.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_getOtherInfo", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_getotherinfo)
        Else
            db.AddParameter(dbCmd, "@p_getOtherInfo", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCmd.Parameters("@error").Size = 4000

        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' Every execution path in this method uses the same configured timeout, whatever
            ' connection it runs on.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ' When a transaction is given, the command is attached to it here, so anything the
                ' procedure changes commits or rolls back with the caller's other work.
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' A NULL return code leaves return_value unchanged, so a value the caller set
            ' beforehand can survive the call.
            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                [error] = db.GetParameterValue(dbCmd, "@error")
            End If

            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' This method closes the connection only when it opened it; a transactional caller
            ' must still close its own connection.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_ms_generalLedgerHO"
    ''' <summary>
    '''  Executes the pr_x_r_ms_generalLedgerHO static Procedure on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_generalLedgerHO(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for the transaction and the connection name, so the ledger call runs
        ' standalone on the default connection.
        Return pr_x_r_ms_generalLedgerHO(Nothing, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_generalLedgerHO static Procedure on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_generalLedgerHO(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Nothing as the transaction makes the full overload both open and close the connection
        ' for this single call.
        Return pr_x_r_ms_generalLedgerHO(Nothing, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_generalLedgerHO static Procedure in a transaction on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_generalLedgerHO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Nothing as the connection name keeps the Database on the configured default while
        ' execution uses the given transaction.
        Return pr_x_r_ms_generalLedgerHO(transaction, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_generalLedgerHO static Procedure in a transaction on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_generalLedgerHO(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_accountheadids As String, ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Combines the date-range binding of pr_x_r_ms_cashSummaryHO with the size-capped string
        ' input of pr_x_r_ms_dailyPositionHO.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_ms_generalLedgerHO")
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_fromdate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_todate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' As in the daily position call, only Nothing becomes NULL; any other string is sent as
        ' given.
        If (Not p_accountheadids Is Nothing) Then
            db.AddParameter(dbCmd, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadids)
        Else
            db.AddParameter(dbCmd, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The 500-character cap applies here as well, so longer input is truncated before it
        ' reaches the procedure.
        dbCmd.Parameters("@p_accountHeadIds").Size = 500

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is bound last but one, before @debug. Because parameters are matched by name,
        ' this order does not decide which procedure argument each value fills.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCmd.Parameters("@error").Size = 4000

        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' A transaction-free call leaves opening and closing the connection to ExecuteDataSet,
            ' which the Finally block below backs up.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' [error] is a String, so the Object from GetParameterValue is converted implicitly
            ' under Option Strict Off.
            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                [error] = db.GetParameterValue(dbCmd, "@error")
            End If

            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' The transaction's connection is never closed here, because the caller still needs it
            ' to finish the transaction.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_ms_profitAndLossStatement"
    ''' <summary>
    '''  Executes the pr_x_r_ms_profitAndLossStatement static Procedure on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_profitAndLossStatement(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs pr_x_r_ms_profitAndLossStatement outside any transaction on the configured default
        ' connection.
        Return pr_x_r_ms_profitAndLossStatement(Nothing, return_value, p_asondate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_profitAndLossStatement static Procedure on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_profitAndLossStatement(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards the connection name unchanged and passes Nothing as the transaction, so the
        ' connection is opened and closed within the call.
        Return pr_x_r_ms_profitAndLossStatement(Nothing, return_value, p_asondate, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_profitAndLossStatement static Procedure in a transaction on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_profitAndLossStatement(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' The transaction is forwarded, and Nothing for the connection name leaves the choice of
        ' Database to the ConfigManager default.
        Return pr_x_r_ms_profitAndLossStatement(transaction, return_value, p_asondate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_profitAndLossStatement static Procedure in a transaction on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_profitAndLossStatement(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Binds a single as-on date and the nullable integer input, then follows the shared
        ' execute and read-back steps.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_ms_profitAndLossStatement")
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_asondate = Nothing sends @p_asOnDate as NULL, and the procedure decides what an absent
        ' date means.
        If (p_asondate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] goes in, and any non-NULL text the procedure writes replaces it on
        ' return.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCmd.Parameters("@error").Size = 4000

        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set inside the Try, so a failure while executing still reaches the
            ' Finally block that closes an owned connection.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' The return code is copied back only when it is not DBNull, the same guard used by
            ' every full overload in this file.
            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCmd, "@error"))) Then
                [error] = db.GetParameterValue(dbCmd, "@error")
            End If

            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only for calls made without a transaction; with a
            ' transaction, closing it is left to the caller.
            If transaction Is Nothing Then
                If dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_ms_trialBalance"
    ''' <summary>
    '''  Executes the pr_x_r_ms_trialBalance static Procedure on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_trialBalance(ByRef return_value As System.Nullable(Of Integer), ByVal p_currentdate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for both the transaction and the connection name, leaving the
        ' eight-argument overload to choose the connection and run the call.
        Return pr_x_r_ms_trialBalance(Nothing, return_value, p_currentdate, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_trialBalance static Procedure on the specified connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_trialBalance(ByRef return_value As System.Nullable(Of Integer), ByVal p_currentdate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Nothing as the transaction means the forwarded call is not part of any caller's
        ' transaction.
        Return pr_x_r_ms_trialBalance(Nothing, return_value, p_currentdate, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    '''  Executes the pr_x_r_ms_trialBalance static Procedure in a transaction on the default connectionstring.
    ''' </summary>
    Public Shared Function pr_x_r_ms_trialBalance(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_currentdate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards the transaction with Nothing as the connection name, so the connection is
        ' chosen by the overload it calls.
        Return pr_x_r_ms_trialBalance(transaction, return_value, p_currentdate, p_orgelementid, [error], debug, Nothing)
    End Function

#End Region

End Class
