#Region "Imports"

Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_GetDailyDepositMaturity"

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDailyDepositMaturity' that accepts 8 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="p_installmentamount">Nullable Decimal Value</param>
    ''' <param name="p_depositdate">Nullable DateTime</param>
    ''' <param name="p_period">Nullable Integer Value</param>
    ''' <param name="p_depositunit">Nullable Integer Value</param>
    ''' <param name="p_interestrate">Nullable Decimal Value</param>
    ''' <param name="p_out_maturityamount">Nullable Decimal Value</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDailyDepositMaturity(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_installmentamount As Nullable(Of Decimal), ByVal p_depositdate As Nullable(Of DateTime), ByVal p_period As Nullable(Of Integer), ByVal p_depositunit As Nullable(Of Integer), ByVal p_interestrate As Nullable(Of Decimal), ByRef p_out_maturityamount As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. Any other
        ' name must exist in the connection string configuration, or CreateDatabase fails
        ' before a command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are bound by name, so every name added below must match the procedure's
        ' declaration exactly. A misspelled name reaches the server as an unknown parameter.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDailyDepositMaturity")
        ' A ReturnValue parameter ignores the value it is given, so whatever return_value
        ' holds on entry is never sent; it is only written back after the call.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is sent as DBNull.Value when it has no value. A parameter whose
        ' Value is Nothing is treated as not supplied, which is not the same as SQL NULL.
        If p_installmentamount IsNot Nothing Then
            ' DbType.Currency maps to the SQL money type, which holds four decimal places.
            db.AddParameter(dbCommand, "@p_InstallmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
        Else
            db.AddParameter(dbCommand, "@p_InstallmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_depositdate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_DepositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositdate)
        Else
            db.AddParameter(dbCommand, "@p_DepositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_period IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_Period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
        Else
            db.AddParameter(dbCommand, "@p_Period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_depositunit IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_DepositUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositunit)
        Else
            db.AddParameter(dbCommand, "@p_DepositUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_interestrate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Scale is set after the value is added, so it applies whether a rate or DBNull was
        ' supplied. It fixes the rate at two decimal places: 7.25 reaches the procedure
        ' unchanged, but 7.125 does not reach it as 7.125.
        CType(dbCommand.Parameters("@p_InterestRate"), IDbDataParameter).Scale = CType(2, Byte)
        ' The maturity amount is InputOutput, so the caller's current value is sent to the
        ' procedure as well as read back from it.
        db.AddParameter(dbCommand, "@p_out_MaturityAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_maturityamount)
        ' [error] is InputOutput as well: its content on entry is sent to the procedure. After
        ' the call it is replaced only when the procedure returns a non-NULL value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An InputOutput string with no explicit size gets a buffer sized from the value sent
        ' in. A Nothing or short [error] would then cut off the message the procedure writes
        ' back, so the size is set to 4000 characters whatever [error] holds on entry.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout applies to every call. If the procedure runs past it, an exception
            ' is raised from ExecuteDataSet and none of the ByRef outputs are copied back.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            ' Without a transaction, the command runs on a connection of its own from db,
            ' outside any caller transaction. With one, it runs on the transaction's
            ' connection and is part of its commit or rollback. In that case
            ' connectionStringName only decides which Database object is built, not which
            ' connection the command uses.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has returned,
            ' because the provider fills them in once the result sets have been read. When a
            ' value comes back as DBNull, the ByRef argument keeps whatever it held before the
            ' call. A caller that reuses the same variable across calls should clear it first
            ' if a NULL result must be told apart from a previous one.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, and this assignment converts it implicitly
                ' to Nullable(Of Integer), which compiles only with Option Strict Off. A value
                ' that cannot be converted throws here, after the procedure has already run.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_MaturityAmount")) Then
                p_out_maturityamount = db.GetParameterValue(dbCommand, "@p_out_MaturityAmount")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' The DataSet holds one table per result set the procedure returns. The output
            ' parameters travel only through the ByRef arguments, not through the DataSet.
            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction, the connection belongs to the caller and must stay open for
            ' later commands and for the commit or rollback. It is therefore closed only when
            ' this call ran on its own connection. The Nothing and State checks cover a
            ' command that carries no connection or an already closed one by this point.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDailyDepositProduct' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDailyDepositProduct(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs with no transaction and the default connection string, so the call always uses
        ' a connection of its own.
        Return pr_x_GetDailyDepositProduct(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDailyDepositProduct' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDailyDepositProduct(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction here: a Nothing or empty connectionStringName still falls back to the
        ' configured default.
        Return pr_x_GetDailyDepositProduct(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDailyDepositProduct' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDailyDepositProduct(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction and passes Nothing for the name, so the default
        ' Database object is built.
        Return pr_x_GetDailyDepositProduct(transaction, return_value, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDailyDepositProduct' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDailyDepositProduct(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same flow as pr_x_GetDailyDepositMaturity, with only the return value, [error] and
        ' debug as parameters.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDailyDepositProduct")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sized explicitly for the same reason as in pr_x_GetDailyDepositMaturity: otherwise
        ' the returned message would be limited to the length of the value sent in.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A DBNull result leaves the caller's return_value and [error] as they were before
            ' the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closed only when no transaction was given; a caller's transaction keeps its
            ' connection open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDepreciationDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDepreciationDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' No transaction and the default connection string.
        Return pr_x_GetDepreciationDetails(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDepreciationDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDepreciationDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_GetDepreciationDetails(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDepreciationDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDepreciationDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction and uses the default connection string name.
        Return pr_x_GetDepreciationDetails(transaction, return_value, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDepreciationDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDepreciationDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same flow as pr_x_GetDepreciationDetails's sibling methods: the return value,
        ' [error] and debug are the only parameters.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDepreciationDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' This procedure's parameters are spelled "@Error" and "@Debug" with capitals. The Add
        ' calls, the Size line and the GetParameterValue lookup must all keep that same
        ' spelling.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without an explicit size, a Nothing or short [error] would cap the length of the
        ' message read back.
        dbCommand.Parameters("@Error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A DBNull result leaves the caller's [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = db.GetParameterValue(dbCommand, "@Error")
            End If
            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closed only when this call opened its own connection.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBatchAmount' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="p_batchnumber">Nullable Integer Value</param>
    ''' <param name="p_transactiontype">Nullable Integer Value</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDlyClntBatchAmount(ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' No transaction and the default connection string. The batch number, transaction type
        ' and date are passed through as given.
        Return pr_x_GetDlyClntBatchAmount(Nothing, return_value, p_batchnumber, p_transactiontype, p_transactiondate, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBatchAmount' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="p_batchnumber">Nullable Integer Value</param>
    ''' <param name="p_transactiontype">Nullable Integer Value</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDlyClntBatchAmount(ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction; a Nothing or empty name falls back to the default connection string.
        Return pr_x_GetDlyClntBatchAmount(Nothing, return_value, p_batchnumber, p_transactiontype, p_transactiondate, [error], debug, connectionStringName)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBatchAmount' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="p_batchnumber">Nullable Integer Value</param>
    ''' <param name="p_transactiontype">Nullable Integer Value</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDlyClntBatchAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction with the default connection string name.
        Return pr_x_GetDlyClntBatchAmount(transaction, return_value, p_batchnumber, p_transactiontype, p_transactiondate, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBatchAmount' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="p_batchnumber">Nullable Integer Value</param>
    ''' <param name="p_transactiontype">Nullable Integer Value</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDlyClntBatchAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Builds the call to pr_x_GetDlyClntBatchAmount. Batch number, transaction type and
        ' date are each sent as NULL when they have no value.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDlyClntBatchAmount")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_batchnumber IsNot Nothing Then
            ' The names here carry a "p_" prefix, while pr_x_GetDlyClntBtTranDet takes the
            ' same-looking inputs without one. Each name follows its own procedure's
            ' declaration, so the two must not be aligned.
            db.AddParameter(dbCommand, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchnumber)
        Else
            db.AddParameter(dbCommand, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactiontype IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactiondate IsNot Nothing Then
            ' DbType.DateTime sends the full date and time. Any time part in p_transactiondate
            ' reaches the procedure along with the date.
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sized so the returned message is not limited by the length of the value sent in.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Read after the result sets are filled. A DBNull result leaves the caller's value
            ' as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closed only when no transaction was given.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBtTranDet' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="batchnumber">Nullable Integer Value</param>
    ''' <param name="transactiontype">Nullable Integer Value</param>
    ''' <param name="transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDlyClntBtTranDet(ByRef return_value As Nullable(Of Integer), ByVal batchnumber As Nullable(Of Integer), ByVal transactiontype As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' No transaction and the default connection string.
        Return pr_x_GetDlyClntBtTranDet(Nothing, return_value, batchnumber, transactiontype, transactiondate, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBtTranDet' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="batchnumber">Nullable Integer Value</param>
    ''' <param name="transactiontype">Nullable Integer Value</param>
    ''' <param name="transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDlyClntBtTranDet(ByRef return_value As Nullable(Of Integer), ByVal batchnumber As Nullable(Of Integer), ByVal transactiontype As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction; a Nothing or empty name falls back to the default connection string.
        Return pr_x_GetDlyClntBtTranDet(Nothing, return_value, batchnumber, transactiontype, transactiondate, [error], debug, connectionStringName)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBtTranDet' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="batchnumber">Nullable Integer Value</param>
    ''' <param name="transactiontype">Nullable Integer Value</param>
    ''' <param name="transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Shared Function pr_x_GetDlyClntBtTranDet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal batchnumber As Nullable(Of Integer), ByVal transactiontype As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction with the default connection string name.
        Return pr_x_GetDlyClntBtTranDet(transaction, return_value, batchnumber, transactiontype, transactiondate, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDlyClntBtTranDet' that accepts 5 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="batchnumber">Nullable Integer Value</param>
    ''' <param name="transactiontype">Nullable Integer Value</param>
    ''' <param name="transactiondate">Nullable DateTime</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Function pr_x_GetDlyClntBtTranDet(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal batchnumber As Nullable(Of Integer), ByVal transactiontype As Nullable(Of Integer), ByVal transactiondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Builds the call to pr_x_GetDlyClntBtTranDet. Its inputs are named without the "p_"
        ' prefix, as that procedure declares them.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDlyClntBtTranDet")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If batchnumber IsNot Nothing Then
            ' Sent by name, so "@batchNumber", "@transactionType" and "@transactionDate" must
            ' match the procedure exactly.
            db.AddParameter(dbCommand, "@batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, batchnumber)
        Else
            db.AddParameter(dbCommand, "@batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If transactiontype IsNot Nothing Then
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype)
        Else
            db.AddParameter(dbCommand, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If transactiondate IsNot Nothing Then
            ' The full date and time are sent, including any time part of transactiondate.
            db.AddParameter(dbCommand, "@transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, transactiondate)
        Else
            db.AddParameter(dbCommand, "@transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sized so the returned message is not limited by the length of the value sent in.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A DBNull result leaves the caller's return_value and [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closed only when no transaction was given; otherwise the caller's connection
            ' stays open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDormantTransferDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Overloads Shared Function pr_x_GetDormantTransferDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' No transaction and the default connection string.
        Return pr_x_GetDormantTransferDetails(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDormantTransferDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <param name="connectionStringName">If empty/null, will take the default connection string name provided in ConnectionStrings(Constants).config/param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    Public Overloads Shared Function pr_x_GetDormantTransferDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction; a Nothing or empty name falls back to the default connection string.
        Return pr_x_GetDormantTransferDetails(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' Project	 : Bank
    ''' Class	 : SqlStoredProcedureExecutor
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method execute the sp 'pr_x_GetDormantTransferDetails' that accepts 2 parameters and returns a dataset.
    ''' </summary>
    ''' <param name="transaction">Transaction Object</param>
    ''' <param name="return_value">Nullable Integer</param>
    ''' <param name="error">Dim as String</param>
    ''' <param name="debug">Nullable Boolean Value</param>
    ''' <returns>System.Data.DataSet</returns>
    ''' -----------------------------------------------------------------------------
    '''
    Public Overloads Shared Function pr_x_GetDormantTransferDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passes Nothing for the name, so the default Database object is used together with
        ' the caller's transaction.
        Return pr_x_GetDormantTransferDetails(transaction, return_value, [error], debug, Nothing)

    End Function

#End Region


End Class
