' Runs a group of reporting stored procedures and returns their result sets as a DataSet, passing
' the procedure's integer return code and an error message back through ByRef arguments. Each
' procedure has one full method that builds and runs the command; where shorter overloads exist,
' they fill in Nothing for the transaction and/or connection name and forward to it. The full
' method picks a database from the given connection name or the configured default, adds
' parameters with absent nullable values sent as DBNull, and runs the command inside or outside a
' caller's transaction. It then copies the return code and message back, reading outputs only
' after execution and closing the connection only when no transaction was supplied.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_balanceCertificate"


    ' balance certificate for opening a/c
    Public Shared Function pr_x_r_balanceCertificate(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_accountheadid As System.Nullable(Of Int32),
    p_accountid As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime),
    ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet

        ' The database object is resolved on each call, so separate calls can target different
        ' configured connections.
        Dim db As Database = Nothing

        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. For example,
        ' "" or Nothing uses the default entry, while a non-empty name selects that configured
        ' entry. Callers of this procedure must pass both the transaction and the name explicitly;
        ' Nothing is accepted for each.
        If String.IsNullOrEmpty(ConnectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If

        ' The command targets the procedure by name, so the parameter names added below must match
        ' the procedure's own parameter names, including the @ prefix.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_balanceCertificate")

        ' A ReturnValue parameter is not sent to the procedure, so the incoming return_value has
        ' no effect here. The slot is filled only after execution, with the procedure's RETURN
        ' code.
        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value is sent as DBNull, so the procedure receives SQL NULL. A
        ' parameter whose Value is Nothing would instead be treated by ADO.NET as not supplied at
        ' all.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(oCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(oCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The same NULL mapping applies to the account id. For example, p_accountid = Nothing
        ' sends NULL, while p_accountid = 42 sends 42.
        If p_accountid.HasValue = True Then
            db.AddParameter(oCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(oCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The date goes across as DbType.DateTime exactly as given; no time part is stripped or
        ' adjusted in this method.
        If p_asondate.HasValue = True Then
            db.AddParameter(oCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(oCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is two-way: whatever the caller holds in [error] is sent in, and the procedure
        ' may overwrite it. AnsiString maps it to a non-Unicode string type.
        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size, and 4000 caps how many
        ' characters of message can come back. The parameter is looked up by name, so this name
        ' must match the one just added.
        oCmd.Parameters("@error").Size = 4000
        ' debug follows the same rule: Nothing becomes SQL NULL, and the procedure decides what
        ' NULL means.
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager.CommandTimeOut. It is set before execution so
            ' it governs this run, including long report queries.
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, the database object supplies its own connection for this call.
            ' With a transaction, the command runs on that transaction's connection and sees the
            ' caller's uncommitted changes.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If

            ' Output and return values are read only after the DataSet is filled, because the
            ' server delivers them after the result sets. A DBNull leaves return_value as the
            ' caller passed it; otherwise the boxed Int32 is unboxed into the nullable. For
            ' example, RETURN 0 yields return_value = 0.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The same rule applies to the message: DBNull leaves [error] unchanged. A caller that
            ' wants to tell a new message from its own input needs to clear [error] before the
            ' call.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If

            ' The ByRef outputs are assigned only on this success path; if execution throws,
            ' return_value and [error] keep their incoming values.
            Return ds
        Catch generatedExceptionName As Exception
            ' Any failure is passed on to the caller, and the Finally block runs on the way out
            ' either way.
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' The connection is closed only when this method owned it. A caller's transaction
            ' needs its connection open for later commands and for its commit or rollback. The
            ' Connection check covers a command that never had a connection attached.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_balanceSheet"


    ' balance sheet
    Public Shared Function pr_x_r_balanceSheet(ByRef return_value As System.Nullable(Of Int32),
    p_asondate As System.Nullable(Of DateTime), p_orgelementid As System.Nullable(Of Int32),
    ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This is the simplest entry point: no transaction and Nothing as the name, so it uses the
        ' default configured connection outside any transaction.
        Return pr_x_r_balanceSheet(Nothing, return_value, p_asondate, p_orgelementid, [error], debug, Nothing)
    End Function


    ' balance sheet
    Public Shared Function pr_x_r_balanceSheet(ByRef return_value As System.Nullable(Of Int32),
    p_asondate As System.Nullable(Of DateTime), p_orgelementid As System.Nullable(Of Int32),
    ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        ' The caller chooses the connection by name, but the call still runs outside any
        ' transaction, so this method opens and closes the connection itself.
        Return pr_x_r_balanceSheet(Nothing, return_value, p_asondate, p_orgelementid, [error], debug, ConnectionStringName)
    End Function


    ' balance sheet
    Public Shared Function pr_x_r_balanceSheet(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime),
    p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload runs inside the caller's transaction. Nothing is passed for the name, so
        ' the database object comes from the default entry while the command executes on the
        ' transaction's connection.
        Return pr_x_r_balanceSheet(transaction, return_value, p_asondate, p_orgelementid, [error], debug, Nothing)
    End Function

    ' balance sheet
    Public Shared Function pr_x_r_balanceSheet(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime),
    p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean),
    ByVal ConnectionStringName As String) As System.Data.DataSet

        Dim db As Database = Nothing

        If String.IsNullOrEmpty(ConnectionStringName) Then
            ' For example, with ConnectionStringName = Nothing from the first overload, this
            ' branch is taken and the default entry is used.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If

        ' This procedure takes two filters, the as-on date and the org element id, plus the shared
        ' return, @error and @debug parameters.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_balanceSheet")

        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_asondate.HasValue = True Then
            db.AddParameter(oCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(oCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The org element id is optional. When it is Nothing, the procedure gets NULL and must
        ' decide on its own what an unfiltered run means.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(oCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(oCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without this size, the message coming back through @error would have no room; 4000 is
        ' the same cap every procedure here uses.
        oCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The choice between the two ExecuteDataSet calls is the only place the transaction
            ' affects execution; parameter building is identical either way.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If

            ' Reading after the fill matters: fetching @RETURN_VALUE before the results were
            ' consumed would not yet see the procedure's value.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If

            ' The DataSet holds one table per result set the procedure returns; nothing is
            ' reshaped here.
            Return ds
        Catch generatedExceptionName As Exception
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' The Finally block runs on both success and failure, so a connection this method
            ' opened is not left open after an exception.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_balanceVerification"

    ' balance vrification for parent level see which are unequal d/c
    Public Shared Function pr_x_r_balanceVerification(ByRef return_value As System.Nullable(Of Int32),
    p_accountheadid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload uses the default connection with no transaction, forwarding Nothing for
        ' both.
        Return pr_x_r_balanceVerification(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ' balance vrification for parent level see which are unequal d/c
    Public Shared Function pr_x_r_balanceVerification(ByRef return_value As System.Nullable(Of Int32),
    p_accountheadid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean),
    ByVal ConnectionStringName As String) As System.Data.DataSet
        ' This overload uses the named connection, no transaction.
        Return pr_x_r_balanceVerification(Nothing, return_value, p_accountheadid, [error], debug, ConnectionStringName)
    End Function

    ' balance vrification for parent level see which are unequal d/c
    Public Shared Function pr_x_r_balanceVerification(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_accountheadid As System.Nullable(Of Int32),
    ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload uses the caller's transaction and forwards Nothing as the name, so the
        ' default entry is used.
        Return pr_x_r_balanceVerification(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ' balance vrification for parent level see which are unequal d/c
    Public Shared Function pr_x_r_balanceVerification(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_accountheadid As System.Nullable(Of Int32),
    ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet

        Dim db As Database = Nothing

        ' The name rule is the same as above: only an empty or Nothing name uses the configured
        ' default.
        If String.IsNullOrEmpty(ConnectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If

        ' This procedure has a single filter, the account head id, besides the shared parameters.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_balanceVerification")

        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing for the account head id sends NULL rather than omitting the parameter, so the
        ' procedure always receives @p_accountHeadId.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(oCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(oCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The message size must be set before execution; changing it after the run would not
        ' affect what was returned.
        oCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' For example, a caller inside an open transaction passes it here, and the command
            ' joins that transaction instead of using a separate connection.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If

            ' return_value is overwritten only when the procedure produced a non-null code.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If

            Return ds
        Catch generatedExceptionName As Exception
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' The connection is left open when a transaction was supplied; closing or committing
            ' it stays the caller's job.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_batchTransaction"

    '  For passed and unpassed batch transaction 
    Public Shared Function pr_x_r_batchTransaction(ByRef return_value As System.Nullable(Of Int32), p_batchnumber As System.Nullable(Of Int32), p_trdate As System.Nullable(Of DateTime), p_passflag As System.Nullable(Of Boolean), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload forwards to the full version with no transaction and the default
        ' connection; argument order is kept unchanged.
        Return pr_x_r_batchTransaction(Nothing, return_value, p_batchnumber, p_trdate, p_passflag, [error], debug, Nothing)
    End Function

    '  For passed and unpassed batch transaction 
    Public Shared Function pr_x_r_batchTransaction(ByRef return_value As System.Nullable(Of Int32), p_batchnumber As System.Nullable(Of Int32), p_trdate As System.Nullable(Of DateTime), p_passflag As System.Nullable(Of Boolean), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        ' This overload forwards with the caller's connection name and no transaction.
        Return pr_x_r_batchTransaction(Nothing, return_value, p_batchnumber, p_trdate, p_passflag, [error], debug, ConnectionStringName)
    End Function

    '  For passed and unpassed batch transaction 
    Public Shared Function pr_x_r_batchTransaction(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_batchnumber As System.Nullable(Of Int32), p_trdate As System.Nullable(Of DateTime), p_passflag As System.Nullable(Of Boolean), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload forwards within the caller's transaction, using the default connection
        ' name.
        Return pr_x_r_batchTransaction(transaction, return_value, p_batchnumber, p_trdate, p_passflag, [error], debug, Nothing)
    End Function

    '  For passed and unpassed batch transaction 
    Public Shared Function pr_x_r_batchTransaction(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_batchnumber As System.Nullable(Of Int32), p_trdate As System.Nullable(Of DateTime), p_passflag As System.Nullable(Of Boolean), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        ' This method follows the same connection-name fallback as the other full methods: an
        ' empty or Nothing name uses ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(ConnectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If
        ' Three optional filters are sent here: batch number, transaction date and pass flag. Each
        ' one becomes NULL when the caller leaves it as Nothing.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_batchTransaction")
        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_batchnumber = 7 sends 7, while Nothing sends NULL, leaving any unfiltered
        ' behaviour to the procedure.
        If p_batchnumber.HasValue = True Then
            db.AddParameter(oCmd, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchnumber)
        Else
            db.AddParameter(oCmd, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The transaction date is sent as a DateTime value, or NULL when absent.
        If p_trdate.HasValue = True Then
            db.AddParameter(oCmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
        Else
            db.AddParameter(oCmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_passflag.HasValue = True Then
            db.AddParameter(oCmd, "@p_passFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passflag)
        Else
            db.AddParameter(oCmd, "@p_passFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This is the 4000-character cap on the returned message, as in the other procedures.
        oCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is applied inside the Try, so a bad configured value fails through the
            ' same exception path and still reaches the Finally block.
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' No transaction means a standalone run on a connection obtained by the database
            ' object.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If
            ' The return code is copied back only after the full fill.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' [error] is replaced only when @error came back non-null.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If
            ' The DataSet is returned only after both outputs have been copied, so the caller sees
            ' all three together.
            Return ds
        Catch generatedExceptionName As Exception
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' The close is skipped under a transaction, so the caller's connection and transaction
            ' remain usable.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_bookBalanceCertificate"

    ' Balance Certificate for both gl and non-gl a/c
    Public Shared Function pr_x_r_bookBalanceCertificate(ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload uses the default connection and no transaction.
        Return pr_x_r_bookBalanceCertificate(Nothing, return_value, p_date, [error], debug, Nothing)
    End Function

    ' Balance Certificate for both gl and non-gl a/c
    Public Shared Function pr_x_r_bookBalanceCertificate(ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        ' This overload uses the named connection and no transaction.
        Return pr_x_r_bookBalanceCertificate(Nothing, return_value, p_date, [error], debug, ConnectionStringName)
    End Function

    ' Balance Certificate for both gl and non-gl a/c
    Public Shared Function pr_x_r_bookBalanceCertificate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload uses the caller's transaction and the default connection name.
        Return pr_x_r_bookBalanceCertificate(transaction, return_value, p_date, [error], debug, Nothing)
    End Function

    ' Balance Certificate for both gl and non-gl a/c
    Public Shared Function pr_x_r_bookBalanceCertificate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        ' For example, a caller passing "Reports" gets that configured entry, while "" gets the
        ' default.
        If String.IsNullOrEmpty(ConnectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If
        ' The only filter for this procedure is a single date; the others are the shared outputs
        ' and debug flag.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_bookBalanceCertificate")
        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing date is sent as NULL rather than a default date, so any fallback is decided by
        ' the procedure.
        If p_date.HasValue = True Then
            db.AddParameter(oCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(oCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set on the parameter collection entry just created, so it applies to @error
        ' both ways.
        oCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction branch decides whose connection runs the command.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If
            ' Values are read back only after execution; a DBNull leaves the caller's values
            ' untouched.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If
            ' This point is reached only if ExecuteDataSet and both reads succeeded.
            Return ds
        Catch generatedExceptionName As Exception
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' The connection is closed only for calls this method ran on its own.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_branchListZoneWise"

    '  assuming to ho list zone wise
    Public Shared Function pr_x_r_branchListZoneWise(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload takes no filter inputs; it forwards with no transaction and the default
        ' connection.
        Return pr_x_r_branchListZoneWise(Nothing, return_value, [error], debug, Nothing)
    End Function

    '  assuming to ho list zone wise
    Public Shared Function pr_x_r_branchListZoneWise(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        ' This overload forwards with the named connection and no transaction.
        Return pr_x_r_branchListZoneWise(Nothing, return_value, [error], debug, ConnectionStringName)
    End Function

    '  assuming to ho list zone wise
    Public Shared Function pr_x_r_branchListZoneWise(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload forwards within the caller's transaction.
        Return pr_x_r_branchListZoneWise(transaction, return_value, [error], debug, Nothing)
    End Function

    '  assuming to ho list zone wise
    Public Shared Function pr_x_r_branchListZoneWise(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), ByVal ConnectionStringName As String) As System.Data.DataSet
        Dim db As Database = Nothing
        ' For example, an empty name uses the default configured connection, and a non-empty name
        ' selects that entry.
        If String.IsNullOrEmpty(ConnectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If
        ' This procedure takes no filters, so only the return code, @error and @debug are added.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_branchListZoneWise")
        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Even with no inputs, @error still carries the caller's current message in and may carry
        ' a new one out.
        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        oCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The shared execution path follows: set the timeout, run inside or outside the
        ' transaction, then read the outputs.
        Try
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If
            ' The return code is copied back when non-null.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If
            ' The result sets come back unchanged as the DataSet.
            Return ds
        Catch generatedExceptionName As Exception
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_r_callDepositAccounts"

    '  Call Deposit Ladger
    Public Shared Function pr_x_r_callDepositAccounts(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_trdate As System.Nullable(Of DateTime),
    ByRef [error] As String, debug As System.Nullable(Of Boolean),
    ByVal ConnectionStringName As String) As System.Data.DataSet
        ' The full method comes first here, but overload order has no effect in VB; the shorter
        ' overloads below forward to it.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(ConnectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(ConnectionStringName)
        End If
        ' This procedure filters by a single transaction date.
        Dim oCmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_callDepositAccounts")
        db.AddParameter(oCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing for p_trdate is sent as NULL rather than leaving the parameter out.
        If p_trdate.HasValue = True Then
            db.AddParameter(oCmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
        Else
            db.AddParameter(oCmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(oCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        oCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(oCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Execution follows the same path as the other procedures: timeout, transactional or
        ' standalone run, then output reads.
        Try
            oCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(oCmd)
            Else
                ds = db.ExecuteDataSet(oCmd, transaction)
            End If
            ' The return value is read after the DataSet is filled; a DBNull keeps the incoming
            ' return_value.
            If Not IsDBNull(db.GetParameterValue(oCmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(oCmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(oCmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(oCmd, "@error"))
            End If
            ' The DataSet is returned only after the outputs have been copied back.
            Return ds
        Catch generatedExceptionName As Exception
            Dim ex As Exception = generatedExceptionName
            Throw ex
        Finally
            ' Under a caller's transaction the connection stays open, so the caller can still
            ' commit or roll back.
            If transaction Is Nothing AndAlso oCmd.Connection IsNot Nothing AndAlso oCmd.Connection.State = ConnectionState.Open Then
                oCmd.Connection.Close()
            End If
        End Try
    End Function

    '  Call Deposit Ladger
    Public Shared Function pr_x_r_callDepositAccounts(ByRef return_value As System.Nullable(Of Int32),
    p_trdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload forwards with no transaction and the default connection.
        Return pr_x_r_callDepositAccounts(Nothing, return_value, p_trdate, [error], debug, Nothing)
    End Function

    '  Call Deposit Ladger
    Public Shared Function pr_x_r_callDepositAccounts(ByRef return_value As System.Nullable(Of Int32),
    p_trdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean),
    ByVal ConnectionStringName As String) As System.Data.DataSet
        ' This overload forwards with the named connection and no transaction.
        Return pr_x_r_callDepositAccounts(Nothing, return_value, p_trdate, [error], debug, ConnectionStringName)
    End Function

    '  Call Deposit Ladger
    Public Shared Function pr_x_r_callDepositAccounts(transaction As System.Data.Common.DbTransaction,
    ByRef return_value As System.Nullable(Of Int32), p_trdate As System.Nullable(Of DateTime),
    ByRef [error] As String, debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' This overload forwards within the caller's transaction, using the default connection
        ' name.
        Return pr_x_r_callDepositAccounts(transaction, return_value, p_trdate, [error], debug, Nothing)
    End Function

#End Region

End Class
