' Runs a set of loan and locker report stored procedures and returns each one's result sets as a
' DataSet. Each procedure has a full overload that does the work. It picks a Database by
' connection name, or falls back to the configured default when the name is empty. It then builds
' the stored-procedure command, adds parameters with missing values sent as DBNull, and executes,
' either alone or inside the caller's transaction. Afterwards it copies the return value and any
' error text back into the caller's ByRef arguments. The shorter overloads only fill in Nothing
' for the transaction and/or connection name and forward to the full overload, so every call
' follows the same path.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full overload for the disbursement recovery summary. A non-Nothing transaction makes the
    ''' call join the caller's transaction, and the connection is then left open for the caller. The
    ''' return_value and [error] arguments are ByRef, so the caller sees values the procedure wrote
    ''' back.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanDisbursementRecoverySummary( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accounttypecode As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        ' The Database is created per call. A Nothing or empty connectionStringName both select
        ' ConfigManager.ConnectionStringName, so passing "" behaves exactly like omitting the
        ' name.
        Dim _database As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameter names added below must match the procedure's declared parameters, because
        ' a stored-procedure command binds them by name.
        Dim dbCmd As DbCommand = _database.GetStoredProcCommand("Pr_x_r_GetLoanDisbursementRecoverySummary")
        
        ' With ReturnValue direction the value passed in is not sent to the server. The parameter
        ' only exists so the procedure's RETURN code can be read back after execution.
        _database.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing Nullable is replaced by DBNull.Value so the parameter is always present and
        ' the procedure receives SQL NULL. For example, p_accounttypecode = 3 sends 3, while
        ' Nothing sends NULL rather than omitting the parameter.
        If p_accounttypecode IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
        Else
            _database.AddParameter(dbCmd, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Both date bounds follow the same rule: each missing bound is sent as NULL independently,
        ' so a caller may give only one end of the range.
        If p_fromdate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current [error] string is also sent in. If
        ' [error] is Nothing, that falls under the same ADO.NET handling as any null parameter
        ' value.
        _database.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size to receive data. Text the
        ' procedure writes back beyond 4000 characters does not fit this buffer.
        dbCmd.Parameters("@error").Size = 4000

        ' The debug flag is sent as NULL when not supplied, just like the filter parameters above.
        If debug IsNot Nothing Then
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and is set inside the Try, so a failure reading
            ' it still reaches the Finally block.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dSet As DataSet
            ' Without a transaction, the library opens and manages its own connection. With one,
            ' the command runs on the transaction's connection, so it sees that transaction's
            ' uncommitted work.
            If transaction Is Nothing Then
                dSet = _database.ExecuteDataSet(dbCmd)
            Else
                dSet = _database.ExecuteDataSet(dbCmd, transaction)
            End If
            
            ' Output values are only available after ExecuteDataSet has finished. If the return
            ' parameter comes back DBNull, return_value keeps whatever the caller passed in rather
            ' than being set to Nothing.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = _database.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' If the procedure leaves @error as NULL, the caller's original [error] string is
            ' kept, not cleared. Callers that test [error] afterwards should reset it before the
            ' call.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(_database.GetParameterValue(dbCmd, "@error"), String)
            End If
            
            Return dSet
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' passed. A transaction's connection belongs to the caller and must stay open until it
            ' commits or rolls back.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' The shortest overload uses no transaction and the default connection name. It forwards its
    ''' ByRef return_value and [error] through to the full overload, so the values written there
    ''' reach this method's caller.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanDueDateRegister( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , p_orgelementid As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        ' Nothing for the final argument makes the full overload use
        ' ConfigManager.ConnectionStringName.
        Dim result As DataSet = Pr_x_r_GetLoanDueDateRegister( _
             Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
        Return result

    End Function


    ''' <summary>
    ''' Runs against a named connection with no transaction. An empty name still falls back to the
    ''' configured default inside the full overload.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanDueDateRegister( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , p_orgelementid As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        ' Passing Nothing as the transaction means the full overload closes the connection it
        ' opened.
        Dim result As DataSet = Pr_x_r_GetLoanDueDateRegister( _
             Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, [error], debug, connectionStringName)
        Return result

    End Function


    ''' <summary>
    ''' Joins the caller's transaction on the default connection name. The transaction's connection,
    ''' not the name, decides where the command actually runs.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanDueDateRegister( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , p_orgelementid As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        Dim result As DataSet = Pr_x_r_GetLoanDueDateRegister( _
             transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
        Return result

    End Function


    Public Shared Function Pr_x_r_GetLoanDueDateRegister( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , p_orgelementid As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        ' Same database selection as elsewhere: an empty or Nothing name means the configured
        ' default.
        Dim _database As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name string must match the database object exactly, since it is the
        ' command text.
        Dim dbCmd As DbCommand = _database.GetStoredProcCommand("Pr_x_r_GetLoanDueDateRegister")
        
        ' The return code parameter is added first, so it can be read back by name once execution
        ' finishes.
        _database.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Account head id is optional. Nothing is sent as NULL.
        If p_accountheadid IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            _database.AddParameter(dbCmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Each date bound maps Nothing to NULL on its own.
        If p_fromdate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The parameter name here is spelled @p_orgElementId with a lower-case prefix, and it has
        ' to match the procedure's own declaration.
        If p_orgelementid IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            _database.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput lets the caller's [error] text go in and the procedure's message come back
        ' through the same argument.
        _database.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Room for up to 4000 characters of returned error text.
        dbCmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The Try covers the timeout, the execution and the read-back. The Finally block runs on
        ' success and on failure alike.
        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dSet As DataSet
            ' Without a transaction the library supplies the connection, and with one the command
            ' is enlisted in it.
            If transaction Is Nothing Then
                dSet = _database.ExecuteDataSet(dbCmd)
            Else
                dSet = _database.ExecuteDataSet(dbCmd, transaction)
            End If
            
            ' A DBNull return code leaves return_value at its incoming value.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = _database.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' A NULL @error leaves the incoming [error] unchanged.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(_database.GetParameterValue(dbCmd, "@error"), String)
            End If
            
            Return dSet
        Catch e As Exception
            Throw e
        Finally
            ' Only connections opened outside a caller's transaction are closed here. The
            ' transaction's connection stays open for the caller.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Expiry report with only a date range. This overload uses no transaction and the default
    ''' connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanExpiryInformation( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        ' ByRef return_value and [error] are forwarded so the full overload's results reach this
        ' caller.
        Dim result As DataSet = Pr_x_r_GetLoanExpiryInformation( _
             Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return result

    End Function


    ''' <summary>
    ''' Named connection, no transaction. An empty name still means the configured default.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanExpiryInformation( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        Dim result As DataSet = Pr_x_r_GetLoanExpiryInformation( _
             Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return result

    End Function


    ''' <summary>
    ''' Caller's transaction with the default connection name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanExpiryInformation( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        Dim result As DataSet = Pr_x_r_GetLoanExpiryInformation( _
             transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return result

    End Function


    Public Shared Function Pr_x_r_GetLoanExpiryInformation( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        Dim _database As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name, and the parameters below are bound to it by
        ' name.
        Dim dbCmd As DbCommand = _database.GetStoredProcCommand("Pr_x_r_GetLoanExpiryInformation")
        
        _database.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing start date is sent as NULL rather than left out.
        If p_fromdate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The error text travels in both directions through this parameter.
        _database.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size must be set for the output text to be returned.
        dbCmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dSet As DataSet
            ' The transaction decides which connection runs the command and who closes it.
            If transaction Is Nothing Then
                dSet = _database.ExecuteDataSet(dbCmd)
            Else
                dSet = _database.ExecuteDataSet(dbCmd, transaction)
            End If
            
            ' Read after execution. A DBNull result keeps the caller's value.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = _database.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(_database.GetParameterValue(dbCmd, "@error"), String)
            End If
            
            Return dSet
        Catch e As Exception
            Throw e
        Finally
            ' The caller's transaction connection is never closed here.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Interest amount report filtered by account, account head and date range, with no transaction
    ''' and the default connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanInterestAmount( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountid As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        ' Nothing for both the transaction and the connection name. The ByRef outputs are passed
        ' through.
        Dim result As DataSet = Pr_x_r_GetLoanInterestAmount( _
             Nothing, return_value, p_accountid, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
        Return result

    End Function


    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanInterestAmount( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountid As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        Dim result As DataSet = Pr_x_r_GetLoanInterestAmount( _
             Nothing, return_value, p_accountid, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return result

    End Function


    ''' <summary>
    ''' Caller's transaction, default connection name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanInterestAmount( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountid As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        Dim result As DataSet = Pr_x_r_GetLoanInterestAmount( _
             transaction, return_value, p_accountid, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
        Return result

    End Function


    ''' <summary>
    ''' Full overload for the interest amount report. It has four optional filters, and each one is
    ''' sent as NULL when not supplied.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanInterestAmount( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_accountid As System.Nullable( Of Integer) _
        , p_accountheadid As System.Nullable( Of Integer) _
        , p_fromdate As System.Nullable( Of System.DateTime) _
        , p_todate As System.Nullable( Of System.DateTime) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        Dim _database As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameters added below must match this procedure's declared names.
        Dim dbCmd As DbCommand = _database.GetStoredProcCommand("Pr_x_r_GetLoanInterestAmount")
        
        _database.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Account id and account head id are independent filters. For example, p_accountid = 12
        ' with p_accountheadid = Nothing sends 12 and NULL.
        If p_accountid IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            _database.AddParameter(dbCmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            _database.AddParameter(dbCmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Date bounds are mapped to NULL one at a time.
        If p_fromdate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            _database.AddParameter(dbCmd, "@p_FromDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            _database.AddParameter(dbCmd, "@p_ToDate", DbType.Datetime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Caller text goes in, and the procedure's message comes back out.
        _database.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCmd.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _database.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dSet As DataSet
            ' A standalone execution gets a library-managed connection, while a transaction
            ' supplies its own.
            If transaction Is Nothing Then
                dSet = _database.ExecuteDataSet(dbCmd)
            Else
                dSet = _database.ExecuteDataSet(dbCmd, transaction)
            End If
            
            ' Only a non-DBNull return code replaces the caller's return_value.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = _database.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' Only non-NULL error text replaces the caller's [error].
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@error")) Then
                [error] = CType(_database.GetParameterValue(dbCmd, "@error"), String)
            End If
            
            Return dSet
        Catch e As Exception
            Throw e
        Finally
            ' Closes the connection only if no transaction was supplied.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' The limit test takes a single batch id and, unlike the other procedures here, has no [error]
    ''' or debug arguments.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanLimitTest( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_pmibatchid As System.Nullable( Of Integer) _
        ) As DataSet
        ' Forwards with no transaction and the default connection. Only return_value comes back by
        ' reference.
        Dim result As DataSet = Pr_x_r_GetLoanLimitTest( _
             Nothing, return_value, p_pmibatchid, Nothing)
        Return result

    End Function


    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanLimitTest( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_pmibatchid As System.Nullable( Of Integer) _
        , ByVal connectionStringName As String _
        ) As DataSet

        Dim result As DataSet = Pr_x_r_GetLoanLimitTest( _
             Nothing, return_value, p_pmibatchid, connectionStringName)
        Return result

    End Function


    ''' <summary>
    ''' Caller's transaction, default connection name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetLoanLimitTest( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_pmibatchid As System.Nullable( Of Integer) _
        ) As DataSet
        Dim result As DataSet = Pr_x_r_GetLoanLimitTest( _
             transaction, return_value, p_pmibatchid, Nothing)
        Return result

    End Function


    Public Shared Function Pr_x_r_GetLoanLimitTest( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_pmibatchid As System.Nullable( Of Integer) _
        , ByVal connectionStringName As String _
        ) As DataSet

        Dim _database As Database
        If string.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name, and its parameter list here is just the return
        ' code and the batch id.
        Dim dbCmd As DbCommand = _database.GetStoredProcCommand("Pr_x_r_GetLoanLimitTest")
        
        _database.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing batch id is sent as NULL.
        If p_pmibatchid IsNot Nothing Then
            _database.AddParameter(dbCmd, "@p_PmiBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pmibatchid)
        Else
            _database.AddParameter(dbCmd, "@p_PmiBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' No @error size setup is needed here because this procedure has no text output parameter.
        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dSet As DataSet
            ' The transaction decides which connection is used.
            If transaction Is Nothing Then
                dSet = _database.ExecuteDataSet(dbCmd)
            Else
                dSet = _database.ExecuteDataSet(dbCmd, transaction)
            End If
            
            ' The return code is the only output read back here. A DBNull result keeps the
            ' caller's return_value.
            If Not IsDbNull(_database.GetParameterValue(dbCmd, "@RETURN_VALUE")) Then
                return_value = _database.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If
            
            Return dSet
        Catch e As Exception
            Throw e
        Finally
            ' Same rule as the other procedures: the connection is closed only when it is not the
            ' caller's transaction connection.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' The Overloads modifier marks this group of signatures as overloads of the same name. The
    ''' shortest form uses no transaction and the default connection.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerDaybook( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_trmode As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        ' Nothing for the transaction and connection name. return_value and [error] are passed
        ' ByRef so results flow back to the caller.
        Dim result As DataSet = Pr_x_r_GetLockerDaybook( _
             Nothing, return_value, p_trmode, [error], debug, Nothing)
        Return result

    End Function


    ''' <summary>
    ''' Named connection, no transaction. An empty name falls back to the configured default.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerDaybook( _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_trmode As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        , ByVal connectionStringName As String _
        ) As DataSet

        ' Only the transaction is Nothing here, so the connection opened for the call is closed
        ' afterwards.
        Dim result As DataSet = Pr_x_r_GetLockerDaybook( _
             Nothing, return_value, p_trmode, [error], debug, connectionStringName)
        Return result

    End Function


    ''' <summary>
    ''' Runs in the caller's transaction on the default connection name. The caller keeps ownership
    ''' of that connection.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerDaybook( _
        transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable( Of Integer) _
        , p_trmode As System.Nullable( Of Integer) _
        , ByRef [error] As String _
        , debug As System.Nullable( Of Boolean) _
        ) As DataSet
        ' The transaction is passed through with Nothing for the connection name, and the ByRef
        ' outputs flow back from the forwarded call.
        Dim result As DataSet = Pr_x_r_GetLockerDaybook( _
             transaction, return_value, p_trmode, [error], debug, Nothing)
        Return result

    End Function


End Class
