' Runs a group of report stored procedures through Enterprise Library and hands back each
' procedure's result sets as a DataSet. Where a procedure has shorter overloads, they fill in
' Nothing for the transaction and the connection string name and pass on to the overload that
' takes both, which does the work. That overload resolves a Database from the given name or the
' configured default, and builds a command with a return-value parameter, one input per argument,
' an in/out @error message and a @debug flag. It then runs the command alone or inside the
' caller's transaction. Afterwards it copies the return code and the @error text back into the
' caller's ByRef arguments, and closes the connection only when no transaction was supplied.
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor
    #Region "Methods of pr_x_r_dayEndLog"

    ''' <summary>
    ''' Full form for pr_x_r_dayEndLog. Pass Nothing as transaction to run on a connection of its
    ''' own; an empty or Nothing connectionStringName selects the configured default. return_value
    ''' and [error] are overwritten only when the procedure hands back non-NULL values.
    ''' </summary>
    Public Shared Function pr_x_r_dayEndLog(  _
             ByVal transaction As DbTransaction _
            , ByRef return_value As Nullable(Of Int32) _
            , ByRef [error] As [String] _
            , ByVal debug As Nullable(Of Boolean) _
            , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so either one picks
        ' ConfigManager.ConnectionStringName. Any other text must name a configured connection
        ' string, or CreateDatabase fails before a command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command names the stored procedure directly, so each parameter name added below has
        ' to match the procedure's own parameter name.
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_dayEndLog")

        ' A ReturnValue parameter does not send the value supplied here, so whatever return_value
        ' holds on entry never reaches the server; the parameter only receives the procedure's
        ' integer return code.
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @error is InputOutput, so the caller's current [error] text is sent to the procedure and
        ' may come back replaced.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' This AddParameter overload takes no size, so the size is set afterwards; 4000 bounds how
        ' long the @error text handed back can be.
        dbCmd.Parameters("@error").Size = 4000

        ' An empty debug becomes DBNull.Value, so the procedure receives NULL for @debug, while
        ' True or False is passed through as the flag value.
        If debug.HasValue Then
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            ' The timeout is read from ConfigManager on each call rather than taken as an
            ' argument, so changing that setting affects every call made through this method.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' Without a transaction the Database obtains a connection by itself. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' Output parameters are read only after ExecuteDataSet has loaded the results. A NULL
            ' return code leaves return_value holding whatever the caller passed in, so an
            ' unchanged value may be left over from before the call.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' In the same way, a NULL @error keeps the caller's [error] string; otherwise the
            ' procedure's text replaces it, up to 4000 characters.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), [String])
            End If

            ' ExecuteDataSet loads every result set the procedure produces, so the DataSet holds
            ' one table per SELECT that the procedure returned.
            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' Closing here happens only when no transaction was given, because a transaction's
            ' connection must stay open so the caller can still commit or roll back. The null and
            ' state checks skip a connection that was never set or is already closed.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest pr_x_r_deletedTransaction call: it runs outside any transaction on the default
    ''' connection string.
    ''' </summary>
    Public Shared Function pr_x_r_deletedTransaction(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_deletedTransaction(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection string; passing "" or Nothing still ends up on the default,
    ''' because the full overload checks with IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_x_r_deletedTransaction(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet
        Return pr_x_r_deletedTransaction(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The default connection string only chooses the
    ''' Database object, and execution happens on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_r_deletedTransaction(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_deletedTransaction(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_deletedTransaction(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_deletedTransaction")

        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The two date bounds are handled separately. With p_fromdate Nothing and p_todate set,
        ' @p_fromDate is sent as NULL and @p_toDate carries the date; what NULL means for the
        ' range is decided inside the procedure.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)

        Else
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The same HasValue rule applies to the upper bound: only Nothing turns into NULL, and any
        ' DateTime, including DateTime.MinValue, is sent as given.
        If p_todate.HasValue Then
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)

        Else
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' @error follows the same InputOutput pattern as in pr_x_r_dayEndLog, after the date
        ' inputs; the order of adding does not change how the parameters are matched by name.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        dbCmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            ' The timeout is set inside the Try, so a failure while running the procedure still
            ' reaches the Finally cleanup.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' The branch on transaction has to match the cleanup below. A command run with a
            ' transaction is left with its connection open for the caller.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' For example, if the caller passes return_value = 5 and the procedure returns 0,
            ' return_value becomes 0; only a NULL result keeps the 5.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), [String])
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' As in the other wrappers, only a connection not tied to the caller's transaction is
            ' closed here.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    #End Region
    #Region "Methods of pr_x_r_departmentOperationsProgress"

    ''' <summary>
    ''' pr_x_r_departmentOperationsProgress takes no filter arguments, only the common ones. This
    ''' overload runs without a transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_departmentOperationsProgress(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_departmentOperationsProgress(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call as above, against a named connection string; an empty name falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_r_departmentOperationsProgress(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet
        Return pr_x_r_departmentOperationsProgress(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_departmentOperationsProgress(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_departmentOperationsProgress(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_departmentOperationsProgress(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_departmentOperationsProgress")

        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The 4000 limit on the returned @error text matches the other wrappers in this class, so
        ' messages longer than that come back cut short.
        dbCmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' With no transaction, any open connection left on dbCmd after execution is closed in
            ' the Finally block below.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' The return code is copied back only when it is not DBNull, keeping the caller's
            ' earlier value otherwise.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), [String])
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' The transaction check comes first, so a caller's transaction connection is never
            ' closed, whatever its state.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    #End Region
    #Region "Methods of pr_x_r_depositSchemeSlab"

    ''' <summary>
    ''' pr_x_r_depositSchemeSlab also takes no filter arguments; this overload supplies Nothing for
    ''' both the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_depositSchemeSlab(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_depositSchemeSlab(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_depositSchemeSlab(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet
        Return pr_x_r_depositSchemeSlab(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction-bound call using the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_depositSchemeSlab(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_depositSchemeSlab(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_x_r_depositSchemeSlab. It has the same parameter shape as
    ''' pr_x_r_departmentOperationsProgress and differs only in the procedure it names.
    ''' </summary>
    Public Shared Function pr_x_r_depositSchemeSlab(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_depositSchemeSlab")

        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Setting the size after adding the parameter is what gives @error room for a returned
        ' message; the parameter is looked up by its exact name.
        dbCmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' The caller's transaction, when given, decides both the connection used and whether
            ' that connection is closed afterwards.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' [error] is replaced only by a non-NULL @error, so a caller that resets [error]
            ' before each call can tell a new message from an old one.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), [String])
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup closes the connection only for calls made without a transaction.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    #End Region
    #Region "Methods of pr_x_r_dormantAccountRegister"

    ''' <summary>
    ''' pr_x_r_dormantAccountRegister takes an optional account head id; Nothing is sent as NULL.
    ''' This overload uses no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_dormantAccountRegister(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_dormantAccountRegister(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call, with a named connection string.
    ''' </summary>
    Public Shared Function pr_x_r_dormantAccountRegister(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet
        Return pr_x_r_dormantAccountRegister(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_dormantAccountRegister(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_dormantAccountRegister(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_dormantAccountRegister(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_dormantAccountRegister")

        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Only Nothing counts as missing. An id of 0 has HasValue True and is sent as 0, not as
        ' NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)

        Else
            db.AddParameter(dbCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' As elsewhere, the returned @error message is bounded at 4000 characters.
        dbCmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' Both output values are read through GetParameterValue by name after execution, and
            ' none of them is read before ExecuteDataSet returns.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), [String])
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is kept open when a transaction owns it.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    #End Region
    #Region "Methods of pr_x_r_exceptionalBalances"

    ''' <summary>
    ''' pr_x_r_exceptionalBalances takes four optional filters: account head, account, and a from/to
    ''' date range. This overload runs with no transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalBalances(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByVal p_accountid As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_exceptionalBalances(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call, against a named connection string.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalBalances(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByVal p_accountid As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet
        Return pr_x_r_exceptionalBalances(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalBalances(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByVal p_accountid As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_exceptionalBalances(transaction, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_x_r_exceptionalBalances. Each of the four filters is mapped on its own,
    ''' with Nothing becoming NULL and any value being sent as given.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalBalances(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_accountheadid As Nullable(Of Int32) _
    , ByVal p_accountid As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_r_exceptionalBalances")

        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, p_accountheadid = 7 with p_accountid = Nothing sends @p_accountHeadId = 7
        ' and @p_accountId = NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)

        Else
            db.AddParameter(dbCmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The account id is independent of the account head id; this code applies no check that
        ' the two belong together.
        If p_accountid.HasValue Then
            db.AddParameter(dbCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)

        Else
            db.AddParameter(dbCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The date bounds follow the same rule as in pr_x_r_deletedTransaction: either one can be
        ' NULL on its own.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)

        Else
            db.AddParameter(dbCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_todate.HasValue Then
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)

        Else
            db.AddParameter(dbCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' @error is added after the four filters and @debug last, matching the layout of the other
        ' wrappers.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        dbCmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' Without a transaction the command gets its own connection from the Database; with
            ' one, it joins the caller's unit of work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCmd)
            Else
                ds = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' The return code is copied back only when it is non-NULL; otherwise return_value
            ' keeps its value from before the call.
            If Not IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), [String])
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection that does not belong to a caller's transaction is closed here.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    #End Region
    #Region "Methods of pr_x_r_exceptionalTransactions"

    ''' <summary>
    ''' pr_x_r_exceptionalTransactions takes an optional date range. This overload runs with no
    ''' transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalTransactions(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_exceptionalTransactions(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call, against a named connection string; "" or Nothing still selects the default.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalTransactions(  _
     ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean) _
    , ByVal connectionStringName As String) As DataSet
        Return pr_x_r_exceptionalTransactions(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_exceptionalTransactions(  _
     ByVal transaction As DbTransaction _
    , ByRef return_value As Nullable(Of Int32) _
    , ByVal p_fromdate As Nullable(Of DateTime) _
    , ByVal p_todate As Nullable(Of DateTime) _
    , ByRef [error] As [String] _
    , ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passing Nothing for connectionStringName leaves the choice of connection string to the
        ' overload that takes both the transaction and the name.
        Return pr_x_r_exceptionalTransactions(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    #End Region
End Class
