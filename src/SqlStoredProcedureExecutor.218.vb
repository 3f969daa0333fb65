' Calls a set of SQL Server stored procedures through the Enterprise Library data block and
' returns each procedure's result sets as a DataSet. Most procedures have several overloads that
' only fill in defaults and forward to the overload that takes both a DbTransaction and a
' connection string name. That overload picks a Database (the configured default when no name is
' given) and builds the command. It maps Nullable arguments to DBNull, runs the procedure with the
' configured timeout and copies the return value and error text back into the caller's ByRef
' variables. It closes the connection itself only when no transaction was supplied.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region " Generated Methods "

    ''' <summary>
    ''' Full overload for the ledger deposit lookup. It takes an optional caller transaction and an
    ''' optional connection string name. The three filter arguments are sent as SQL NULL when they
    ''' have no value. The procedure's return code and error text are written back to return_value
    ''' and [error] after the call, and the rows come back as the DataSet.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetAgentDepositTranFromLedgerByDate(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal accountid As System.Nullable(Of System.Int32),
              ByVal transactiontype As System.Nullable(Of System.Int32), ByVal transactiondate As System.Nullable(Of System.DateTime), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        ' The Database is resolved on each call rather than stored, so every call can target a
        ' different connection string.
        Dim db As Database
        ' Nothing and an empty string are treated alike, so both fall back to
        ' ConfigManager.ConnectionStringName. Only a non-empty name selects a different entry.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command type is stored procedure, so the name must match the procedure in the
        ' database exactly; the parameters below are bound by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAgentDepositTranFromLedgerByDate")

        ' With ReturnValue direction the server fills this parameter, so whatever return_value
        ' holds on entry is not passed to the procedure.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value becomes DBNull.Value so the procedure receives SQL NULL for
        ' that filter instead of a default number.
        If accountid.HasValue Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype)
        Else
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same null mapping for the date filter. A caller who passes Nothing here gets NULL in
        ' @transactionDate, not DateTime.MinValue.
        If transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, transactiondate)
        Else
            db.AddParameter(dbCommand, "@transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput means the caller's current [error] text is sent in and the procedure may
        ' overwrite it. The new value is read back only after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output string parameters need an explicit size for the returned text to fit; 4000
        ' characters is the most this method can hand back in [error]. The lookup by name only
        ' works because the parameter was added on the line before.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration, so it applies the same way whether or not a
            ' transaction is used.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction the data block opens and manages its own connection. With one,
            ' the command joins the caller's connection and transaction, so the caller decides
            ' when it commits.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values exist only after execution. The DBNull check leaves the caller's
            ' variable as it was when the procedure produced no value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 is converted to Nullable(Of Int32). For example, a procedure
                ' that ends with RETURN 0 sets return_value to 0.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' If @error comes back as DBNull, [error] keeps the text the caller passed in.
            ' Otherwise it is replaced with the procedure's message.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction needs
            ' its connection open until the caller commits or rolls back.
            If transaction Is Nothing Then
                ' Guards against a command that never had a connection assigned, for example when
                ' execution failed before one was attached.
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Simplest overload: no transaction and the default connection string. The method opens and
    ''' closes its own connection.
    ''' </summary>
    Public Shared Function pr_x_GetAssetCategory(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetAssetCategory(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Uses a named connection string but no transaction. Passing Nothing or an empty name behaves
    ''' like the overload above.
    ''' </summary>
    Public Shared Function pr_x_GetAssetCategory(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetAssetCategory(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. The caller must keep
    ''' the transaction's connection open and commit or roll back afterwards.
    ''' </summary>
    Public Shared Function pr_x_GetAssetCategory(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetAssetCategory(transaction, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full overload for the asset category procedure. It has no filter arguments, only the return
    ''' code, the error text and the debug flag.
    ''' </summary>
    Public Shared Function pr_x_GetAssetCategory(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAssetCategory")

        ' The server sets this return-value parameter; the incoming return_value is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' This procedure spells its parameters @Error and @Debug with capitals. The Size
        ' assignment and the output read below use the same spelling, so all three must change
        ' together.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The Size can only be set after the parameter exists, and it caps the returned error text
        ' at 4000 characters.
        dbCommand.Parameters("@Error").Size = 4000
        ' With no value, @Debug is sent as SQL NULL rather than False, so the procedure's own
        ' handling of NULL applies.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' A Nothing transaction makes the data block manage the connection. Otherwise the
            ' command runs on the transaction's connection.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code and error text are copied back only when the procedure produced
            ' non-NULL values.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@Error"), System.String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no caller transaction was involved. A
            ' transactional caller's connection stays open.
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
    ''' Default-connection, no-transaction overload for the cheque-usage check. Each of the four
    ''' filters may be Nothing, which becomes SQL NULL.
    ''' </summary>
    Public Shared Function pr_x_GetBatchChequeUsed(ByRef return_value As System.Nullable(Of System.Int32), ByVal chequenumber As System.Nullable(Of System.Int32), ByVal accountheadid As System.Nullable(Of System.Int32),
              ByVal accountid As System.Nullable(Of System.Int32), ByVal transactionid As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchChequeUsed(Nothing, return_value, chequenumber, accountheadid, accountid, transactionid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Adds a connection string name. Nothing or empty still means the configured default.
    ''' </summary>
    Public Shared Function pr_x_GetBatchChequeUsed(ByRef return_value As System.Nullable(Of System.Int32), ByVal chequenumber As System.Nullable(Of System.Int32), ByVal accountheadid As System.Nullable(Of System.Int32),
              ByVal accountid As System.Nullable(Of System.Int32), ByVal transactionid As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetBatchChequeUsed(Nothing, return_value, chequenumber, accountheadid, accountid, transactionid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs within the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetBatchChequeUsed(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal chequenumber As System.Nullable(Of System.Int32), ByVal accountheadid As System.Nullable(Of System.Int32),
              ByVal accountid As System.Nullable(Of System.Int32), ByVal transactionid As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchChequeUsed(transaction, return_value, chequenumber, accountheadid, accountid, transactionid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full overload for the cheque-usage check. It binds four optional Int32 filters plus the
    ''' return code, the error text and the debug flag, then returns the procedure's rows.
    ''' </summary>
    Public Shared Function pr_x_GetBatchChequeUsed(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal chequenumber As System.Nullable(Of System.Int32), ByVal accountheadid As System.Nullable(Of System.Int32),
              ByVal accountid As System.Nullable(Of System.Int32), ByVal transactionid As System.Nullable(Of System.Int32), ByRef [error] As System.String,
              ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        ' Falls back to ConfigManager.ConnectionStringName when no name, or an empty one, is
        ' given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBatchChequeUsed")

        ' The server sets this return-value parameter; the incoming return_value is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each filter is checked separately. A call with only chequenumber set sends that number
        ' plus three NULLs for account head, account and transaction.
        If chequenumber.HasValue Then
            db.AddParameter(dbCommand, "@chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, chequenumber)
        Else
            db.AddParameter(dbCommand, "@chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(dbCommand, "@accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If accountid.HasValue Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If transactionid.HasValue Then
            db.AddParameter(dbCommand, "@transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactionid)
        Else
            db.AddParameter(dbCommand, "@transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's [error] text is sent in and may be replaced by the procedure. The
        ' 4000-character size set next bounds what comes back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Execution path depends on ownership: a new connection without a transaction, the
            ' transaction's connection with one.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output parameters are read only after the result sets are filled. DBNull leaves the
            ' caller's variables untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when this call opened it, never one belonging to a
            ' caller's transaction.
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
    ''' Default-connection, no-transaction overload for the batch amount lookup. A missing
    ''' batchnumber or transactiontype is sent as SQL NULL.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionAmount(ByRef return_value As System.Nullable(Of System.Int32), ByVal batchnumber As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchTransactionAmount(Nothing, return_value, batchnumber, transactiontype, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Adds a connection string name. Nothing or empty falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionAmount(ByRef return_value As System.Nullable(Of System.Int32), ByVal batchnumber As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetBatchTransactionAmount(Nothing, return_value, batchnumber, transactiontype, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs on the caller's transaction with the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal batchnumber As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchTransactionAmount(transaction, return_value, batchnumber, transactiontype, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full overload for the batch amount lookup. It follows the same build, execute, read-back and
    ''' close sequence, with two optional Int32 filters.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionAmount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal batchnumber As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBatchTransactionAmount")

        ' The server sets this return-value parameter; the incoming return_value is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing batch number becomes SQL NULL, not zero, so the procedure can tell "no batch"
        ' apart from batch 0.
        If batchnumber.HasValue Then
            db.AddParameter(dbCommand, "@batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, batchnumber)
        Else
            db.AddParameter(dbCommand, "@batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype)
        Else
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The error text goes in and comes back, up to the 4000 characters set next.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction the data block opens and releases the connection. With one,
            ' the caller's connection is used.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code and error text are copied back only when they are not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open whenever a caller transaction was passed.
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
    ''' Default-connection, no-transaction overload for batch transaction details. It filters by
    ''' batch id rather than batch number.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionDetails(ByRef return_value As System.Nullable(Of System.Int32), ByVal batchid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchTransactionDetails(Nothing, return_value, batchid, transactiontype, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Adds a connection string name. Nothing or empty falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionDetails(ByRef return_value As System.Nullable(Of System.Int32), ByVal batchid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetBatchTransactionDetails(Nothing, return_value, batchid, transactiontype, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs within the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetBatchTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal batchid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchTransactionDetails(transaction, return_value, batchid, transactiontype, [error], debug, Nothing)
    End Function


    Public Shared Function pr_x_GetBatchTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal batchid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetBatchTransactionDetails")

        ' The server sets this return-value parameter; the incoming return_value is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A batchid with no value is sent as SQL NULL.
        If batchid.HasValue Then
            db.AddParameter(dbCommand, "@batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, batchid)
        Else
            db.AddParameter(dbCommand, "@batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype)
        Else
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's error text is sent and possibly replaced. The size that follows caps the
        ' returned text at 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' The transaction decides which connection runs the command and who closes it.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read after execution. DBNull leaves the caller's variables as they
            ' were.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call opened is closed; a transaction's connection stays with
            ' its owner.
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
    ''' Overloads for the batch template details procedure. Each forwards to the overload taking a
    ''' transaction and a connection string name; passing Nothing for both means the default
    ''' connection and no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetBatchTransactionTemplateDetails(ByRef return_value As System.Nullable(Of System.Int32), ByVal batchtemplateid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchTransactionTemplateDetails(Nothing, return_value, batchtemplateid, transactiontype, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Passes the given connection string name on with no transaction. Nothing or empty still
    ''' selects the configured default.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetBatchTransactionTemplateDetails(ByRef return_value As System.Nullable(Of System.Int32), ByVal batchtemplateid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
        Return pr_x_GetBatchTransactionTemplateDetails(Nothing, return_value, batchtemplateid, transactiontype, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Passes the caller's transaction on with the default connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetBatchTransactionTemplateDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal batchtemplateid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Int32),
              ByRef [error] As System.String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
        Return pr_x_GetBatchTransactionTemplateDetails(transaction, return_value, batchtemplateid, transactiontype, [error], debug, Nothing)
    End Function

#End Region

End Class
