' Wraps five stored procedures as shared methods. Each method builds a stored-procedure command
' and binds its inputs, sending a missing nullable value as DBNull. It then runs the command into
' a DataSet and copies the procedure's return code, and its @error text where there is one, back
' through ByRef arguments. For most procedures, shorter overloads forward to one full overload,
' passing Nothing for the transaction and connection name they leave out. The full overload picks
' the database by connection name, or falls back to ConfigManager.ConnectionStringName when the
' name is empty, and applies ConfigManager.CommandTimeOut. It closes the command's connection
' afterwards only when it ran without a caller's transaction.
Imports System.Data.SqlClient
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full form for pr_x_GetEcsTransactionDetails, taking four optional filters. The caller's
    ''' return_value and error are overwritten only when the procedure hands back a non-null value;
    ''' otherwise they keep what the caller passed.
    ''' </summary>
    Overloads Shared Function pr_x_GetEcsTransactionDetails _
      (transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
		   p_isdebitcredit As System.Nullable(Of Int32), _
		   p_date As System.Nullable(Of Date), _
		   p_ecslotnumber As System.Nullable(Of Int32), _
		   p_ecstransactionid As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet

        ' A new Database object is created on every call and is not kept between calls, so a
        ' changed connection name takes effect on the next call.
        Dim db As Database

        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured default
        ' name; any other string is used as given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is only the procedure name, so parameters are matched by name; each
        ' name added below must match the procedure's declared parameter.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetEcsTransactionDetails")

        ' With ReturnValue direction, the value passed in is not sent to the server; the slot
        ' exists only to be read after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An absent value is bound as DBNull.Value rather than left out, so the procedure always
        ' receives the parameter and sees SQL NULL; for example, Nothing here sends
        ' @p_isdebitcredit = NULL.
        If p_isdebitcredit.HasValue Then
            db.AddParameter(command, "@p_isdebitcredit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_isdebitcredit)
        Else
            db.AddParameter(command, "@p_isdebitcredit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The date goes as DbType.DateTime, so the full date and time part of the Date reaches the
        ' procedure.
        If p_date.HasValue Then
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_ecslotnumber.HasValue Then
            db.AddParameter(command, "@p_ecslotnumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecslotnumber)
        Else
            db.AddParameter(command, "@p_ecslotnumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_ecstransactionid.HasValue Then
            db.AddParameter(command, "@p_ecsTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecstransactionid)
        Else
            db.AddParameter(command, "@p_ecsTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput means the caller's current error string is sent in and replaced by whatever
        ' the procedure leaves in @error.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The explicit size sets the capacity for text coming back, so it does not depend on the
        ' length of the string passed in; returned text beyond 4000 characters does not fit.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Everything from execution to reading outputs sits in the Try, so the connection cleanup
        ' in Finally runs whether execution succeeds or fails.
        Try
            ' The timeout comes from configuration and is the same for every procedure in this
            ' class.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the library opens a connection for this command alone. With
            ' one, the command runs on the transaction's connection, so it sees that transaction's
            ' uncommitted work and shares its commit or rollback.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has consumed the
            ' results. The IsDBNull check keeps a NULL from replacing the caller's value, and the
            ' Object result is converted implicitly into Nullable(Of Int32).
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves the caller's string as it was passed in; for example, if "x"
            ' goes in and the procedure never sets @error, "x" comes back.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), System.String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the no-transaction path. A caller's transaction
            ' still needs its connection open for later commands and for commit or rollback.
            If transaction Is Nothing Then
                ' Both checks make Close run only when a connection was attached and is still
                ' open, so closing never acts on a missing connection.
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Shortest form: default database and no transaction, forwarding Nothing for both to the full
    ''' overload.
    ''' </summary>
    Shared Function pr_x_GetEcsTransactionFillup _
      (ByRef return_value As System.Nullable(Of Int32), _
		   ecstransactionid As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetEcsTransactionFillup(Nothing, return_value, ecstransactionid, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Same as above but with a named connection; an empty name still falls back to the default
    ''' inside the full overload.
    ''' </summary>
    Shared Function pr_x_GetEcsTransactionFillup _
      (ByRef return_value As System.Nullable(Of Int32), _
		   ecstransactionid As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetEcsTransactionFillup(Nothing, return_value, ecstransactionid, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction. The default connection name only chooses the Database
    ''' object, since execution uses the transaction's own connection.
    ''' </summary>
    Shared Function pr_x_GetEcsTransactionFillup _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   ecstransactionid As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetEcsTransactionFillup(transaction, return_value, ecstransactionid, [error], debug, Nothing)
        Return returnValue
    End Function

    Shared Function pr_x_GetEcsTransactionFillup _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   ecstransactionid As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetEcsTransactionFillup")

        ' As in every full overload here, the return slot is read back only after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing id is sent as NULL, and it is up to the procedure how to treat a NULL
        ' @ecsTransactionId.
        If ecstransactionid.HasValue Then
            db.AddParameter(command, "@ecsTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ecstransactionid)
        Else
            db.AddParameter(command, "@ecsTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's error string goes in, and the procedure's text comes back capped by the
        ' size set on the next line.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The transaction decides which connection is used and whether cleanup in Finally
            ' closes it.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Each read is guarded against DBNull, so a procedure that returns nothing useful
            ' leaves the caller's values untouched.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), System.String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection is closed here only when this method obtained it itself, meaning no
            ' transaction was passed in.
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Summary query with three optional filters, run on the default database without a
    ''' transaction.
    ''' </summary>
    Shared Function pr_x_GetEcsTransactionSummary _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_isdebitcredit As System.Nullable(Of Int32), _
		   p_date As System.Nullable(Of Date), _
		   p_lotnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetEcsTransactionSummary(Nothing, return_value, p_isdebitcredit, p_date, p_lotnumber, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Adds a connection name; Nothing or "" falls back to the configured default.
    ''' </summary>
    Shared Function pr_x_GetEcsTransactionSummary _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_isdebitcredit As System.Nullable(Of Int32), _
		   p_date As System.Nullable(Of Date), _
		   p_lotnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetEcsTransactionSummary(Nothing, return_value, p_isdebitcredit, p_date, p_lotnumber, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Joins a caller's transaction and uses the default connection name.
    ''' </summary>
    Shared Function pr_x_GetEcsTransactionSummary _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_isdebitcredit As System.Nullable(Of Int32), _
		   p_date As System.Nullable(Of Date), _
		   p_lotnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetEcsTransactionSummary(transaction, return_value, p_isdebitcredit, p_date, p_lotnumber, [error], debug, Nothing)
        Return returnValue
    End Function

    Shared Function pr_x_GetEcsTransactionSummary _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_isdebitcredit As System.Nullable(Of Int32), _
		   p_date As System.Nullable(Of Date), _
		   p_lotnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetEcsTransactionSummary")

        ' This is bound before the inputs, the same order as in every procedure in this class.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_isdebitcredit.HasValue Then
            db.AddParameter(command, "@p_isdebitcredit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_isdebitcredit)
        Else
            db.AddParameter(command, "@p_isdebitcredit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_date.HasValue Then
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The parameter name here is @p_LotNumber, not @p_ecslotnumber as in the details query, so
        ' each name must track its own procedure.
        If p_lotnumber.HasValue Then
            db.AddParameter(command, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lotnumber)
        Else
            db.AddParameter(command, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' Debug follows the same pattern: Nothing is sent as SQL NULL, not as False.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' If a transaction is passed in, it must already be open on a connection to the same
            ' database, because the command is attached to it.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), System.String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup matches the other full overloads: with a transaction, the connection is left
            ' for the caller to finish.
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Clearing-lot summary on the default database; this procedure has no error text, so there is
    ''' no ByRef error argument.
    ''' </summary>
    Shared Function pr_x_GetExecutedClearingLotSummary _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_clearinglotid As System.Nullable(Of Int32), _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExecutedClearingLotSummary(Nothing, return_value, p_clearinglotid, debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Named-connection variant with no transaction.
    ''' </summary>
    Shared Function pr_x_GetExecutedClearingLotSummary _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_clearinglotid As System.Nullable(Of Int32), _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExecutedClearingLotSummary(Nothing, return_value, p_clearinglotid, debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Transaction variant using the default connection name.
    ''' </summary>
    Shared Function pr_x_GetExecutedClearingLotSummary _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_clearinglotid As System.Nullable(Of Int32), _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExecutedClearingLotSummary(transaction, return_value, p_clearinglotid, debug, Nothing)
        Return returnValue
    End Function

    Shared Function pr_x_GetExecutedClearingLotSummary _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_clearinglotid As System.Nullable(Of Int32), _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetExecutedClearingLotSummary")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing lot id is passed as SQL NULL rather than omitted.
        If p_clearinglotid.HasValue Then
            db.AddParameter(command, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clearinglotid)
        Else
            db.AddParameter(command, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The result is a DataSet holding every result set the procedure returns, with one
            ' table per result set.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' This is the only value copied back here; a NULL return leaves return_value as the
            ' caller passed it.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the no-transaction path, as in the other
            ' procedures.
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Expected-balance query for an account and working date, using the default database with no
    ''' transaction.
    ''' </summary>
    Shared Function pr_x_GetExpectedBalance _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_accountid As System.Nullable(Of Int32), _
		   p_workingdate As System.Nullable(Of Date), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExpectedBalance(Nothing, return_value, p_accountid, p_workingdate, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Named-connection variant; Nothing or "" still uses the configured default.
    ''' </summary>
    Shared Function pr_x_GetExpectedBalance _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_accountid As System.Nullable(Of Int32), _
		   p_workingdate As System.Nullable(Of Date), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExpectedBalance(Nothing, return_value, p_accountid, p_workingdate, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Transaction variant; the command runs on the transaction's connection.
    ''' </summary>
    Shared Function pr_x_GetExpectedBalance _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_accountid As System.Nullable(Of Int32), _
		   p_workingdate As System.Nullable(Of Date), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExpectedBalance(transaction, return_value, p_accountid, p_workingdate, [error], debug, Nothing)
        Return returnValue
    End Function

    Shared Function pr_x_GetExpectedBalance _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_accountid As System.Nullable(Of Int32), _
		   p_workingdate As System.Nullable(Of Date), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetExpectedBalance")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing account id is bound as NULL.
        If p_accountid.HasValue Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The working date is sent as DbType.DateTime, so any time of day on the Date goes with
        ' it.
        If p_workingdate.HasValue Then
            db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This gives the same 4000-character capacity for returned error text as elsewhere in the
        ' class.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the library manages the connection and this method's Finally
            ' closes it if it is still open.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' The error text is copied back only when the procedure set it to a non-null value.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), System.String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' External cash transaction lookup by transaction number, using the default database with no
    ''' transaction.
    ''' </summary>
    Shared Function pr_x_GetExternalCashTransactionDetails _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_transactionnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExternalCashTransactionDetails(Nothing, return_value, p_transactionnumber, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Named-connection variant; an empty name falls back to the configured default.
    ''' </summary>
    Shared Function pr_x_GetExternalCashTransactionDetails _
      (ByRef return_value As System.Nullable(Of Int32), _
		   p_transactionnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExternalCashTransactionDetails(Nothing, return_value, p_transactionnumber, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Transaction variant using the default connection name.
    ''' </summary>
    Shared Function pr_x_GetExternalCashTransactionDetails _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_transactionnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
        Dim returnValue As DataSet = pr_x_GetExternalCashTransactionDetails(transaction, return_value, p_transactionnumber, [error], debug, Nothing)
        Return returnValue
    End Function

    Shared Function pr_x_GetExternalCashTransactionDetails _
      (transaction As System.Data.Common.DbTransaction, _
		   ByRef return_value As System.Nullable(Of Int32), _
		   p_transactionnumber As System.Nullable(Of Int32), _
		   ByRef [error] As System.String, _
		   debug As System.Nullable(Of System.Boolean), _
		   connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetExternalCashTransactionDetails")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing transaction number is sent as SQL NULL.
        If p_transactionnumber.HasValue Then
            db.AddParameter(command, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        Else
            db.AddParameter(command, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' The debug parameter is named @Debug here rather than @debug; keep the spelling in line
        ' with this procedure's declaration when editing.
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code and error text are read only after the DataSet has been filled,
            ' since output values are set only once the results are consumed.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), System.String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' With no transaction, the connection opened for this call is closed even when
            ' execution threw.
            If transaction Is Nothing Then
                If (command.Connection IsNot Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
End Class
