' Wraps several stored procedures as shared functions. Each one builds a command through the
' Enterprise Library Data Access block, binds its parameters, executes it into a DataSet and
' copies output values back through ByRef arguments. The full overload of each procedure picks a
' database from a named connection string or the configured default, sends absent nullable inputs
' as SQL NULL and applies the configured command timeout. It then runs either on its own
' connection or inside a caller's transaction. Shorter overloads forward to it with Nothing for
' the transaction, the connection string name, or both.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_x_r_treasuryExternal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and "" both fall back to the default name held by the configuration class, so
        ' only a non-empty name overrides it.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are bound by name, so every name added below must match a parameter the
        ' procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_treasuryExternal")
        ' With the ReturnValue direction the server fills this parameter with the procedure's
        ' RETURN code after execution. The return_value passed in only seeds the parameter and is
        ' not an input the procedure reads.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is swapped for DBNull.Value, so the procedure receives SQL
        ' NULL. With a value, the boxed Nullable carries the underlying Int32, e.g. 3 is sent as
        ' 3.
        If p_transactiontype.HasValue = True Then
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Because @error is InputOutput, the caller's current text is sent in and the procedure
        ' may overwrite it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The AddParameter overload used takes no size, so it is set here by name, which requires
        ' the parameter to have been added first. A string coming back out needs room reserved,
        ' and text longer than 4000 characters returns cut to that length.
        dbCommand.Parameters.Item("@error").Size = 4000
        ' A missing debug flag is sent as NULL, not False, so the procedure's own NULL handling
        ' decides what happens.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Because this is inside the Try, a failure while reading the configured timeout still
            ' reaches the connection cleanup in Finally.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the library opens a connection just for this call. With one,
            ' the command runs on the transaction's connection and its work commits or rolls back
            ' together with the caller's other commands.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return parameters are read only after ExecuteDataSet has consumed every
            ' result set, which is when their values become available. A DBNull return code leaves
            ' the caller's return_value as it was, so a variable reused across calls can keep an
            ' earlier value.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                ' GetParameterValue returns Object, and the assignment converts it implicitly to
                ' Nullable(Of Int32). For example, a procedure ending in RETURN 0 leaves
                ' return_value holding 0.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' The same rule applies to the message: when the procedure leaves @error NULL, [error]
            ' keeps the text the caller passed in.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owned it. With a caller's transaction,
            ' the connection belongs to that transaction and must stay open for later commands and
            ' for the commit or rollback.
            If transaction Is Nothing Then
                ' Checking both conditions keeps the close from acting on a command that never
                ' received a connection or whose connection is already closed.
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_treasuryInternal. It uses the same parameter names, NULL mapping,
    ''' timeout and connection ownership as the external treasury call and differs only in the
    ''' procedure name it executes.
    ''' </summary>
    Public Shared Function pr_x_r_treasuryInternal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only this name separates the command from the external treasury variant, so the two
        ' procedures must accept identical parameter lists.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_treasuryInternal")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_transactiontype.HasValue = True Then
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters.Item("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' As before, only non-NULL outputs overwrite the ByRef arguments, and both are read
            ' after the DataSet has been filled.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open here, so committing or rolling back
            ' remains the caller's responsibility.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the default connection string and no transaction. Because return_value and [error] are
    ''' forwarded ByRef, the values set by the full overload reach this method's caller.
    ''' </summary>
    Public Shared Function pr_x_r_treasuryInternal(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_treasuryInternal(Nothing, return_value, p_transactiontype, p_transactiondate, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' No transaction, with a caller-chosen connection string name that still falls back to the
    ''' default when Nothing or "".
    ''' </summary>
    Public Shared Function pr_x_r_treasuryInternal(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_r_treasuryInternal(Nothing, return_value, p_transactiontype, p_transactiondate, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with Nothing for the name. The command still executes
    ''' on the transaction's own connection, whichever database the default name resolves to.
    ''' </summary>
    Public Shared Function pr_x_r_treasuryInternal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_treasuryInternal(transaction, return_value, p_transactiontype, p_transactiondate, [error], debug, Nothing)
        Return dataSet
    End Function

    Public Shared Function pr_x_r_trialBalance(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_currentdate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_trialBalance")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A date with a value is bound as DbType.DateTime. An empty one becomes NULL, leaving the
        ' procedure to choose its own date.
        If p_currentdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_currentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_currentdate)
        Else
            db.AddParameter(dbCommand, "@p_currentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The message parameter follows the same InputOutput pattern with a 4000-character buffer
        ' as in the treasury calls.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters.Item("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The transaction decides both which connection runs the command and whether the
            ' Finally block below closes it.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A DataSet is returned even when the procedure reports a failure only through its
            ' return code or @error, so callers must inspect both ByRef values and not just the
            ' tables.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing here applies only to a connection this call opened; a transaction's
            ' connection is left untouched.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default connection string and no transaction; both outputs flow back through the forwarded
    ''' ByRef arguments.
    ''' </summary>
    Public Shared Function pr_x_r_trialBalance(ByRef return_value As System.Nullable(Of Int32), ByVal p_currentdate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_trialBalance(Nothing, return_value, p_currentdate, p_orgelementid, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Caller-supplied connection string name without a transaction.
    ''' </summary>
    Public Shared Function pr_x_r_trialBalance(ByRef return_value As System.Nullable(Of Int32), ByVal p_currentdate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_r_trialBalance(Nothing, return_value, p_currentdate, p_orgelementid, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Enlists in the caller's transaction and leaves the connection string name to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_r_trialBalance(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_currentdate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_trialBalance(transaction, return_value, p_currentdate, p_orgelementid, [error], debug, Nothing)
        Return dataSet
    End Function

    Public Shared Function pr_x_r_unPassAccount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_unPassAccount")
        ' The return code is bound first, as in every other full overload here. By-name lookups
        ' below do not depend on this order.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters.Item("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration, so every procedure in this class shares one
            ' limit rather than a per-procedure value.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return code keeps the caller's value, so a return_value passed in as Nothing
            ' stays Nothing.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection cleanup follows the same ownership rule as the other full overloads: only
            ' a connection this call opened is closed.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards with Nothing for both the transaction and the connection string name, so it runs on
    ''' its own connection against the default database.
    ''' </summary>
    Public Shared Function pr_x_r_unPassAccount(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassAccount(Nothing, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Forwards the given connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_unPassAccount(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassAccount(Nothing, return_value, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_unPassAccount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassAccount(transaction, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    Public Shared Function pr_x_r_unPassAgClnAccCls(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_unPassAgClnAccCls")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An org element id without a value is sent as NULL rather than being omitted, so the
        ' procedure always receives the parameter.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters.Item("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction, the rows read here reflect that transaction's uncommitted
                ' changes on its connection.
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                ' CType of a non-DBNull value turns the returned @error text into the ByRef string
                ' seen by the caller.
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction and the default connection string; outputs return through the ByRef
    ''' arguments.
    ''' </summary>
    Public Shared Function pr_x_r_unPassAgClnAccCls(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassAgClnAccCls(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' No transaction, with the caller's connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_unPassAgClnAccCls(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassAgClnAccCls(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Caller's transaction, with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_unPassAgClnAccCls(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassAgClnAccCls(transaction, return_value, p_orgelementid, [error], debug, Nothing)
        Return dataSet
    End Function

    Public Shared Function pr_x_r_unPassBatch(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_unPassBatch")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters.Item("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' As in the other calls, the ByRef values change only after successful execution and
            ' only for non-NULL outputs.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only without a caller transaction; otherwise the
            ' transaction still owns it.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_unPassBatch(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassBatch(Nothing, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Caller's connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_unPassBatch(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassBatch(Nothing, return_value, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_unPassBatch(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassBatch(transaction, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Forwards to the six-argument overload of pr_x_r_unPassCashierTransaction, passing Nothing
    ''' for both the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_unPassCashierTransaction(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassCashierTransaction(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
        Return dataSet
    End Function

    ''' <summary>
    ''' Passes the caller's connection string name through with Nothing for the transaction, so the
    ''' called overload runs on its own connection.
    ''' </summary>
    Public Shared Function pr_x_r_unPassCashierTransaction(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassCashierTransaction(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
        Return dataSet
    End Function

    ''' <summary>
    ''' Passes the caller's transaction through with Nothing for the connection string name; the
    ''' ByRef return code and message come back from the called overload.
    ''' </summary>
    Public Shared Function pr_x_r_unPassCashierTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet = pr_x_r_unPassCashierTransaction(transaction, return_value, p_orgelementid, [error], debug, Nothing)
        Return dataSet
    End Function

End Class
