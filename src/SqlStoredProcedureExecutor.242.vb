' Wraps five stored procedures so callers can run each one with typed, nullable arguments and get
' its result sets back as a DataSet. For four of the procedures, shorter overloads fill a missing
' transaction or connection-string name with Nothing and forward to the full overload, which does
' all the work. The full overload picks a Database from the named connection string or the
' configured default, then builds the command parameters in a fixed pattern: return value,
' nullable inputs mapped to DBNull, an InputOutput @error of size 4000, and a debug flag. It runs
' the command inside or outside the caller's transaction, then copies the return value and @error
' back through ByRef arguments. Calls share no state: each call creates its own Database and
' command, and a connection is closed here only when no transaction was passed.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports AdDataAccessComponent

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Entity
Imports Pelravia.Bank.Dalc

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_GetUnpassChequeNumbers"

    ''' <summary>
    ''' Executes stored procedure pr_x_GetUnpassChequeNumbers
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetUnpassChequeNumbers(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Each call resolves a fresh Database, so nothing is cached between calls; the
        ' connection-string name alone decides which configured database is used.
        Dim db As Database
        ' Both Nothing and an empty string fall back to ConfigManager.ConnectionStringName; any
        ' other value must match a configured connection string, or CreateDatabase fails before a
        ' single parameter is built.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand marks the command as a stored-procedure call, so the parameter
        ' names added below must match the names the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetUnpassChequeNumbers")
        ' A ReturnValue parameter receives the integer from the procedure's RETURN statement; the
        ' return_value passed in is not sent to the server and only stands as the initial value
        ' until execution overwrites it.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input becomes either its value or DBNull.Value, so an unset argument is
        ' still sent, as SQL NULL, instead of being left off; p_accountid = Nothing therefore
        ' sends @p_accountId = NULL, and the procedure decides what NULL means.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same mapping for the account head id: 7 is sent as 7, Nothing as NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current [error] text goes in with the call and
        ' whatever the procedure writes back is read out after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size, or SqlClient sizes them from
        ' the value sent in, so a short or missing [error] would cut off the message coming back;
        ' 4000 lets up to 4000 characters return.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag follows the same pattern: True or False is sent as given, Nothing as
        ' NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' ds is assigned only inside the Try block and returned from there; any failure leaves
        ' through the rethrow instead.
        Dim ds As DataSet

        Try
            ' The timeout is set right before execution so the run uses the configured
            ' ConfigManager.CommandTimeOut, in seconds, rather than the provider's default.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, ExecuteDataSet opens a connection from the Database, fills
            ' the DataSet and closes that connection itself.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction, the command runs on the transaction's connection as part of
                ' its unit of work; commit, rollback and closing stay with the caller.
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, since SqlClient fills output parameters once the results are finished.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 becomes the nullable return_value; on DBNull the caller's
                ' original return_value is left as it was.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' If the procedure leaves @error NULL, [error] keeps the caller's input text, so a
            ' caller testing it afterwards sees its own value unless it cleared it first.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The DataSet holds one DataTable per result set the procedure returns, in order,
            ' named Table, Table1 and so on by the adapter.
            Return ds
        Catch ex As Exception
            ' Any failure while executing propagates to the caller; the ByRef arguments are
            ' assigned only after a successful run, so on this path they keep their input values.
            Throw ex
        Finally
            ' With a caller-supplied transaction nothing is closed here, since the connection
            ' belongs to that transaction and closing it would end it for the caller's later
            ' commands.
            If (Not transaction Is Nothing) Then

            ElseIf Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Closes the command's connection only when one is attached and still open,
                ' covering a connection left open after the non-transaction path.
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_GetVoucherForAll"

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForAll
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForAll(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Shortest form: Nothing for the transaction means this call manages its own connection,
        ' and Nothing for the name falls back to the default connection string; return_value and
        ' [error] are passed ByRef again so the values written by the full overload reach this
        ' caller.
        Return pr_x_GetVoucherForAll(Nothing, return_value, p_transactiondate, p_accountheadid, p_accountid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForAll
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForAll(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs outside any transaction against the database named by connectionStringName; an
        ' empty or Nothing name still falls back to the default.
        Return pr_x_GetVoucherForAll(Nothing, return_value, p_transactiondate, p_accountheadid, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForAll
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForAll(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction against the default connection string; because a
        ' transaction is supplied, the full overload leaves the connection open for the caller.
        Return pr_x_GetVoucherForAll(transaction, return_value, p_transactiondate, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForAll
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForAll(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Full overload: each shorter overload of this procedure ends up here with the missing
        ' arguments set to Nothing.
        Dim db As Database
        ' Nothing and "" both take this branch, which is how the forwarding overloads reach the
        ' default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameters are added as return value, the three nullable inputs, @error, then the
        ' debug flag; the stored-procedure call links them to the procedure's parameters by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetVoucherForAll")
        ' The incoming return_value is ignored by the server; the parameter exists only to carry
        ' the RETURN value back.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' DbType.DateTime sends the full date and time, and nothing here strips the time, so
        ' midnight and 14:30 on the same day reach the procedure as two different values.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' An account head id of 12 is sent as 12; Nothing becomes NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The account id is mapped independently of the head id, so any mix of set and unset
        ' values reaches the procedure, e.g. head 12 with account NULL.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] goes in and the procedure's text comes back through the same
        ' parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Fixes the output capacity at 4000 characters regardless of how long the incoming [error]
        ' is.
        dbCommand.Parameters("@error").Size = 4000
        ' Nothing for debug sends NULL rather than False, so the procedure sees no value at all.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            ' Applies the configured timeout to this run only, because the command is created per
            ' call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' A Nothing transaction makes ExecuteDataSet open and close its own connection.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ' The command enlists in the caller's transaction and uses its connection.
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Read after the fill completes, when the return value has been populated.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A NULL @error leaves the caller's [error] unchanged rather than setting it to
            ' Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Returns the filled DataSet; the ByRef outputs have already been written above.
            Return ds
        Catch ex As Exception
            ' Failures are passed on to the caller without updating return_value or [error].
            Throw ex
        Finally
            ' The transaction's connection is the caller's to close.
            If (Not transaction Is Nothing) Then

            ElseIf Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Closes a connection that is still open when no transaction was supplied.
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_GetVoucherForHeadWise"

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForHeadWise
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForHeadWise(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and the default connection string; all six procedure inputs
        ' pass through unchanged.
        Return pr_x_GetVoucherForHeadWise(Nothing, return_value, p_transactiondate, p_accountheadid, p_accountid, p_transactiontype, p_mode, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForHeadWise
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForHeadWise(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Same as above but against the named connection string, still outside any transaction.
        Return pr_x_GetVoucherForHeadWise(Nothing, return_value, p_transactiondate, p_accountheadid, p_accountid, p_transactiontype, p_mode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForHeadWise
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForHeadWise(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction with the default connection string, so the
        ' connection is not closed by the full overload.
        Return pr_x_GetVoucherForHeadWise(transaction, return_value, p_transactiondate, p_accountheadid, p_accountid, p_transactiontype, p_mode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForHeadWise
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForHeadWise(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_accountid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Full overload for this procedure; it adds a transaction type flag and a mode number to
        ' the date, head and account filters.
        Dim db As Database
        ' An empty or Nothing name selects ConfigManager.ConnectionStringName.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Seven parameters are added: return value, five nullable inputs, @error, and the debug
        ' flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetVoucherForHeadWise")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The date keeps its time part; a value with 09:15 is not the same as the bare date.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Head id 3 is sent as 3; Nothing is sent as NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Account id may be set or NULL independently of the head id.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A Boolean maps to SQL bit: True sends 1, False sends 0 and Nothing sends NULL, so the
        ' procedure can tell all three cases apart.
        If p_transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_mode is not range-checked here; any Int32 such as 0, 2 or -1 reaches the procedure
        ' unchanged, and Nothing sends NULL.
        If p_mode.HasValue Then
            db.AddParameter(dbCommand, "@p_mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
        Else
            db.AddParameter(dbCommand, "@p_mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput, so the procedure can both read and overwrite the caller's text.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size must be set after AddParameter, since the parameter has to exist in the collection
        ' before it can be looked up by name.
        dbCommand.Parameters("@error").Size = 4000
        ' Nothing for debug sends NULL for @debug.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            ' Timeout comes from ConfigManager.CommandTimeOut, set per run.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Chooses between a self-managed connection and the caller's transaction.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return value is copied out only when the procedure produced one.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' The @error text replaces [error] only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' One DataTable per result set, in the order the procedure returns them.
            Return ds
        Catch ex As Exception
            ' Failures propagate; the outputs keep their input values.
            Throw ex
        Finally
            ' Connection ownership stays with the transaction's owner.
            If (Not transaction Is Nothing) Then

            ElseIf Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Closes the self-managed connection if it is still open.
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_GetVoucherForTransactionNo"

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForTransactionNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForTransactionNo(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_fromtransactionno As System.Nullable(Of Int32), _
                                            p_totransactionno As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and the default connection string.
        Return pr_x_GetVoucherForTransactionNo(Nothing, return_value, p_transactiondate, p_fromtransactionno, p_totransactionno, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForTransactionNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForTransactionNo(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_fromtransactionno As System.Nullable(Of Int32), _
                                            p_totransactionno As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Forwards with no transaction against the named connection string.
        Return pr_x_GetVoucherForTransactionNo(Nothing, return_value, p_transactiondate, p_fromtransactionno, p_totransactionno, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForTransactionNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForTransactionNo(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_fromtransactionno As System.Nullable(Of Int32), _
                                            p_totransactionno As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards inside the caller's transaction with the default connection string.
        Return pr_x_GetVoucherForTransactionNo(transaction, return_value, p_transactiondate, p_fromtransactionno, p_totransactionno, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherForTransactionNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherForTransactionNo(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_fromtransactionno As System.Nullable(Of Int32), _
                                            p_totransactionno As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Full overload: selects rows by a date and a range of transaction numbers rather than by
        ' account.
        Dim db As Database
        ' Empty or Nothing falls back to the configured default name.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters: return value, date, range start, range end, @error and the debug flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetVoucherForTransactionNo")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The time part of the date is sent along with it.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The range ends are mapped independently, so either can be NULL on its own, e.g. from 100
        ' with no upper end.
        If p_fromtransactionno.HasValue Then
            db.AddParameter(dbCommand, "@p_fromTransactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromtransactionno)
        Else
            db.AddParameter(dbCommand, "@p_fromTransactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Nothing here checks that from is at most to; from 50 to 10 is sent as given and the
        ' procedure decides the outcome.
        If p_totransactionno.HasValue Then
            db.AddParameter(dbCommand, "@p_toTransactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_totransactionno)
        Else
            db.AddParameter(dbCommand, "@p_toTransactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is sent with the caller's text and read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Allows up to 4000 characters of returned text.
        dbCommand.Parameters("@error").Size = 4000
        ' Nothing for debug sends NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            ' Per-run timeout from configuration.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Nothing means ExecuteDataSet handles opening and closing the connection.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Copied only when the return value is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A NULL @error leaves [error] as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Returns the DataSet after the outputs are set.
            Return ds
        Catch ex As Exception
            ' Failures reach the caller with return_value and [error] untouched.
            Throw ex
        Finally
            ' Left open for the caller when a transaction was given.
            If (Not transaction Is Nothing) Then

            ElseIf Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Closes the command's connection when it is still open.
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_GetVoucherWithoutAccountNo"

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherWithoutAccountNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherWithoutAccountNo(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and the default connection string.
        Return pr_x_GetVoucherWithoutAccountNo(Nothing, return_value, p_transactiondate, p_accountheadid, p_transactiontype, p_mode, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherWithoutAccountNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherWithoutAccountNo(ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Forwards with no transaction against the named connection string.
        Return pr_x_GetVoucherWithoutAccountNo(Nothing, return_value, p_transactiondate, p_accountheadid, p_transactiontype, p_mode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherWithoutAccountNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherWithoutAccountNo(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards inside the caller's transaction with the default connection string.
        Return pr_x_GetVoucherWithoutAccountNo(transaction, return_value, p_transactiondate, p_accountheadid, p_transactiontype, p_mode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes stored procedure pr_x_GetVoucherWithoutAccountNo
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Overloads Shared Function pr_x_GetVoucherWithoutAccountNo(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
                                            p_transactiondate As System.Nullable(Of DateTime), _
                                            p_accountheadid As System.Nullable(Of Int32), _
                                            p_transactiontype As System.Nullable(Of Boolean), _
                                            p_mode As System.Nullable(Of Int32), _
                                            ByRef [error] As String, _
                                            debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Full overload: the same filters as the head-wise call except that no account id is sent.
        Dim db As Database
        ' Empty or Nothing uses ConfigManager.ConnectionStringName.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Six parameters: return value, four nullable inputs, @error and the debug flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetVoucherWithoutAccountNo")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The full date and time is sent; Nothing becomes NULL.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Head id value or NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' True sends 1, False 0, Nothing NULL.
        If p_transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Any Int32 mode passes unchecked; Nothing becomes NULL.
        If p_mode.HasValue Then
            db.AddParameter(dbCommand, "@p_mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
        Else
            db.AddParameter(dbCommand, "@p_mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Carries the caller's text in and the procedure's text out.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Fixes the return capacity at 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' Nothing for debug sends NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            ' Per-run timeout from configuration.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Self-managed connection when no transaction is given.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return value copied when present.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' [error] is updated only from a non-NULL @error.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Returns the filled DataSet.
            Return ds
        Catch ex As Exception
            ' Failures propagate with the outputs unchanged.
            Throw ex
        Finally
            ' The caller's transaction keeps its connection open.
            If (Not transaction Is Nothing) Then

            ElseIf Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Closes a still-open connection when no transaction was supplied.
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


End Class
