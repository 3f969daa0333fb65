Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances"

#Region "Overload 1"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances and returns all
        ' of its result sets in one DataSet. The return code and @error text are written back
        ' through the ByRef arguments. Pass Nothing as transaction to run on a connection of
        ' its own, and Nothing as connectionStringName to use the default database.
        Dim db As Database

        ' Nothing and an empty string both fall back to the configured default name. A name
        ' missing from configuration fails here, before any connection opens and outside the
        ' Try.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The name must match the database procedure exactly. Parameters are bound by their @
        ' names, so each name below must match the procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetBalanceConfirmationCertificatesForLoansAndAdvances")

        ' A ReturnValue parameter's own value is not sent. It only receives the procedure's
        ' integer result, so the caller's return_value has no effect on the call.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable without a value is passed as DBNull.Value so the procedure receives SQL
        ' NULL. Every optional input below follows the same pattern.
        If ((p_orgelementid.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_date.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_accounthead.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The message is sent as AnsiString, so it passes as non-Unicode text in both
        ' directions. The caller's current text is also sent in as the starting value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs a set size. Here 4000 is the most of the procedure's message
        ' that can come back, and longer text is cut to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000


        If ((debug.HasValue = True)) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on every call, so one setting governs all
            ' of these report procedures.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            If transaction Is Nothing Then
                ' Without a transaction, the library opens a connection for this one call and
                ' loads every result set into the DataSet before returning.
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction, the command runs on the transaction's connection, so
                ' that connection decides which database is used. The name chosen above only
                ' selects the Database object. Commit, rollback and disposal stay with the
                ' caller.
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return and output values are read only after ExecuteDataSet has loaded all
            ' result sets. If the value is DBNull, return_value keeps whatever the caller
            ' passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If the procedure leaves @error NULL, the caller's own string is kept. A caller
            ' that reuses the variable should clear it before the call so an earlier message
            ' is not mistaken for a new one.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return objDataSet
        Catch ex As Exception
            ' Any failure reaches the caller as an exception. The ByRef assignments come after
            ' execution, so on failure return_value and error still hold the caller's values.
            Throw ex
        Finally
            ' Only a call that opened its own connection closes it here. When a transaction is
            ' supplied, the connection belongs to the caller, and closing it would end the
            ' caller's transaction before commit or rollback. The State check skips a
            ' connection the library has already closed.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#End Region

#Region "pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks"

#Region "Overload 1"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction on the default connection string by passing Nothing for
        ' both.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 2"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction on the named connection string. A Nothing or empty name
        ' falls back to the default.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, connectionStringName)
        Return objDataSet
    End Function

#End Region

#Region "Overload 3"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction. Nothing for the name selects the default
        ' Database object, but the transaction's connection is the one actually used.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks(transaction, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 4"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks. The three shorter
        ' overloads all end here. The return code and @error text come back through the ByRef
        ' arguments, and any exception leaves them unchanged.
        Dim db As Database

        ' Nothing and an empty string both use the configured default. An unknown name fails
        ' here, before the Try.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetBalanceConfirmationForBankAccountsWithOtherBanks")

        ' Only receives the procedure's integer result; the value passed in is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If ((p_orgelementid.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_date.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_accounthead.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output strings need a set size. Any message longer than 4000 characters is cut to
        ' 4000.
        dbCommand.Parameters("@error").Size = 4000


        If ((debug.HasValue = True)) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                ' The transaction's connection decides the database. Commit, rollback and
                ' disposal stay with the caller.
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The value is read after all result sets are loaded. If it is DBNull,
            ' return_value keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If @error comes back NULL, the caller's earlier string is kept.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return objDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened itself. With a caller's transaction,
            ' the connection stays open so the caller can still commit or roll back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#End Region

#Region "pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate"

#Region "Overload 1"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestfrom">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestto">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByVal p_interestfrom As Nullable(Of Decimal), _
        ByVal p_interestto As Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction on the default connection string by passing Nothing for
        ' both.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate(Nothing, return_value, p_orgelementid, p_date, p_accounthead, p_interestfrom, p_interestto, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 2"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestfrom">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestto">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByVal p_interestfrom As Nullable(Of Decimal), _
        ByVal p_interestto As Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction on the named connection string. A Nothing or empty name
        ' falls back to the default.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate(Nothing, return_value, p_orgelementid, p_date, p_accounthead, p_interestfrom, p_interestto, [error], debug, connectionStringName)
        Return objDataSet
    End Function

#End Region

#Region "Overload 3"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestfrom">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestto">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByVal p_interestfrom As Nullable(Of Decimal), _
        ByVal p_interestto As Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction. Nothing for the name selects the default
        ' Database object, but the transaction's connection is the one actually used.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate(transaction, return_value, p_orgelementid, p_date, p_accounthead, p_interestfrom, p_interestto, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 4"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestfrom">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="p_interestto">A Decimal? that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByVal p_interestfrom As Nullable(Of Decimal), _
        ByVal p_interestto As Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate and filters by an optional
        ' rate range as well as org element, date and account head. The shorter overloads all
        ' end here, and the return code and @error text come back through the ByRef arguments.
        Dim db As Database

        ' Nothing and an empty string both use the configured default. An unknown name fails
        ' here, before the Try.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetBalanceDepositsAndAdvancesByInterestRate")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If ((p_orgelementid.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_date.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_accounthead.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The lower and upper rate bounds are sent separately, and either may be NULL. This
        ' code does not compare them, so any rule on their order is left to the procedure.
        If ((p_interestfrom.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_InterestFrom", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestfrom)
        Else
            db.AddParameter(dbCommand, "@p_InterestFrom", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Scale is set after either branch, so it also applies when the bound is NULL. Rates
        ' are sent with six decimal places: 8.5 goes as 8.500000, and digits past the sixth
        ' are not kept. The cast reaches Scale through IDbDataParameter.
        CType(dbCommand.Parameters("@p_InterestFrom"), IDbDataParameter).Scale = 6

        If ((p_interestto.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_InterestTo", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestto)
        Else
            db.AddParameter(dbCommand, "@p_InterestTo", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same six-decimal scale as the lower bound, so both ends of the range are sent alike.
        ' For example, 12.25 goes as 12.250000.
        CType(dbCommand.Parameters("@p_InterestTo"), IDbDataParameter).Scale = 6

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Any message longer than 4000 characters is cut to 4000.
        dbCommand.Parameters("@error").Size = 4000


        If ((debug.HasValue = True)) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                ' The transaction's connection decides the database. Commit, rollback and
                ' disposal stay with the caller.
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' If the value is DBNull, return_value keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If @error comes back NULL, the caller's earlier string is kept.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return objDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened itself. With a caller's transaction,
            ' the connection stays open for the caller to commit or roll back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#End Region

#Region "pr_ms_r_GetClassificationOfLoansAndAdvances"

#Region "Overload 1"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvances( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction on the default connection string by passing Nothing for
        ' both.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetClassificationOfLoansAndAdvances(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 2"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvances( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction on the named connection string. A Nothing or empty name
        ' falls back to the default.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetClassificationOfLoansAndAdvances(Nothing, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, connectionStringName)
        Return objDataSet
    End Function

#End Region

#Region "Overload 3"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvances( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction. Nothing for the name selects the default
        ' Database object, but the transaction's connection is the one actually used.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetClassificationOfLoansAndAdvances(transaction, return_value, p_orgelementid, p_date, p_accounthead, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 4"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="p_accounthead">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvances.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvances( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByVal p_accounthead As Nullable(Of Integer), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_ms_r_GetClassificationOfLoansAndAdvances. The three shorter overloads all
        ' end here. The return code and @error text come back through the ByRef arguments, and
        ' any exception leaves them unchanged.
        Dim db As Database

        ' Nothing and an empty string both use the configured default. An unknown name fails
        ' here, before the Try.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetClassificationOfLoansAndAdvances")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If ((p_orgelementid.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_date.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_accounthead.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounthead)
        Else
            db.AddParameter(dbCommand, "@p_AccountHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Any message longer than 4000 characters is cut to 4000.
        dbCommand.Parameters("@error").Size = 4000


        If ((debug.HasValue = True)) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                ' The transaction's connection decides the database. Commit, rollback and
                ' disposal stay with the caller.
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' If the value is DBNull, return_value keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If @error comes back NULL, the caller's earlier string is kept.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return objDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened itself. With a caller's transaction,
            ' the connection stays open for the caller to commit or roll back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#End Region

#Region "pr_ms_r_GetClassificationOfLoansAndAdvancesData"

#Region "Overload 1"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesData( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs without a transaction on the default connection string by passing Nothing for
        ' both.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetClassificationOfLoansAndAdvancesData(Nothing, return_value, p_orgelementid, p_date, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 2"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.
    ''' </summary>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesData( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs without a transaction on the named connection string. A Nothing or empty name
        ' falls back to the default.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetClassificationOfLoansAndAdvancesData(Nothing, return_value, p_orgelementid, p_date, [error], debug, connectionStringName)
        Return objDataSet
    End Function

#End Region

#Region "Overload 3"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>        
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesData( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction. Nothing for the name selects the default
        ' Database object, but the transaction's connection is the one actually used.
        Dim objDataSet As DataSet = SqlStoredProcedureExecutor.pr_ms_r_GetClassificationOfLoansAndAdvancesData(transaction, return_value, p_orgelementid, p_date, [error], debug, Nothing)
        Return objDataSet
    End Function

#End Region

#Region "Overload 4"
    ''' <summary>
    ''' Wrapper method for the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction used to execute the command.</param>
    ''' <param name="return_value">An Integer that holds the return value of the stored procedure.</param>
    ''' <param name="p_orgelementid">An Integer that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="p_date">A DateTime? that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="error">A String that is a input-output parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="debug">A Boolean that is an input parameter to the stored procedure pr_ms_r_GetClassificationOfLoansAndAdvancesData.</param>
    ''' <param name="connectionStringName">The connectionStringName to be used for executing the command.</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_ms_r_GetClassificationOfLoansAndAdvancesData( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_date As Nullable(Of Date), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_ms_r_GetClassificationOfLoansAndAdvancesData. The three shorter overloads
        ' all end here. The return code and @error text come back through the ByRef arguments,
        ' and any exception leaves them unchanged.
        Dim db As Database

        ' Nothing and an empty string both use the configured default. An unknown name fails
        ' here, before the Try.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This procedure takes only an org element and a date; no account head parameter is
        ' sent.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_ms_r_GetClassificationOfLoansAndAdvancesData")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If ((p_orgelementid.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If ((p_date.HasValue = True)) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Any message longer than 4000 characters is cut to 4000.
        dbCommand.Parameters("@error").Size = 4000


        If ((debug.HasValue = True)) Then
            ' This procedure's flag is passed as @Debug, while the other procedures here use
            ' @debug. Keep the name as this procedure declares it.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(dbCommand)
            Else
                ' The transaction's connection decides the database. Commit, rollback and
                ' disposal stay with the caller.
                objDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' If the value is DBNull, return_value keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If @error comes back NULL, the caller's earlier string is kept.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return objDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened itself. With a caller's transaction,
            ' the connection stays open for the caller to commit or roll back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#End Region


End Class
