' Wraps several stored procedures as shared functions that each return the procedure's result sets
' as a DataSet. Each procedure has a family of overloads that differ only in whether a
' DbTransaction and a connection string name are given. The shorter ones fill the missing pieces
' with Nothing and forward to the fullest overload. That overload picks a Database from the
' Enterprise Library factory and builds a stored-procedure command with a return-value parameter,
' the procedure's inputs, an in-out error text and a debug flag. It runs the command and copies
' the return code and error text back through ByRef arguments. Connection lifetime depends on the
' transaction: without one, the method closes the connection it used, and with one, the connection
' stays with the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_unPassedBatch"

    ''' <summary>
    ''' Shortest form: runs outside any transaction against the default connection string, by
    ''' passing Nothing for both the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_unPassedBatch(ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_unPassedBatch(Nothing, return_value, p_transactiondate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs against a named connection string without a transaction; Nothing or an empty name still
    ''' falls back to the configured default inside the full overload.
    ''' </summary>
    Public Shared Function pr_x_r_unPassedBatch(ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_unPassedBatch(Nothing, return_value, p_transactiondate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Enlists the call in the caller's transaction while using the default connection string; the
    ''' caller keeps ownership of that transaction and its connection.
    ''' </summary>
    Public Shared Function pr_x_r_unPassedBatch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_unPassedBatch(transaction, return_value, p_transactiondate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Does the real work for this procedure. return_value and [error] are ByRef so that the
    ''' procedure's return code and error text reach the caller alongside the DataSet. Both are
    ''' written only after a successful run, and only when the database supplied a non-null value,
    ''' so otherwise they keep whatever the caller passed in.
    ''' </summary>
    Public Shared Function pr_x_r_unPassedBatch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and an empty name alike: either one selects
        ' ConfigManager.ConnectionStringName, so these two inputs behave exactly like the
        ' overloads that omit the name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure call, so the parameter names and types added below
        ' have to agree with the procedure's declared parameters, including the @ prefix.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_unPassedBatch")
        ' A ReturnValue-direction parameter ignores the value handed in here. It only receives the
        ' procedure's integer return code after execution, which is read back further down.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is not sent as is, so the Else branch passes DBNull.Value and
        ' the procedure sees SQL NULL. For example, p_transactiondate = Nothing sends NULL, and a
        ' date sends that date.
        If p_transactiondate.HasValue Then
            db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text travels both ways: the caller's current value is sent in, and the
        ' procedure's output value is copied back after execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set after the parameter exists because this AddParameter overload takes no size.
        ' For a variable-length output, the size bounds how much text can come back, here 4000
        ' characters.
        cmd.Parameters("@error").Size = 4000
        ' debug follows the same rule as the date: a Nullable with no value is sent as NULL.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSetReturnValue As DataSet
        Try
            ' The timeout is read from ConfigManager on every call, and each full overload shown
            ' here uses the same setting.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the Database object supplies and opens its own connection.
            ' With one, the command runs on the transaction's connection, so its work commits or
            ' rolls back with the caller's other statements.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(cmd)
            Else
                dataSetReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has finished reading the
            ' result sets, which is when they are populated. A DBNull return code leaves
            ' return_value untouched. Otherwise, a procedure returning 0 sets return_value to 0
            ' even if the caller passed 5.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' A NULL error output likewise leaves the caller's [error] as it was, rather than
            ' setting it to Nothing.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally

            ' Only a connection this method obtained for itself is closed. A connection belonging
            ' to the caller's transaction is left open, because closing it would cut the
            ' transaction off from the caller's later commands and its commit or rollback.
            If transaction Is Nothing Then
                ' These checks keep the Finally block from throwing when no connection is attached
                ' to the command or when it is already closed.
                If (cmd.Connection IsNot Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region "pr_x_r_unRealisedIBCOBC"

    ''' <summary>
    ''' Default connection, no transaction: forwards with Nothing in both the transaction and the
    ''' connection-name positions.
    ''' </summary>
    Public Shared Function pr_x_r_unRealisedIBCOBC(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_ibcobcflag As Nullable(Of Boolean), ByVal p_drawnbank As String, ByVal p_place As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_unRealisedIBCOBC(Nothing, return_value, p_asondate, p_ibcobcflag, p_drawnbank, p_place, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction; an empty or Nothing name still ends at the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_r_unRealisedIBCOBC(ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_ibcobcflag As Nullable(Of Boolean), ByVal p_drawnbank As String, ByVal p_place As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_unRealisedIBCOBC(Nothing, return_value, p_asondate, p_ibcobcflag, p_drawnbank, p_place, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection string; the caller remains responsible for
    ''' committing or rolling back.
    ''' </summary>
    Public Shared Function pr_x_r_unRealisedIBCOBC(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_ibcobcflag As Nullable(Of Boolean), ByVal p_drawnbank As String, ByVal p_place As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_unRealisedIBCOBC(transaction, return_value, p_asondate, p_ibcobcflag, p_drawnbank, p_place, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload. It follows the same build, execute, read-back and close sequence as
    ''' pr_x_r_unPassedBatch, but with four report inputs instead of one.
    ''' </summary>
    Public Shared Function pr_x_r_unRealisedIBCOBC(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByVal p_ibcobcflag As Nullable(Of Boolean), ByVal p_drawnbank As String, ByVal p_place As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Nothing and an empty name both fall back to ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_unRealisedIBCOBC")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input maps a missing value to DBNull.Value on its own, so any combination
        ' of as-on date and flag can be left as NULL.
        If p_asondate.HasValue Then
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_ibcobcflag.HasValue Then
            db.AddParameter(cmd, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ibcobcflag)
        Else
            db.AddParameter(cmd, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Strings are reference types, so they are tested with Is Nothing rather than HasValue. An
        ' empty string is not Nothing and is therefore sent as an empty string, not as NULL.
        If Not p_drawnbank Is Nothing Then
            db.AddParameter(cmd, "@p_drawnBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_drawnbank)
        Else
            db.AddParameter(cmd, "@p_drawnBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The declared size is applied after both branches, so the 100-character width covers the
        ' supplied value and the NULL case alike.
        cmd.Parameters("@p_drawnBank").Size = 100
        If Not p_place Is Nothing Then
            db.AddParameter(cmd, "@p_place", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_place)
        Else
            db.AddParameter(cmd, "@p_place", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_place gets the same 100-character declared width as the bank name, set after both
        ' branches for the same reason.
        cmd.Parameters("@p_place").Size = 100
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As in the other wrappers, the 4000-character size bounds the error text returned from
        ' the procedure.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSetReturnValue As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' Transaction handling matches the other wrappers: only the path without a transaction
            ' lets the Database manage the connection.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(cmd)
            Else
                dataSetReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code and error text are copied out only when non-null and only after the
            ' DataSet has been filled.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally

            ' The caller's transaction connection is never closed here; only a connection the
            ' method opened for itself is.
            If transaction Is Nothing Then
                If (cmd.Connection IsNot Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region "pr_x_r_userwiseHeadwiseJournal"

    ''' <summary>
    ''' The parameters run in this order: account head, date range, then user. The shorter overloads
    ''' pass them through unchanged in that order.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseHeadwiseJournal(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_userwiseHeadwiseJournal(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_userid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseHeadwiseJournal(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_userwiseHeadwiseJournal(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_userid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseHeadwiseJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_userwiseHeadwiseJournal(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_userid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload: builds four optional filters plus the shared return, error and debug
    ''' parameters, then runs and reads back as the other wrappers do.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseHeadwiseJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_userwiseHeadwiseJournal")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Any of the four filters can be left without a value and is then sent as NULL. For
        ' example, giving only p_fromdate and p_todate sends NULL for both the account head and
        ' the user.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The two dates are passed on exactly as given; nothing here checks that p_fromdate
        ' precedes p_todate.
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error parameter is in-out with a 4000-character size, like in every wrapper in this
        ' class.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSetReturnValue As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' With a transaction, the command runs on the caller's connection; without one, the
            ' Database opens its own.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(cmd)
            Else
                dataSetReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Outputs are copied back only when the database returned non-null values, so a NULL
            ' leaves the caller's argument unchanged.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally

            ' Closing is skipped whenever a transaction was supplied, because its connection
            ' belongs to the caller.
            If transaction Is Nothing Then
                If (cmd.Connection IsNot Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region "pr_x_r_userwiseTransactionJournal"

    ''' <summary>
    ''' This has exactly the same parameter list as pr_x_r_userwiseHeadwiseJournal but calls a
    ''' different stored procedure. A call to the wrong one therefore compiles and returns the other
    ''' procedure's results.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseTransactionJournal(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_userwiseTransactionJournal(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_userid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseTransactionJournal(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_userwiseTransactionJournal(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_userid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseTransactionJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_r_userwiseTransactionJournal(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_userid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload: identical in structure to the headwise journal wrapper, differing only in the
    ''' procedure name passed to GetStoredProcCommand.
    ''' </summary>
    Public Shared Function pr_x_r_userwiseTransactionJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Only this procedure name separates the command from the headwise journal's; the
        ' parameter set built below is the same.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_userwiseTransactionJournal")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing account head, date or user is sent as DBNull.Value, so the procedure receives
        ' NULL for that filter.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] value is sent in and may be replaced by the procedure's output, up
        ' to 4000 characters.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSetReturnValue As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' The transaction decides whose connection runs the command and, in turn, whether the
            ' Finally block closes it.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(cmd)
            Else
                dataSetReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is read after the DataSet is filled; a DBNull result leaves
            ' return_value as the caller passed it.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally

            ' Only the connection the method opened itself is closed; a transaction's connection
            ' stays open for the caller.
            If transaction Is Nothing Then
                If (cmd.Connection IsNot Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region "pr_x_reconciliationTransactionEntry"

    ''' <summary>
    ''' Takes an XML payload as a string plus account head, account and entering-user identifiers.
    ''' This overload runs without a transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_reconciliationTransactionEntry(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_reconciliationTransactionEntry(Nothing, return_value, p_accountheadid, p_accountid, p_enteredby, p_xml, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same inputs against a named connection string and without a transaction; an empty name
    ''' resolves to the configured default.
    ''' </summary>
    Public Shared Function pr_x_reconciliationTransactionEntry(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_reconciliationTransactionEntry(Nothing, return_value, p_accountheadid, p_accountid, p_enteredby, p_xml, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and passes Nothing as the connection string name, so
    ''' the default connection string is used.
    ''' </summary>
    Public Shared Function pr_x_reconciliationTransactionEntry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_reconciliationTransactionEntry(transaction, return_value, p_accountheadid, p_accountid, p_enteredby, p_xml, [error], debug, Nothing)

    End Function

#End Region

End Class
