' Runs a set of stored procedures and returns each one's result sets as a DataSet. Every procedure
' takes a debug flag and an in/out @error text, and pr_s_getBankSummary also takes a salary date.
' The shorter overloads pass Nothing for the transaction or connection name and delegate to the
' longest overload. That overload builds the command, executes it and copies the return status and
' @error back into the caller's ByRef arguments. ConfigManager is the only shared state, supplying
' the default connection string name and the command timeout. With a transaction the caller keeps
' its connection open; without one the method closes the connection it used.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region " pr_s_getAllowances "

    ''' <summary>
    ''' Runs pr_s_getAllowances on the default configured database, outside any transaction, by
    ''' handing Nothing for both the transaction and the connection name to the full overload.
    ''' </summary>
    Public Shared Function pr_s_getAllowances(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getAllowances(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' A non-empty connectionStringName selects that configured database. Nothing or an empty name
    ''' falls back to ConfigManager.ConnectionStringName in the full overload.
    ''' </summary>
    Public Shared Function pr_s_getAllowances(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getAllowances(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database. The transaction's connection
    ''' is not closed here, so the caller can still commit or roll back afterwards.
    ''' </summary>
    Public Shared Function pr_s_getAllowances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getAllowances(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getAllowances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and an empty string alike, so only a name with
        ' characters overrides the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand makes a command of type StoredProcedure, so the parameters below
        ' are matched by name to the procedure's declared parameters.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowances")
        ' With ReturnValue direction this slot receives the procedure's RETURN status after
        ' execution. The incoming return_value is only its starting value and is not sent as
        ' input.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error is InputOutput: the caller's current text goes in, and the procedure can
        ' overwrite it. AnsiString binds it as a non-Unicode string.
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without an explicit size, the output buffer could be sized from the incoming text, so a
        ' longer message from the procedure would be cut short. 4000 lets up to 4000 characters
        ' come back.
        dbCommand.Parameters("@error").Size = 4000
        ' @Debug is always sent. When debug has no value it goes as DBNull, so the procedure sees
        ' NULL rather than a missing parameter.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execution and the reading of output values sit inside Try, so the Finally block runs on
        ' both success and failure.
        Try
            ' CommandTimeout is in seconds, is read from configuration on every call, and applies
            ' only to this command.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the Database object supplies the connection. With one, the
            ' command runs on the transaction's connection, which must belong to the same database
            ' as the one created above.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values exist only after ExecuteDataSet has returned. If @RETURN_VALUE comes
            ' back as DBNull, the caller keeps its original value: a caller passing 7 still sees
            ' 7.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' CType unboxes the returned integer into a Nullable(Of Int32) whose HasValue is
                ' True.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' A NULL @error leaves the caller's string as it was. Otherwise CStr replaces it with
            ' the procedure's text, up to the 4000-character size set above.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            ' The DataSet contains one DataTable for each result set the procedure produced, in
            ' the order the server returned them.
            Return dataSet

        Catch e As System.Exception
            ' Any failure, such as a server error, a timeout or a bad connection, reaches the
            ' caller after Finally runs. If execution itself failed, return_value and error still
            ' hold their values from entry.
            Throw e
        Finally
            ' Without a caller's transaction, any still-open connection on the command is closed
            ' here so none is held after return. With a transaction the connection is left open,
            ' because the caller still needs it to commit or roll back.
            If transaction Is Nothing Then
                ' Checking for Nothing before reading State keeps this block from throwing a
                ' second exception when no connection was attached to the command.
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getBankList "

    ''' <summary>
    ''' Runs pr_s_getBankList on the default database with no transaction, the same as calling the
    ''' full overload with Nothing twice.
    ''' </summary>
    Public Shared Function pr_s_getBankList(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBankList(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The named connection string is used only when it is non-empty; otherwise the configured
    ''' default applies.
    ''' </summary>
    Public Shared Function pr_s_getBankList(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getBankList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction, whose connection is left open on return.
    ''' </summary>
    Public Shared Function pr_s_getBankList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBankList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getBankList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name, bound by name rather than by position.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getBankList")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000-character buffer holds the procedure's message; a caller passing a short error
        ' string can still receive a longer reply.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' A debug value of True or False is sent as a Boolean. No value is sent as NULL under
            ' @debug.
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The transaction argument alone chooses between the two ExecuteDataSet calls; the
            ' connection name has no effect on which one runs.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A procedure returning 1 sets return_value to 1. A NULL status leaves the caller's
            ' value untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                ' Only a non-NULL message replaces the caller's error string, so a stale message
                ' from an earlier call survives if the procedure returns NULL.
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet

        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is closed only on the non-transaction path and only if it is still
            ' open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getBankSummary "

    ''' <summary>
    ''' Callers give the salary date between return_value and error, matching the position it takes
    ''' in every overload of pr_s_getBankSummary.
    ''' </summary>
    Public Shared Function pr_s_getBankSummary(ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBankSummary(Nothing, return_value, p_salarydate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the first overload, but against the named connection when that name is non-empty.
    ''' </summary>
    Public Shared Function pr_s_getBankSummary(ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getBankSummary(Nothing, return_value, p_salarydate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the summary inside the caller's transaction, on its connection.
    ''' </summary>
    Public Shared Function pr_s_getBankSummary(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBankSummary(transaction, return_value, p_salarydate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getBankSummary(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getBankSummary")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A date with a value is sent as DateTime. A missing date is sent as NULL, so the
        ' procedure always receives @p_salaryDate and interprets NULL itself.
        If p_salarydate.HasValue Then
            ' DbType.DateTime carries both date and time, so any time-of-day part of p_salarydate
            ' reaches the procedure unchanged.
            db.AddParameter(dbCommand, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
        Else
            db.AddParameter(dbCommand, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The date parameter is added before @error, but binding is by name, so the procedure's
        ' own parameter order is what counts.
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                ' Runs outside any transaction; the Finally block below closes this connection if
                ' it is still open.
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Read after execution: a NULL return status keeps the caller's earlier value, and any
            ' other value replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet

        Catch e As System.Exception
            Throw e
        Finally
            ' A caller supplying a transaction must commit or roll it back and close its
            ' connection, because this block skips both.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getBasic "

    ''' <summary>
    ''' Runs pr_s_getBasic on the default database without a transaction.
    ''' </summary>
    Public Shared Function pr_s_getBasic(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBasic(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Picks the named connection when one is given; otherwise uses
    ''' ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_s_getBasic(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getBasic(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction and leaves its connection open afterwards.
    ''' </summary>
    Public Shared Function pr_s_getBasic(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBasic(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getBasic(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getBasic")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' Both branches add @Debug, so the parameter list is the same whether or not debug has a
        ' value.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return status is copied only when it is not NULL. A caller that needs to detect
            ' "no status" should pass Nothing in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet

        Catch e As System.Exception
            Throw e
        Finally
            ' Connection cleanup applies only to calls made without a transaction.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getBasicList "

    ''' <summary>
    ''' Runs pr_s_getBasicList on the default database without a transaction.
    ''' </summary>
    Public Shared Function pr_s_getBasicList(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBasicList(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Connection name override; Nothing or an empty name means the configured default.
    ''' </summary>
    Public Shared Function pr_s_getBasicList(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getBasicList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional variant that leaves the connection open.
    ''' </summary>
    Public Shared Function pr_s_getBasicList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBasicList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getBasicList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getBasicList")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set after AddParameter, through the collection lookup by name, so it applies
        ' to the @error parameter just added.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' For example, RETURN -1 from the procedure gives return_value = -1 even if the caller
            ' passed 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet

        Catch e As System.Exception
            Throw e
        Finally
            ' Closed only when no transaction was given, so transactional callers keep their
            ' connection.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getBranch "

    ''' <summary>
    ''' Runs pr_s_getBranch on the default database without a transaction.
    ''' </summary>
    Public Shared Function pr_s_getBranch(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBranch(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection when it is non-empty.
    ''' </summary>
    Public Shared Function pr_s_getBranch(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getBranch(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_s_getBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getBranch(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getBranch")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is applied inside Try, just before execution, on both the transactional
            ' and non-transactional paths.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' A NULL @error keeps whatever the caller passed in; otherwise the returned text
            ' replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet

        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is left open when the caller supplied a transaction.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getDeduction "

    ''' <summary>
    ''' Runs pr_s_getDeduction on the default database without a transaction.
    ''' </summary>
    Public Shared Function pr_s_getDeduction(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getDeduction(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' A named connection replaces the default only when the name is non-empty.
    ''' </summary>
    Public Shared Function pr_s_getDeduction(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getDeduction(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs in the caller's transaction, whose connection stays open.
    ''' </summary>
    Public Shared Function pr_s_getDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getDeduction(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_getDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getDeduction")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' If the status is 0, return_value becomes 0. If it is NULL, the caller's prior value
            ' is kept.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSet

        Catch e As System.Exception
            Throw e
        Finally
            ' Closes the connection after a non-transactional call so it is not held past return.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region " pr_s_getDeductions "

    ''' <summary>
    ''' Delegates to the five-argument overload with no transaction and the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_s_getDeductions(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getDeductions(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Delegates with no transaction and the given connection name; an empty or Nothing name
    ''' selects the default.
    ''' </summary>
    Public Shared Function pr_s_getDeductions(ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getDeductions(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Delegates with the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_s_getDeductions(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getDeductions(transaction, return_value, [error], debug, Nothing)
    End Function

#End Region

End Class
