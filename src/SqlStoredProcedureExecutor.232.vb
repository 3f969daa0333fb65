' Wraps several stored procedures as shared functions that each return the DataSet the procedure
' produces, and copy its return code and any output strings back through ByRef arguments. For each
' procedure, the shorter overloads fill in Nothing for the transaction, the connection string
' name, or both. They then forward to the overload that takes both, which does all the work. That
' overload resolves a Database from the Enterprise Library factory and builds a stored procedure
' command whose parameters mirror the arguments. It then executes the command alone or inside the
' caller's transaction, and reads the output values back afterwards. The default connection string
' name and the command timeout come from ConfigManager and are shared by every method, so changing
' them affects all calls at once.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor



    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLedgerByOdTrDesc(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_trtype As Nullable(Of Boolean), debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' A Database object is created on every call rather than kept in a field, so each call can
        ' name a different connection string without sharing state with other calls.
        Dim db As Database

        ' Both Nothing and a zero-length name fall back to the default name from ConfigManager;
        ' only a non-empty name selects a different configured connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' The command text is only the procedure name, so the parameters below are matched by
        ' name, and each name must be one the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetLedgerByOdTrDesc")

        ' The return-code parameter has direction ReturnValue, so the value passed in is not sent
        ' to the server; the procedure's RETURN code is placed into it during execution and read
        ' back below.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' A Nullable without a value is sent as DBNull.Value, so the procedure sees SQL NULL; for
        ' example p_accountid = Nothing sends NULL for @p_AccountId, while p_accountid = 42 sends
        ' 42.
        If ( p_accountid.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The same HasValue split applies to Boolean flags, so a missing flag reaches the
        ' procedure as NULL rather than False and the two cases stay distinct.
        If ( p_trtype.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_TrType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_trtype)
        Else
            db.AddParameter(dbCommand, "@p_TrType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ( debug.HasValue ) THEN
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' CommandTimeout is read from ConfigManager on each call and applies to this command
            ' only, replacing the provider's default wait.
            dbCommand.CommandTimeout=ConfigManager.CommandTimeOut 
            Dim dataSetValue As DataSet
            ' Without a transaction the Database opens and manages its own connection; with one,
            ' the command runs on that transaction's connection, so it sees work already done
            ' inside the same transaction.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Output values only exist after execution, so they are read after ExecuteDataSet; a
            ' NULL return code leaves the caller's return_value as it was, and the Object from
            ' GetParameterValue is converted to Nullable(Of Integer) on assignment.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            Return DataSetValue
        Catch ex As Exception
            Throw ex
        Finally

            ' The connection is closed only when no transaction was passed; a caller's transaction
            ' keeps its connection open so the caller can run more commands and then commit or
            ' roll back, and the Nothing check covers a command that holds no connection.
            If transaction Is Nothing AndAlso nothing IsNot dbCommand.Connection AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLienAccountByLoanAccountId(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Runs with no transaction on the default connection string; return_value and [error] are
        ' passed on ByRef, so whatever the full overload writes into them reaches this method's
        ' caller.
        Dim dataSetValue As DataSet = pr_x_GetLienAccountByLoanAccountId(Nothing, return_value, p_accountid, [error], debug, Nothing)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLienAccountByLoanAccountId(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same as the default overload but on the named connection; a Nothing or empty name still
        ' ends up using the default from ConfigManager.
        Dim dataSetValue As DataSet = pr_x_GetLienAccountByLoanAccountId(Nothing, return_value, p_accountid, [error], debug, connectionStringName)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLienAccountByLoanAccountId(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction on the default connection string; because a transaction
        ' is given, the full overload leaves its connection open.
        Dim dataSetValue As DataSet = pr_x_GetLienAccountByLoanAccountId(transaction, return_value, p_accountid, [error], debug, Nothing)

        Return DataSetValue
    End Function
    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLienAccountByLoanAccountId(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' All four overloads of this procedure end here, so parameter handling and output copying
        ' for it live only in this method.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetLienAccountByLoanAccountId")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' An account id without a value is sent as NULL, so the procedure receives no account
        ' filter from this side rather than a zero id.
        If ( p_accountid.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' @error is InputOutput, so the caller's current [error] text is sent in and the
        ' procedure's final text replaces it; AnsiString maps to a non-Unicode string type.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size so the provider reserves room
        ' for the returned value; here the room is 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        If ( debug.HasValue ) THEN
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout=ConfigManager.CommandTimeOut 
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' The return code and @error are read in this order only after execution; neither read
            ' depends on the other, and each is skipped when the value is NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A NULL @error leaves [error] holding whatever the caller passed in, so a caller that
            ' reuses a variable with old text will still see that text afterwards.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return DataSetValue
        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso nothing IsNot dbCommand.Connection AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanInterestCalculationPeriod(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_postedflag As Nullable(Of Boolean), p_orgelementid As Nullable(Of Integer), ByRef p_out_maxperiod As String, debug As Nullable(Of Boolean)) As DataSet

        ' Default connection and no transaction; p_out_maxperiod is ByRef and receives the
        ' procedure's @p_Out_MaxPeriod output after the call.
        Dim dataSetValue As DataSet = pr_x_GetLoanInterestCalculationPeriod(Nothing, return_value, p_accountheadid, p_postedflag, p_orgelementid, p_out_maxperiod, debug, Nothing)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanInterestCalculationPeriod(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_postedflag As Nullable(Of Boolean), p_orgelementid As Nullable(Of Integer), ByRef p_out_maxperiod As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Named connection with no transaction; an empty or Nothing name still falls back to the
        ' ConfigManager default.
        Dim dataSetValue As DataSet = pr_x_GetLoanInterestCalculationPeriod(Nothing, return_value, p_accountheadid, p_postedflag, p_orgelementid, p_out_maxperiod, debug, connectionStringName)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanInterestCalculationPeriod(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_postedflag As Nullable(Of Boolean), p_orgelementid As Nullable(Of Integer), ByRef p_out_maxperiod As String, debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction on the default connection string, leaving the
        ' transaction's connection open when it returns.
        Dim dataSetValue As DataSet = pr_x_GetLoanInterestCalculationPeriod(transaction, return_value, p_accountheadid, p_postedflag, p_orgelementid, p_out_maxperiod, debug, Nothing)

        Return DataSetValue
    End Function
    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanInterestCalculationPeriod(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_postedflag As Nullable(Of Boolean), p_orgelementid As Nullable(Of Integer), ByRef p_out_maxperiod As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Full implementation for this procedure; the three shorter overloads above reach it with
        ' Nothing for the arguments they omit.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetLoanInterestCalculationPeriod")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' @p_AccountHeadId, @p_PostedFlag and @p_OrgElementId each follow the NULL-for-missing
        ' rule, so any filter the caller leaves empty reaches the procedure as NULL.
        If ( p_accountheadid.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ( p_postedflag.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_PostedFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_postedflag)
        Else
            db.AddParameter(dbCommand, "@p_PostedFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ( p_orgelementid.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' @p_Out_MaxPeriod is InputOutput, so the caller's current string is sent in and the
        ' procedure's value is read back; Size 30 reserves room for a returned string of up to 30
        ' characters.
        db.AddParameter(dbCommand, "@p_Out_MaxPeriod", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_maxperiod)
        dbCommand.Parameters("@p_Out_MaxPeriod").Size = 30

        If ( debug.HasValue ) THEN
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout=ConfigManager.CommandTimeOut 
            Dim dataSetValue As DataSet
            ' The transaction choice here also decides, in the Finally block, whether this method
            ' closes the connection itself.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' The output is converted with CType to String only when it is not NULL, so a NULL
            ' result keeps the caller's previous p_out_maxperiod value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_MaxPeriod")) Then
                p_out_maxperiod = CType(db.GetParameterValue(dbCommand, "@p_Out_MaxPeriod"), String)
            End If

            Return DataSetValue
        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso nothing IsNot dbCommand.Connection AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProdErrorDetail(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Default connection and no transaction; the date bounds and [error] are passed through
        ' unchanged to the full overload.
        Dim dataSetValue As DataSet = pr_x_GetLoanProdErrorDetail(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProdErrorDetail(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Named connection, no transaction; the connection name is the only thing this overload
        ' adds to the default one.
        Dim dataSetValue As DataSet = pr_x_GetLoanProdErrorDetail(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProdErrorDetail(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Uses the caller's transaction on the default connection string, so its reads run on that
        ' transaction's connection.
        Dim dataSetValue As DataSet = pr_x_GetLoanProdErrorDetail(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)

        Return DataSetValue
    End Function
    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProdErrorDetail(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Full implementation for this procedure; every other overload of it forwards here.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetLoanProdErrorDetail")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If ( p_accountheadid.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Dates are sent as DbType.DateTime; a bound without a value is sent as NULL, leaving it
        ' to the procedure to decide how a missing start or end date is handled.
        If ( p_fromdate.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ( p_todate.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' @error again travels in both directions with room for 4000 characters, the same as in
        ' the lien account method.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If ( debug.HasValue ) THEN
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout=ConfigManager.CommandTimeOut 
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Return code first, then @error; both reads happen only after ExecuteDataSet has
            ' finished filling the DataSet.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return DataSetValue
        Catch ex As Exception
            Throw ex
        Finally

            ' Only a connection this method opened for itself is closed; a transaction passed in
            ' by the caller keeps its connection open.
            If transaction Is Nothing AndAlso nothing IsNot dbCommand.Connection AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProducts(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_receivable As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Default connection and no transaction; p_receivable is forwarded as an integer together
        ' with both date bounds.
        Dim dataSetValue As DataSet = pr_x_GetLoanProducts(Nothing, return_value, p_accountheadid, p_receivable, p_fromdate, p_todate, [error], debug, Nothing)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProducts(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_receivable As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Named connection with no transaction; an empty name behaves the same as the default
        ' overload.
        Dim dataSetValue As DataSet = pr_x_GetLoanProducts(Nothing, return_value, p_accountheadid, p_receivable, p_fromdate, p_todate, [error], debug, connectionStringName)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProducts(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_receivable As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction; commit or rollback stays with the caller, since
        ' this method never ends the transaction.
        Dim dataSetValue As DataSet = pr_x_GetLoanProducts(transaction, return_value, p_accountheadid, p_receivable, p_fromdate, p_todate, [error], debug, Nothing)

        Return DataSetValue
    End Function
    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Shared Function pr_x_GetLoanProducts(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_receivable As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Full implementation for this procedure; the three overloads above forward here with
        ' Nothing for the arguments they lack.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetLoanProducts")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If ( p_accountheadid.HasValue ) THEN
            ' Names for this procedure are written as @p_accountHeadId, @p_fromDate, @p_toDate and
            ' @Debug, differing in case from the other methods; each must still match a name this
            ' procedure declares.
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @p_receivable is an Int32, not a Boolean flag, so the caller's integer is passed through
        ' as given, or as NULL when it has no value.
        If ( p_receivable.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_receivable", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_receivable)
        Else
            db.AddParameter(dbCommand, "@p_receivable", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ( p_fromdate.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ( p_todate.HasValue ) THEN
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If ( debug.HasValue ) THEN
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout=ConfigManager.CommandTimeOut 
            Dim dataSetValue As DataSet
            ' Same execution split as the other methods: its own connection without a transaction,
            ' the transaction's connection otherwise.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A non-NULL @error overwrites the caller's [error]; a NULL one leaves it untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return DataSetValue
        Catch ex As Exception
            Throw ex
        Finally

            ' The Nothing and State checks stop Close being called on a missing or already closed
            ' connection.
            If transaction Is Nothing AndAlso nothing IsNot dbCommand.Connection AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Overloads Shared Function pr_x_GetManytoManyTransactionDetails(ByRef return_value As Nullable(Of Integer), batchid As Nullable(Of Integer), ismanytomany As Nullable(Of Integer), transactiontype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Declared with Overloads; forwards to the overload that takes a transaction and a
        ' connection string name, passing Nothing for both.
        Dim dataSetValue As DataSet = pr_x_GetManytoManyTransactionDetails(Nothing, return_value, batchid, ismanytomany, transactiontype, [error], debug, Nothing)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Overloads Shared Function pr_x_GetManytoManyTransactionDetails(ByRef return_value As Nullable(Of Integer), batchid As Nullable(Of Integer), ismanytomany As Nullable(Of Integer), transactiontype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Passes Nothing for the transaction and the caller's connection string name; batchid,
        ' ismanytomany and transactiontype are forwarded unchanged.
        Dim dataSetValue As DataSet = pr_x_GetManytoManyTransactionDetails(Nothing, return_value, batchid, ismanytomany, transactiontype, [error], debug, connectionStringName)

        Return DataSetValue
    End Function

    ''' <summary>
    '''    returns a dataset
    '''</summary>

    Public Overloads Shared Function pr_x_GetManytoManyTransactionDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), batchid As Nullable(Of Integer), ismanytomany As Nullable(Of Integer), transactiontype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet

        ' Passes the caller's transaction and Nothing for the connection string name, so the
        ' default name from ConfigManager is used.
        Dim dataSetValue As DataSet = pr_x_GetManytoManyTransactionDetails(transaction, return_value, batchid, ismanytomany, transactiontype, [error], debug, Nothing)

        Return DataSetValue
    End Function



End Class
