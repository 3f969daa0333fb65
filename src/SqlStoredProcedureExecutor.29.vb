' Exposes a set of stored procedures as shared functions, each returning the procedure's result
' sets as a DataSet. Each procedure has a family of overloads that differ only in whether a
' DbTransaction and a connection string name are supplied. The shorter overloads fill the gaps
' with Nothing and forward to the full overload, which does the work. That overload builds the
' command through the Enterprise Library Database object, maps each Nullable or Nothing argument
' to a typed input or DBNull, executes, then copies the return code and @error text back through
' ByRef arguments. The default connection name and the timeout come from ConfigManager, and
' connections are closed here only when no caller transaction owns them.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Passes Nothing as the connection string name, so the full overload below falls back to
    ''' ConfigManager.ConnectionStringName. The ByRef return_value and [error] are handed straight
    ''' through, so whatever the full overload writes into them reaches this caller.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNomineeDetails( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_fromaccountid As Nullable(Of Integer), _
        ByVal p_toaccountid As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        Dim _result As DataSet = Pr_x_r_GetNomineeDetails(transaction, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, [error], debug, Nothing)
        Return _result
    End Function

    Public Overloads Shared Function Pr_x_r_GetNomineeDetails( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_fromaccountid As Nullable(Of Integer), _
        ByVal p_toaccountid As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        Dim db As Database
        ' A Nothing or empty name both select ConfigManager.ConnectionStringName; any other text
        ' is resolved by DatabaseFactory as a configured connection name. If that name is not
        ' configured, CreateDatabase throws before any command or parameter exists.
        If (String.IsNullOrEmpty(connectionStringName)) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
            Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        ' The command is built from the procedure name alone. Parameters are matched by the names
        ' added below, so each name must agree with the procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetNomineeDetails")

        ' With ParameterDirection.ReturnValue, the incoming return_value is ignored on the way in.
        ' The parameter exists only so the procedure's RETURN code can be read back after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable input without a value is sent as DBNull.Value rather than left out, so the
        ' parameter list always has the same members. For example, p_accountheadid = Nothing
        ' reaches the procedure as NULL in @p_accountHeadId.
        If p_accountheadid.HasValue Then db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid) Else db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If p_fromaccountid.HasValue Then db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid) Else db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If p_toaccountid.HasValue Then db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid) Else db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        ' @error is InputOutput: the caller's current text goes in, and whatever the procedure
        ' leaves there is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Variable-length output parameters need an explicit size. A message longer than 4000
        ' characters comes back as its first 4000 only.
        dbCommand.Parameters("@error").Size = 4000
        ' An unset debug flag arrives as NULL, which the procedure sees differently from False.
        If debug.HasValue Then db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Try
            ' The timeout is read inside the Try, so an exception from ConfigManager here still
            ' runs the Finally cleanup.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            ' Without a transaction, Enterprise Library supplies its own connection. With one, the
            ' command runs on the transaction's connection and joins the caller's unit of work.
            If transaction Is Nothing Then
                _result = db.ExecuteDataSet(dbCommand)
            Else
                _result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values can only be read after ExecuteDataSet returns. A DBNull value leaves
            ' the caller's variable untouched, so a caller whose return_value held 5 still sees 5
            ' if no code comes back.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            ' The same rule applies to the message: if the caller passed "x" and the procedure
            ' returns NULL in @error, [error] stays "x".
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")
            Return _result
        Catch ex As Exception
            ' Any failure propagates to the caller. Because the two reads above come after
            ' execution, the ByRef outputs are not updated when ExecuteDataSet throws.
            Throw ex
        Finally
            ' A caller's transaction needs its connection open until it commits or rolls back, so
            ' closing is skipped in that case. Otherwise the connection is closed here if it is
            ' still open after execution or failure.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' The shortest form runs outside any transaction on the default connection, so its work does
    ''' not join any caller's unit of work.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOBCScheduleRemittance( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_billcollectionidstring As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        ' The two Nothing arguments select the no-transaction path and the configured default
        ' connection name in the full overload.
        Dim _result As DataSet = Pr_x_r_GetOBCScheduleRemittance(Nothing, return_value, p_billcollectionidstring, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Lets the caller choose a connection string name while still running outside any transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOBCScheduleRemittance( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_billcollectionidstring As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        Dim _result As DataSet = Pr_x_r_GetOBCScheduleRemittance(Nothing, return_value, p_billcollectionidstring, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, with the connection name left to the configured
    ''' default.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOBCScheduleRemittance( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_billcollectionidstring As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        Dim _result As DataSet = Pr_x_r_GetOBCScheduleRemittance(transaction, return_value, p_billcollectionidstring, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Same parameter, execution and cleanup pattern as the nominee overload above, but with a
    ''' single string input.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOBCScheduleRemittance( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_billcollectionidstring As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
            Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetOBCScheduleRemittance")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Only Nothing becomes NULL here. An empty string is not tested for, so it is sent as an
        ' empty AnsiString value.
        If Not p_billcollectionidstring Is Nothing Then db.AddParameter(dbCommand, "@p_BillCollectionIdString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionidstring) Else db.AddParameter(dbCommand, "@p_BillCollectionIdString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        ' Size caps what is sent, so a 1200-character id string reaches the procedure as its first
        ' 1000 characters, with no error raised.
        dbCommand.Parameters("@p_BillCollectionIdString").Size = 1000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The size must be set after the parameter is added, because it is looked up by name in
        ' the command's collection.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If transaction Is Nothing Then
                _result = db.ExecuteDataSet(dbCommand)
            Else
                _result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Both outputs are read from the same command after execution, so they describe this
            ' call only.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection that belongs to a caller's transaction is left alone, as in the nominee
            ' overload.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Runs outside any transaction on the default connection; both integer filters may
    ''' independently be Nothing.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOccupationWiseCustomerList( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_occupationcode As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        Dim _result As DataSet = Pr_x_r_GetOccupationWiseCustomerList(Nothing, return_value, p_accountheadid, p_occupationcode, [error], debug, Nothing)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOccupationWiseCustomerList( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_occupationcode As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        ' Forwards a Nothing transaction, so the full overload takes its stand-alone execution
        ' path.
        Dim _result As DataSet = Pr_x_r_GetOccupationWiseCustomerList(Nothing, return_value, p_accountheadid, p_occupationcode, [error], debug, connectionStringName)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOccupationWiseCustomerList( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_occupationcode As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        ' Joins the caller's transaction while keeping the default connection name.
        Dim _result As DataSet = Pr_x_r_GetOccupationWiseCustomerList(transaction, return_value, p_accountheadid, p_occupationcode, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Takes an account head id and an occupation code and otherwise follows the same build,
    ''' execute and read-back sequence as the other full overloads in this file.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOccupationWiseCustomerList( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_occupationcode As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
            Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetOccupationWiseCustomerList")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The two filters are independent. For example, p_accountheadid = 12 with p_occupationcode
        ' = Nothing sends 12 and NULL.
        If p_accountheadid.HasValue Then db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid) Else db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If p_occupationcode.HasValue Then db.AddParameter(dbCommand, "@p_OccupationCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_occupationcode) Else db.AddParameter(dbCommand, "@p_OccupationCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Try
            ' Set before execution so the configured limit also applies when running inside a
            ' caller's transaction.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If transaction Is Nothing Then
                _result = db.ExecuteDataSet(dbCommand)
            Else
                _result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Reads the return code first, then the message. Neither read depends on the other.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs whether execution succeeded or threw. It closes only a connection this
            ' call did not receive from a transaction.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Runs the single-date report outside any transaction on the default connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOutwardBillCollectionReport( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        Dim _result As DataSet = Pr_x_r_GetOutwardBillCollectionReport(Nothing, return_value, p_date, [error], debug, Nothing)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOutwardBillCollectionReport( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        ' The caller's connection name passes through unchanged; an empty name still means the
        ' default.
        Dim _result As DataSet = Pr_x_r_GetOutwardBillCollectionReport(Nothing, return_value, p_date, [error], debug, connectionStringName)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOutwardBillCollectionReport( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        ' Joins the caller's transaction with the default connection name.
        Dim _result As DataSet = Pr_x_r_GetOutwardBillCollectionReport(transaction, return_value, p_date, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Full overload with one optional date; the result and output handling match the other full
    ''' overloads in this file.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOutwardBillCollectionReport( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
            Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetOutwardBillCollectionReport")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The DateTime is sent as passed, including its time part; Nothing sends NULL instead.
        If p_date.HasValue Then db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date) Else db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Try
            ' Setting the timeout on the command affects only this execution, not other commands
            ' built from the same Database.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If transaction Is Nothing Then
                _result = db.ExecuteDataSet(dbCommand)
            Else
                _result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is copied only when the procedure produced a non-null value; the
            ' DataSet is returned regardless.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' With no transaction, a still-open connection is closed here so it is released even
            ' if execution threw.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Takes a date range and an inward flag; runs outside any transaction on the default
    ''' connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOutwardScrollWiseClearing( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_isinward As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        Dim _result As DataSet = Pr_x_r_GetOutwardScrollWiseClearing(Nothing, return_value, p_date, p_todate, p_isinward, [error], debug, Nothing)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOutwardScrollWiseClearing( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_isinward As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        ' Forwards the named connection with no transaction.
        Dim _result As DataSet = Pr_x_r_GetOutwardScrollWiseClearing(Nothing, return_value, p_date, p_todate, p_isinward, [error], debug, connectionStringName)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOutwardScrollWiseClearing( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_isinward As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        ' Joins the caller's transaction with the default connection name.
        Dim _result As DataSet = Pr_x_r_GetOutwardScrollWiseClearing(transaction, return_value, p_date, p_todate, p_isinward, [error], debug, Nothing)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOutwardScrollWiseClearing( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_isinward As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
            Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetOutwardScrollWiseClearing")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each end of the range is sent on its own, so one end may be NULL while the other carries
        ' a date.
        If p_date.HasValue Then db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date) Else db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If p_todate.HasValue Then db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate) Else db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        ' A Nothing flag is sent as NULL, which the procedure sees differently from False.
        If p_isinward.HasValue Then db.AddParameter(dbCommand, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinward) Else db.AddParameter(dbCommand, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        Try
            ' A timeout expiry raises an exception, which leaves the ByRef outputs unchanged and
            ' still runs the cleanup below.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If transaction Is Nothing Then
                _result = db.ExecuteDataSet(dbCommand)
            Else
                _result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is written back only when it is non-null, so an earlier value in
            ' return_value can survive the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection tied to the caller's transaction stays open for the caller's remaining
            ' statements.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Takes an account head id and a date; runs outside any transaction on the default connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetOverdueLetter( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        ' The two Nothing arguments are the transaction and the connection string name, in that
        ' order.
        Dim _result As DataSet = Pr_x_r_GetOverdueLetter(Nothing, return_value, p_accountheadid, p_date, [error], debug, Nothing)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOverdueLetter( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) _
        As DataSet

        ' Keeps the caller's connection name and passes Nothing as the transaction.
        Dim _result As DataSet = Pr_x_r_GetOverdueLetter(Nothing, return_value, p_accountheadid, p_date, [error], debug, connectionStringName)
        Return _result
    End Function

    Public Shared Function Pr_x_r_GetOverdueLetter( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_accountheadid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) _
        As DataSet

        ' Forwards the caller's transaction with a Nothing connection string name. return_value
        ' and [error] are passed by reference, so values written further down the chain reach this
        ' caller.
        Dim _result As DataSet = Pr_x_r_GetOverdueLetter(transaction, return_value, p_accountheadid, p_date, [error], debug, Nothing)
        Return _result
    End Function

End Class
