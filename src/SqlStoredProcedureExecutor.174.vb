' Wraps stored procedures in shared functions on the partial class, each returning the procedure's
' result sets as a DataSet through the Enterprise Library Data block. Most procedures have four
' overloads, covering with or without a transaction and with or without a connection string name;
' the shorter ones pass Nothing for what they lack and forward to the full overload. The full
' overload resolves a Database, builds the command with one parameter per procedure argument, runs
' it, copies the return value and the @error text back into the ByRef arguments, and closes the
' connection only when it was not given a transaction. Null-valued Nullable arguments and Nothing
' strings reach the procedure as SQL NULL.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

		''' <summary>
      ''' Executes the 'pr_re_GetUnReconciledData' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Overloads Shared Function pr_re_GetUnReconciledData(ByVal transaction As DbTransaction, _
         ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), _
         ByVal processtypeid As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), _
         ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Resolves the target database: Nothing or a zero-length name falls back to
        ' ConfigManager.ConnectionStringName, and any other name goes straight to DatabaseFactory.
        ' The other overloads pass Nothing here, so they always use the configured default.
        Dim database As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are added by name below. @error and @LedgerType are looked up by name right
        ' after being added to set their Size, so those names must match the ones used in
        ' AddParameter.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_re_GetUnReconciledData")

        ' For a ReturnValue direction, ADO.NET does not send the value to the server, so the
        ' incoming return_value does not affect the call; it is only overwritten after execution.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.[Current], return_value)
        ' A Nullable without a value is sent as DBNull.Value, so the procedure sees NULL. For
        ' example, accountid = Nothing binds @AccountId to NULL, and accountid = 42 binds it to
        ' 42.
        If accountid.HasValue Then
            database.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], accountid)
        Else
            database.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        If processtypeid.HasValue Then
            database.AddParameter(command, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], processtypeid)
        Else
            database.AddParameter(command, "@ProcessTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' The date follows the same rule: a value binds as DbType.DateTime, and no value binds as
        ' NULL.
        If transactiondate.HasValue Then
            database.AddParameter(command, "@TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], transactiondate)
        Else
            database.AddParameter(command, "@TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current string is sent in and the procedure may
        ' replace it. If the caller passes Nothing, the parameter value is Nothing rather than
        ' DBNull.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.[Current], [error])
        ' Size caps the length that ADO.NET sends and reads back. A 1200-character message from
        ' the procedure comes back here as its first 1000 characters, while the other procedures
        ' in this class allow 4000.
        command.Parameters("@error").Size = 1000

        ' The debug flag is optional in the same way: no value sends NULL to @debug.
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager for every procedure in this class and is set
            ' before execution, so a long-running procedure fails once that many seconds pass.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultValue As DataSet
            ' With no transaction, the Data block manages its own connection. With a transaction,
            ' the command runs on that transaction's connection, which the caller owns and must
            ' commit or roll back.
            If transaction Is Nothing Then
                resultValue = database.ExecuteDataSet(command)
            Else
                resultValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Output values can only be read after ExecuteDataSet returns. A DBNull return value
            ' leaves the caller's return_value unchanged; otherwise the boxed Integer is converted
            ' to Nullable(Of Integer).
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, the caller keeps the string it passed in.
            ' Otherwise the ByRef argument receives the procedure's text.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return resultValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs on both success and failure, but only when no transaction was supplied.
            ' Closing a connection that belongs to a caller's transaction would end that
            ' transaction, so that case is left alone.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

		''' <summary>
      ''' Executes the 'pr_re_GetUsers' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_GetUsers(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs without a transaction, on the default connection string, by forwarding Nothing for
        ' both to the full overload below.
        Return pr_re_GetUsers(Nothing, return_value, [error], debug, Nothing)
    End Function
		''' <summary>
      ''' Executes the 'pr_re_GetUsers' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_GetUsers(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs without a transaction; a Nothing or zero-length connectionStringName still falls
        ' back to the configured default.
        Return pr_re_GetUsers(Nothing, return_value, [error], debug, connectionStringName)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_GetUsers' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_GetUsers(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction and forwards Nothing as the name, which is harmless
        ' because a transaction already carries its own connection.
        Return pr_re_GetUsers(transaction, return_value, [error], debug, Nothing)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_GetUsers' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_GetUsers(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the same resolution as the other full overloads: an empty or missing name means the
        ' ConfigManager default.
        Dim database As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_re_GetUsers")

        ' This procedure takes no filter inputs, only the return value, @error and @debug.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.[Current], return_value)

        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.[Current], [error])
        ' The @error output here is capped at 4000 characters; longer text from the procedure is
        ' cut to that length.
        command.Parameters("@error").Size = 4000

        ' A missing debug value is sent as NULL, leaving any default handling to the procedure.
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        Try
            ' The timeout is applied inside the Try, so a configuration failure is handled by the
            ' same Finally cleanup as an execution failure.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultValue As DataSet
            ' The same branch as in the other full overloads: a Nothing transaction lets the Data
            ' block open its own connection.
            If transaction Is Nothing Then
                resultValue = database.ExecuteDataSet(command)
            Else
                resultValue = database.ExecuteDataSet(command, transaction)
            End If

            ' The return value is copied back only when it is not DBNull, so a caller that
            ' pre-sets return_value can tell whether the procedure supplied one.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' A NULL @error leaves the caller's string untouched; any other value overwrites it.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return resultValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran the command without a transaction
            ' and the connection is still open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

		''' <summary>
      ''' Executes the 'pr_re_LedgerEntryGridData' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_LedgerEntryGridData(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), _
         ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByVal ledgertype As String, _
         ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Convenience form with no transaction and the default connection; the filter arguments
        ' pass through unchanged.
        Return pr_re_LedgerEntryGridData(Nothing, return_value, accountid, _
           month, year, ledgertype, [error], debug, Nothing)
    End Function
		''' <summary>
      ''' Executes the 'pr_re_LedgerEntryGridData' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_LedgerEntryGridData(ByRef return_value As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), _
         ByVal month As Nullable(Of Integer), ByVal year As Nullable(Of Integer), ByVal ledgertype As String, _
         ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction; the named connection string is used unless it is Nothing or zero-length.
        Return pr_re_LedgerEntryGridData(Nothing, return_value, accountid, _
           month, year, ledgertype, [error], debug, connectionStringName)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_LedgerEntryGridData' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_LedgerEntryGridData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByVal accountid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), _
         ByVal year As Nullable(Of Integer), ByVal ledgertype As String, ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs in the caller's transaction with the default connection name forwarded as Nothing.
        Return pr_re_LedgerEntryGridData(transaction, return_value, accountid, _
           month, year, ledgertype, [error], debug, Nothing)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_LedgerEntryGridData' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_LedgerEntryGridData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByVal accountid As Nullable(Of Integer), ByVal month As Nullable(Of Integer), _
         ByVal year As Nullable(Of Integer), ByVal ledgertype As String, ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' Picks the database by name in the same way as the other full overloads.
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_re_LedgerEntryGridData")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.[Current], return_value)
        ' The account, month and year filters are each optional. For example, month = Nothing with
        ' year = 2020 sends @Month as NULL and @Year as 2020, and how NULL is treated is up to the
        ' procedure.
        If accountid.HasValue Then
            database.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], accountid)
        Else
            database.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        If month.HasValue Then
            database.AddParameter(command, "@Month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], month)
        Else
            database.AddParameter(command, "@Month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        If year.HasValue Then
            database.AddParameter(command, "@Year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], year)
        Else
            database.AddParameter(command, "@Year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' Only Nothing becomes NULL. Any other string, including a zero-length one, is bound as
        ' the given text.
        If Not (ledgertype Is Nothing) Then
            database.AddParameter(command, "@LedgerType", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.[Current], ledgertype)
        Else
            database.AddParameter(command, "@LedgerType", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' With AnsiStringFixedLength and Size 1, ADO.NET sends at most one character. A ledgertype
        ' of "CR" would reach the procedure as "C", so callers should pass a single character.
        command.Parameters("@LedgerType").Size = 1
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.[Current], [error])
        ' The @error Size is set immediately after the parameter is added, before execution, so
        ' the 4000-character limit applies both to the text sent in and to the text read back.
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultValue As DataSet
            ' Without a transaction, the Data block opens and releases its own connection; with
            ' one, the command joins the caller's connection.
            If transaction Is Nothing Then
                resultValue = database.ExecuteDataSet(command)
            Else
                resultValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Output handling matches the other procedures: DBNull keeps the caller's value, and
            ' anything else is converted and assigned.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return resultValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection stays open; only a connection this call created
            ' and left open is closed.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

		''' <summary>
      ''' Executes the 'pr_re_OurLedgerMicroFinsDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMicroFinsDataTransfer(ByRef return_value As Nullable(Of Integer), ByVal servername As String, _
         ByVal serverdatabase As String, ByVal serveruserid As String, ByVal serverpassword As String, _
         ByVal accountheadid As String, ByVal bankaccountid As Nullable(Of Integer), ByVal fromdate As Nullable(Of DateTime), _
         ByVal todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards to the full overload with no transaction and the default connection; the
        ' server, credential and filter arguments pass through unchanged.
        Return pr_re_OurLedgerMicroFinsDataTransfer(Nothing, return_value, servername, serverdatabase, serveruserid, _
           serverpassword, accountheadid, bankaccountid, fromdate, todate, [error], _
           debug, Nothing)
    End Function
		''' <summary>
      ''' Executes the 'pr_re_OurLedgerMicroFinsDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMicroFinsDataTransfer(ByRef return_value As Nullable(Of Integer), ByVal servername As String, _
         ByVal serverdatabase As String, ByVal serveruserid As String, ByVal serverpassword As String, _
         ByVal accountheadid As String, ByVal bankaccountid As Nullable(Of Integer), ByVal fromdate As Nullable(Of DateTime), _
         ByVal todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
         ByVal connectionStringName As String) As DataSet
        ' No transaction; the connection string name chooses the local database the procedure runs
        ' in, and the server arguments below are sent only as procedure parameters.
        Return pr_re_OurLedgerMicroFinsDataTransfer(Nothing, return_value, servername, serverdatabase, serveruserid, _
           serverpassword, accountheadid, bankaccountid, fromdate, todate, [error], _
           debug, connectionStringName)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_OurLedgerMicroFinsDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMicroFinsDataTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByVal servername As String, ByVal serverdatabase As String, ByVal serveruserid As String, _
         ByVal serverpassword As String, ByVal accountheadid As String, ByVal bankaccountid As Nullable(Of Integer), _
         ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction with the default connection name.
        Return pr_re_OurLedgerMicroFinsDataTransfer(transaction, return_value, servername, serverdatabase, serveruserid, _
           serverpassword, accountheadid, bankaccountid, fromdate, todate, [error], _
           debug, Nothing)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_OurLedgerMicroFinsDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMicroFinsDataTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByVal servername As String, ByVal serverdatabase As String, ByVal serveruserid As String, _
         ByVal serverpassword As String, ByVal accountheadid As String, ByVal bankaccountid As Nullable(Of Integer), _
         ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' The Database object here is for the connection this command runs on and is chosen
        ' independently of the servername and serverdatabase arguments.
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_re_OurLedgerMicroFinsDataTransfer")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.[Current], return_value)
        ' Each of the four server strings follows the same rule: Nothing becomes NULL, and any
        ' other value is sent as AnsiString.
        If Not (servername Is Nothing) Then
            database.AddParameter(command, "@serverName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], servername)
        Else
            database.AddParameter(command, "@serverName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' Each server string is capped at 500 characters; ADO.NET cuts a longer value to that
        ' length before sending.
        command.Parameters("@serverName").Size = 500
        If Not (serverdatabase Is Nothing) Then
            database.AddParameter(command, "@serverDatabase", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], serverdatabase)
        Else
            database.AddParameter(command, "@serverDatabase", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        command.Parameters("@serverDatabase").Size = 500
        If Not (serveruserid Is Nothing) Then
            database.AddParameter(command, "@serverUserId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], serveruserid)
        Else
            database.AddParameter(command, "@serverUserId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        command.Parameters("@serverUserId").Size = 500
        ' The password travels as an ordinary input parameter; it goes through the same
        ' Nothing-to-NULL rule and 500-character cap as the other server strings.
        If Not (serverpassword Is Nothing) Then
            database.AddParameter(command, "@serverPassword", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], serverpassword)
        Else
            database.AddParameter(command, "@serverPassword", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        command.Parameters("@serverPassword").Size = 500
        ' Here @AccountHeadId is an AnsiString, while pr_re_OurLedgerMelleLioDataTransfer sends it
        ' as Int32. The same name carries different types in the two procedures.
        If Not (accountheadid Is Nothing) Then
            database.AddParameter(command, "@AccountHeadId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], accountheadid)
        Else
            database.AddParameter(command, "@AccountHeadId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' The string account head id is also capped at 500 characters. A Nothing value is sent as
        ' NULL, so Size still applies to the parameter even when it carries no text.
        command.Parameters("@AccountHeadId").Size = 500
        ' Unlike the string arguments, the bank account id is a Nullable Integer, tested with
        ' HasValue rather than Is Nothing.
        If bankaccountid.HasValue Then
            database.AddParameter(command, "@BankAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], bankaccountid)
        Else
            database.AddParameter(command, "@BankAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' The date range bounds are independent. Either one can be NULL; for example, fromdate set
        ' and todate = Nothing sends only @FromDate with a value, and nothing here checks that
        ' fromdate is on or before todate.
        If fromdate.HasValue Then
            database.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], fromdate)
        Else
            database.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        If todate.HasValue Then
            database.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], todate)
        Else
            database.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' @error is InputOutput with a 4000-character cap, and its value is read back after
        ' execution only when it is not NULL.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.[Current], [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultValue As DataSet
            ' This branch decides who owns the connection: the Data block when transaction is
            ' Nothing, otherwise the caller.
            If transaction Is Nothing Then
                resultValue = database.ExecuteDataSet(command)
            Else
                resultValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Both output values are read only after a successful execution; if ExecuteDataSet
            ' throws, return_value and error keep the caller's values.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return resultValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs only for calls made outside a transaction, so a caller batching several
            ' procedures in one transaction keeps its connection open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

		''' <summary>
      ''' Executes the 'pr_re_OurLedgerMelleLioDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMelleLioDataTransfer(ByRef return_value As Nullable(Of Integer), ByVal bankaccountid As Nullable(Of Integer), _
         ByVal accountheadid As Nullable(Of Integer), ByVal fromdate As Nullable(Of DateTime), _
         ByVal todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection; the argument order matches the
        ' full overload, with bank account before account head.
        Return pr_re_OurLedgerMelleLioDataTransfer(Nothing, return_value, bankaccountid, _
           accountheadid, fromdate, todate, [error], debug, Nothing)
    End Function
		''' <summary>
      ''' Executes the 'pr_re_OurLedgerMelleLioDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMelleLioDataTransfer(ByRef return_value As Nullable(Of Integer), ByVal bankaccountid As Nullable(Of Integer), _
         ByVal accountheadid As Nullable(Of Integer), ByVal fromdate As Nullable(Of DateTime), _
         ByVal todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
         ByVal connectionStringName As String) As DataSet
        ' No transaction; a Nothing or zero-length connectionStringName falls back to the
        ' configured default.
        Return pr_re_OurLedgerMelleLioDataTransfer(Nothing, return_value, bankaccountid, _
           accountheadid, fromdate, todate, [error], debug, connectionStringName)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_OurLedgerMelleLioDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMelleLioDataTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByVal bankaccountid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), _
         ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs in the caller's transaction and leaves connection name resolution to the full
        ' overload.
        Return pr_re_OurLedgerMelleLioDataTransfer(transaction, return_value, bankaccountid, _
           accountheadid, fromdate, todate, [error], debug, Nothing)
    End Function
		''' <summary>
		''' Executes within a given Transaction
      ''' the 'pr_re_OurLedgerMelleLioDataTransfer' stored procedure and returns it as a DataSet.
      ''' </summary>
		Public Shared Function pr_re_OurLedgerMelleLioDataTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), _
         ByVal bankaccountid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), _
         ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByRef [error] As String, _
         ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' Resolves the database the same way as the other full overloads in this class.
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_re_OurLedgerMelleLioDataTransfer")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.[Current], return_value)
        ' Bank account is bound before account head here, the reverse of the string-typed transfer
        ' procedure above. Parameters are matched by name, so the order does not change how values
        ' bind.
        If bankaccountid.HasValue Then
            database.AddParameter(command, "@BankAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], bankaccountid)
        Else
            database.AddParameter(command, "@BankAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' Because accountheadid is a Nullable Integer here, an absent value is detected with
        ' HasValue and sent as NULL.
        If accountheadid.HasValue Then
            database.AddParameter(command, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], accountheadid)
        Else
            database.AddParameter(command, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' As in the other transfer procedure, each date bound is optional and sent as NULL when it
        ' has no value.
        If fromdate.HasValue Then
            database.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], fromdate)
        Else
            database.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        If todate.HasValue Then
            database.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], todate)
        Else
            database.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        ' Same @error contract: InputOutput, capped at 4000 characters, and copied back only when
        ' it is not NULL.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.[Current], [error])
        command.Parameters("@error").Size = 4000

        ' An absent debug value becomes NULL rather than False.
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.[Current], DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultValue As DataSet
            If transaction Is Nothing Then
                ' No transaction means the Data block supplies the connection for this single
                ' call.
                resultValue = database.ExecuteDataSet(command)
            Else
                resultValue = database.ExecuteDataSet(command, transaction)
            End If

            ' A DBNull return value leaves return_value as the caller passed it.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' A DBNull @error leaves the caller's string as it was.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return resultValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block mirrors the other procedures: a caller-supplied transaction keeps
            ' its connection open, and otherwise any connection still open on the command is
            ' closed.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

End Class
