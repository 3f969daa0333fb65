' Each public function wraps one stored procedure and returns its result sets as a DataSet. The
' procedure's return code and its error text come back through the ByRef return_value and [error]
' arguments. Shorter overloads fill in Nothing for the transaction, the connection string name or
' both, then forward to the full overload. The full overload picks the Database, binds every
' parameter by name, executes, reads the output values and, when no transaction was given, closes
' the connection. The only shared inputs are the ConfigManager settings read on each call: the
' default connection string name and the command timeout. No state is kept between calls.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_AccountModifyRegister"

    ''' <summary>
    ''' This full form is the only entry point for this procedure in the region, so callers always
    ''' pass a transaction and a connection string name, and either may be Nothing. On success
    ''' return_value and [error] are overwritten with what the procedure produced. If execution
    ''' throws, both keep the values the caller passed in, because they are read only after
    ''' ExecuteDataSet returns.
    ''' </summary>
    Public Shared Function pr_x_r_AccountModifyRegister(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_fromdate As DateTime?, p_todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        ' The Database is created fresh on every call and is not cached or shared between calls.
        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to
        ' ConfigManager.ConnectionStringName; only a non-empty name selects another configured
        ' database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand marks the command as a stored procedure, so the text is just the
        ' procedure name and every parameter below is matched by its @name.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_AccountModifyRegister")
        ' With direction ReturnValue, the value handed in is not sent to the server; the slot
        ' exists only to receive the procedure's RETURN code after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The nullable is unwrapped so a missing argument is bound as DBNull.Value, which reaches
        ' the procedure as SQL NULL; e.g. p_accountheadid = Nothing gives @p_accountHeadId = NULL,
        ' while 42 gives 42.
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The two dates are bound independently, so a call can send one bound and NULL for the
        ' other; any meaning of a NULL bound is decided inside the procedure.
        If p_fromdate.HasValue Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput sends the caller's current [error] text in and lets the procedure overwrite
        ' it, so whatever the caller passes is also visible to the procedure.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a size for its returned value; 4000 is the
        ' largest error text that can come back through @error.
        command.Parameters("@error").Size = 4000
        ' @debug follows the same NULL-for-Nothing rule as the inputs above, so a caller that does
        ' not care passes Nothing and the procedure sees NULL.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' DbCommand.CommandTimeout is in seconds; it is set before execution from
            ' ConfigManager so every procedure in this class shares one configured limit.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction the Database opens its own connection; with one, the command
            ' runs on the transaction's connection so its work commits or rolls back with the
            ' caller's other statements.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Output and return values are readable only after the result sets have been fully
            ' read, which ExecuteDataSet does before returning. The DBNull check leaves
            ' return_value unchanged instead of casting NULL.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            ' If the procedure leaves @error as NULL, [error] keeps the text the caller passed in
            ' rather than being set to Nothing.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when this call owns it. A transaction's connection
            ' belongs to the caller and must stay open for later commands in the same transaction.
            ' The null and state checks avoid acting on a command that never got a connection or
            ' one already closed.
            If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function


#End Region

#Region "pr_x_r_AccountStatus"
    ''' <summary>
    ''' Shortest overload: no transaction and the default connection string, reached by passing
    ''' Nothing for both to the full form below.
    ''' </summary>
    Public Shared Function pr_x_r_AccountStatus(ByRef return_value As Integer?, p_accountheadid As Integer?, p_fromdate As DateTime?, p_todate As DateTime?, p_accstatuscode As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AccountStatus(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_accstatuscode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above but with a named connection; Nothing or "" here still ends up on the default
    ''' name.
    ''' </summary>
    Public Shared Function pr_x_r_AccountStatus(ByRef return_value As Integer?, p_accountheadid As Integer?, p_fromdate As DateTime?, p_todate As DateTime?, p_accstatuscode As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_r_AccountStatus(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_accstatuscode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string; the transaction's
    ''' connection is left open afterwards.
    ''' </summary>
    Public Shared Function pr_x_r_AccountStatus(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_fromdate As DateTime?, p_todate As DateTime?, p_accstatuscode As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AccountStatus(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_accstatuscode, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_AccountStatus(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_fromdate As DateTime?, p_todate As DateTime?, p_accstatuscode As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name string must match the database object exactly; the function name
        ' itself plays no part in which procedure runs.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_AccountStatus")
        ' The return code slot is bound first; its position does not matter because parameters are
        ' matched by name, not order.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The account head id is sent as @p_AccountHeadId; e.g. Nothing binds NULL, while 7 binds
        ' 7 as an Int32.
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Each date bound is its own nullable, so from = 1 Jan with to = Nothing sends a start and
        ' a NULL end.
        If p_fromdate.HasValue Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The status code is an Int32 input; with p_accstatuscode = Nothing the procedure receives
        ' NULL for it.
        If p_accstatuscode.HasValue Then
            db.AddParameter(command, "@p_AccStatusCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accstatuscode)
        Else
            db.AddParameter(command, "@p_AccStatusCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same InputOutput error channel as the other procedures, so the caller's [error] value is
        ' sent in as the starting text.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size must be set after AddParameter because the parameter is looked up by name in
        ' the command's collection.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The timeout is re-read from ConfigManager on every call, so a changed setting takes
            ' effect on the next call without other changes.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' return_value is assigned only after a successful execute, so callers should not read
            ' it as a result when an exception was thrown.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' When a transaction was supplied, this check leaves its connection untouched even on
            ' failure, so the caller can still roll back.
            If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_r_AgentCommision"
    ''' <summary>
    ''' Simplest entry for the agent commission procedure: no transaction and the default
    ''' connection, forwarding Nothing for both.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommision(ByRef return_value As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AgentCommision(Nothing, return_value, fromdate, todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form without a transaction; the connection is opened and closed within this
    ''' one call.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommision(ByRef return_value As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_r_AgentCommision(Nothing, return_value, fromdate, todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form on the default connection; the caller keeps ownership of the transaction
    ''' and its connection.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommision(transaction As DbTransaction, ByRef return_value As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AgentCommision(transaction, return_value, fromdate, todate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_AgentCommision(transaction As DbTransaction, ByRef return_value As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_AgentCommision")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' This procedure names its date parameters @FromDate and @ToDate, unlike the p_-prefixed
        ' names of the account procedures, so they are not interchangeable when copying code.
        If fromdate.HasValue Then
            db.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If todate.HasValue Then
            db.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            db.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text travels both ways: input is the caller's current string, output replaces
        ' it unless the procedure leaves NULL.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The command timeout applies to the whole execute, including reading every result set
            ' into the DataSet.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' The cast to Integer? accepts the boxed Int32 returned by GetParameterValue.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' A connection created for this call is closed here even if execution threw.
            If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_r_AgentCommisionDetails"
    ''' <summary>
    ''' Entry for the commission details procedure with no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommisionDetails(ByRef return_value As Integer?, agentid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AgentCommisionDetails(Nothing, return_value, agentid, fromdate, todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same, but against a named connection; "" behaves like Nothing and uses the default.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommisionDetails(ByRef return_value As Integer?, agentid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_r_AgentCommisionDetails(Nothing, return_value, agentid, fromdate, todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs in the caller's transaction; the connection is not closed by this call.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommisionDetails(transaction As DbTransaction, ByRef return_value As Integer?, agentid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AgentCommisionDetails(transaction, return_value, agentid, fromdate, todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form: the agent id is added before the date range, and all three use DBNull.Value when
    ''' absent.
    ''' </summary>
    Public Shared Function pr_x_r_AgentCommisionDetails(transaction As DbTransaction, ByRef return_value As Integer?, agentid As Integer?, fromdate As DateTime?, todate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_AgentCommisionDetails")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @agentId is an Int32; e.g. agentid = 15 sends 15, and Nothing sends NULL so the
        ' procedure decides whether that means no filter.
        If agentid.HasValue Then
            db.AddParameter(command, "@agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, agentid)
        Else
            db.AddParameter(command, "@agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The dates are bound exactly as given, time part included, since they are passed as
        ' DbType.DateTime.
        If fromdate.HasValue Then
            db.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If todate.HasValue Then
            db.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            db.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error parameter has to exist with a size before execution for the procedure's
        ' message to be captured.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The timeout is set inside the Try, so a failure anywhere from here to the reads
            ' still goes through the Finally cleanup.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' DBNull is checked before casting because a NULL output would not convert to Integer?
            ' through CType.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' Ownership rule again: close only a connection this call opened, never a
            ' transaction's.
            If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_r_AnywhereTranJournal"
    ''' <summary>
    ''' Journal entry point with no transaction and the default connection; all arguments are
    ''' forwarded unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_AnywhereTranJournal(ByRef return_value As Integer?, p_accountheadid As Integer?, p_transactiondate As DateTime?, p_printportrait As Boolean?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AnywhereTranJournal(Nothing, return_value, p_accountheadid, p_transactiondate, p_printportrait, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form of the journal call.
    ''' </summary>
    Public Shared Function pr_x_r_AnywhereTranJournal(ByRef return_value As Integer?, p_accountheadid As Integer?, p_transactiondate As DateTime?, p_printportrait As Boolean?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_r_AnywhereTranJournal(Nothing, return_value, p_accountheadid, p_transactiondate, p_printportrait, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form of the journal call on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_AnywhereTranJournal(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_transactiondate As DateTime?, p_printportrait As Boolean?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_AnywhereTranJournal(transaction, return_value, p_accountheadid, p_transactiondate, p_printportrait, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form: it binds one account head id, one transaction date and a print orientation flag
    ''' instead of a date range.
    ''' </summary>
    Public Shared Function pr_x_r_AnywhereTranJournal(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_transactiondate As DateTime?, p_printportrait As Boolean?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_AnywhereTranJournal")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An account head id of Nothing reaches the procedure as NULL, just as in the other
        ' procedures.
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only a single date is sent; e.g. p_transactiondate = 5 March binds that one DateTime and
        ' no range.
        If p_transactiondate.HasValue Then
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The flag is a nullable Boolean, so it has three states: True, False, or NULL when the
        ' caller passes Nothing.
        If p_printportrait.HasValue Then
            db.AddParameter(command, "@p_printPortrait", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_printportrait)
        Else
            db.AddParameter(command, "@p_printPortrait", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] is passed both ways, so callers should clear it before the call if the old text
        ' must not reach the procedure.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The procedure gets the same configured timeout as the other procedures in this
            ' class.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' GetParameterValue is called twice: once to test for DBNull and once to read the
            ' value; both read the same stored output.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' After the journal call the connection is closed unless a transaction owns it.
            If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_r_ClearanceCertificate"
    ''' <summary>
    ''' Clearance entry with no transaction and no connection name; it forwards Nothing for both
    ''' together with the account head id, account id and as-on date.
    ''' </summary>
    Public Shared Function pr_x_r_ClearanceCertificate(ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_asondate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_ClearanceCertificate(Nothing, return_value, p_accountheadid, p_accountid, p_asondate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards the caller's connection string name and passes Nothing as the transaction.
    ''' </summary>
    Public Shared Function pr_x_r_ClearanceCertificate(ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_asondate As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_x_r_ClearanceCertificate(Nothing, return_value, p_accountheadid, p_accountid, p_asondate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction and passes Nothing as the connection string name, leaving
    ''' the choice of database to the nine-argument form it calls.
    ''' </summary>
    Public Shared Function pr_x_r_ClearanceCertificate(transaction As DbTransaction, ByRef return_value As Integer?, p_accountheadid As Integer?, p_accountid As Integer?, p_asondate As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_x_r_ClearanceCertificate(transaction, return_value, p_accountheadid, p_accountid, p_asondate, [error], debug, Nothing)
    End Function

#End Region

End Class
