' Exposes several database stored procedures as shared functions that return the procedure's
' result sets in a DataSet. For a procedure, the shorter overloads fill in Nothing for the
' transaction, the connection string name, or both, and pass the call to the overload that takes
' both. That overload picks the database, builds the command with a return-status slot, the
' inputs, an @error text and a debug flag, runs it, and copies the output values back into the
' caller's ByRef arguments. Nullable inputs without a value are sent as DBNull rather than left
' out. When a transaction is supplied the command runs inside it and its connection is left to the
' caller; otherwise a connection still open afterwards is closed.
Imports System.Data.Common
Imports AdDataAccessComponent
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data




Partial Public Class SqlStoredProcedureExecutor

  ''' <summary>
  ''' Runs pr_b_GetSavingInterestChartDetailRecord for one chart id and returns its result sets.
  ''' return_value and [error] are written only after execution succeeds, so if the call throws,
  ''' both keep whatever the caller passed in.
  ''' </summary>
  Public Overloads Shared Function pr_b_GetSavingInterestChartDetailRecord(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_savinginterestchartid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' The Database chosen here decides the connection for the whole call; the shorter
        ' overloads pass Nothing for the name, so they end up on the configured default.
        Dim database As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command runs the stored procedure with exactly this name, and the parameters added
        ' below are matched to it by name.
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_b_GetSavingInterestChartDetailRecord")

        ' Registered as a ReturnValue slot: the procedure's integer return status is placed here
        ' after execution and read back further down.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing id is still sent, as NULL, so the procedure sees the parameter in both cases;
        ' for example, Nothing sends NULL while 12 sends 12.
        If p_savinginterestchartid.HasValue Then
        database.AddParameter(dbCommand, "@p_savingInterestChartId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_savinginterestchartid)
        Else
        database.AddParameter(dbCommand, "@p_savingInterestChartId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput: the caller's current [error] text goes in, and whatever the procedure
        ' leaves in @error comes back out after execution.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size sets the output buffer for @error, so at most 4000 characters of text from the
        ' procedure can come back through it.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
        database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
        database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and is set before either execution branch, so
            ' runs inside and outside a transaction share the same limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             Dim returnDataSet As  DataSet
            ' Without a transaction the library opens and releases its own connection; with one,
            ' the command is run on the transaction's connection so it joins the caller's unit of
            ' work.
            If transaction Is Nothing Then
                returnDataSet = database.ExecuteDataSet(dbCommand)
            Else
            returnDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are only available once ExecuteDataSet has returned. A DBNull status
            ' leaves the caller's prior value in place; for example, a caller that passed 5 still
            ' sees 5.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' [error] is overwritten only when the procedure leaves a non-null text in @error;
            ' otherwise the caller's original text is kept.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            ' Any failure propagates to the caller after the Finally block runs, with neither
            ' ByRef output updated.
            Throw ex
        Finally
            ' Only connections the call owns are closed: a transaction's connection belongs to the
            ' caller, and closing it would break that transaction. AndAlso short-circuits, so
            ' State is not read when Connection is Nothing.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

  ''' <summary>
  ''' Simplest form: no transaction and the configured connection, which means passing Nothing for
  ''' both to the full overload. The ByRef return_value and [error] are forwarded, so the values the
  ''' procedure writes reach this caller.
  ''' </summary>
  Public Shared Function pr_b_GetSbCaRdAccClosingDet(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSbCaRdAccClosingDet(Nothing, return_value, p_accountid, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Same as above but against a named connection string; an empty or Nothing name still falls back
  ''' to the configured default in the full overload.
  ''' </summary>
  Public Shared Function pr_b_GetSbCaRdAccClosingDet(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSbCaRdAccClosingDet(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
        Return resultSet
    End Function


  ''' <summary>
  ''' Runs inside the caller's transaction; the connection name is Nothing, so the Database comes
  ''' from configuration, but the command itself runs on the transaction's connection.
  ''' </summary>
  Public Shared Function pr_b_GetSbCaRdAccClosingDet(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSbCaRdAccClosingDet(transaction, return_value, p_accountid, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Runs pr_b_GetSbCaRdAccClosingDet for one account id and returns the result sets, following the
  ''' same build, execute and read-back order as the other full overloads in this class.
  ''' </summary>
  Public Shared Function pr_b_GetSbCaRdAccClosingDet(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim database As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_b_GetSbCaRdAccClosingDet")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_accountid = 42 sends 42, and Nothing sends NULL; the parameter is added
        ' in either case.
        If p_accountid.HasValue Then
        database.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
        database.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] text is the input half of this parameter, so a stale message passed
        ' in reaches the procedure unless the caller clears it first.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is assigned inside the Try, so a failure while setting it is still
            ' followed by the connection check in Finally.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             Dim returnDataSet As  DataSet
            If transaction Is Nothing Then
                returnDataSet = database.ExecuteDataSet(dbCommand)
            Else
            returnDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Both outputs are read only after execution; reading them earlier would give the
            ' values that were sent in, not the procedure's.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' When the caller passed a transaction, nothing is closed here, and ending that
            ' transaction remains the caller's job.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

  ''' <summary>
  ''' No transaction and the configured connection; the six scheme inputs are passed through in the
  ''' same order the full overload expects.
  ''' </summary>
  Public Shared Function pr_b_GetSchemeByAmountAndPeriod(ByRef return_value As Nullable(Of Integer), ByVal p_depositamount As Nullable(Of Decimal)  , ByVal p_depositperiod As Nullable(Of Integer)  , ByVal p_periodunit As Nullable(Of Integer)  , ByVal p_depositdate As Nullable(Of Date)  , ByVal p_extrainterestrate As Nullable(Of Decimal)  , ByVal p_isfd As Nullable(Of Boolean)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSchemeByAmountAndPeriod(Nothing, return_value, p_depositamount, p_depositperiod, p_periodunit, p_depositdate, p_extrainterestrate, p_isfd, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Named connection, no transaction; the argument order after return_value must match the full
  ''' overload, because all the inputs are positional.
  ''' </summary>
  Public Shared Function pr_b_GetSchemeByAmountAndPeriod(ByRef return_value As Nullable(Of Integer), ByVal p_depositamount As Nullable(Of Decimal)  , ByVal p_depositperiod As Nullable(Of Integer)  , ByVal p_periodunit As Nullable(Of Integer)  , ByVal p_depositdate As Nullable(Of Date)  , ByVal p_extrainterestrate As Nullable(Of Decimal)  , ByVal p_isfd As Nullable(Of Boolean)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSchemeByAmountAndPeriod(Nothing, return_value, p_depositamount, p_depositperiod, p_periodunit, p_depositdate, p_extrainterestrate, p_isfd, [error], debug, connectionStringName)
        Return resultSet
    End Function


  ''' <summary>
  ''' Inside the caller's transaction, using the configured connection name for the Database object.
  ''' </summary>
  Public Shared Function pr_b_GetSchemeByAmountAndPeriod(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_depositamount As Nullable(Of Decimal)  , ByVal p_depositperiod As Nullable(Of Integer)  , ByVal p_periodunit As Nullable(Of Integer)  , ByVal p_depositdate As Nullable(Of Date)  , ByVal p_extrainterestrate As Nullable(Of Decimal)  , ByVal p_isfd As Nullable(Of Boolean)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSchemeByAmountAndPeriod(transaction, return_value, p_depositamount, p_depositperiod, p_periodunit, p_depositdate, p_extrainterestrate, p_isfd, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Runs pr_b_GetSchemeByAmountAndPeriod with six typed inputs and returns its result sets. Any of
  ''' the inputs may be Nothing and is then sent as NULL, so the procedure gets its full parameter
  ''' list on every call.
  ''' </summary>
  Public Shared Function pr_b_GetSchemeByAmountAndPeriod(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_depositamount As Nullable(Of Decimal)  , ByVal p_depositperiod As Nullable(Of Integer)  , ByVal p_periodunit As Nullable(Of Integer)  , ByVal p_depositdate As Nullable(Of Date)  , ByVal p_extrainterestrate As Nullable(Of Decimal)  , ByVal p_isfd As Nullable(Of Boolean)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim database As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_b_GetSchemeByAmountAndPeriod")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The amount is declared as Currency, so a value such as 2500.75 travels as a money value
        ' rather than a general decimal.
        If p_depositamount.HasValue Then
        database.AddParameter(dbCommand, "@p_DepositAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_depositamount)
        Else
        database.AddParameter(dbCommand, "@p_DepositAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The period and its unit are sent separately, so a period of 6 is sent as 6 together with
        ' whatever unit code the caller supplies.
        If p_depositperiod.HasValue Then
        database.AddParameter(dbCommand, "@p_DepositPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositperiod)
        Else
        database.AddParameter(dbCommand, "@p_DepositPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_periodunit.HasValue Then
        database.AddParameter(dbCommand, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
        Else
        database.AddParameter(dbCommand, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The deposit date is sent as DateTime, so any time-of-day part in the value is sent along
        ' with it.
        If p_depositdate.HasValue Then
        database.AddParameter(dbCommand, "@p_DepositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositdate)
        Else
        database.AddParameter(dbCommand, "@p_DepositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the amount, the extra rate is declared as plain Decimal, and its scale is set
        ' separately below.
        If p_extrainterestrate.HasValue Then
        database.AddParameter(dbCommand, "@p_ExtraInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_extrainterestrate)
        Else
        database.AddParameter(dbCommand, "@p_ExtraInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Set after the If so it covers both the value and the DBNull branch. The lookup by name
        ' needs the parameter to exist already. A scale of 2 declares two digits after the decimal
        ' point, so 0.25 fits as given.
        CType(dbCommand.Parameters("@p_ExtraInterestRate"), IDbDataParameter).Scale = CType(2, Byte)
        ' The flag is sent as Boolean, or as NULL when the caller leaves it unset.
        If p_isfd.HasValue Then
        database.AddParameter(dbCommand, "@p_isFd", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isfd)
        Else
        database.AddParameter(dbCommand, "@p_isFd", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is added after all the business inputs and before debug, the same order the other
        ' procedures in this class use.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The configured timeout covers the whole execution, including filling every result
            ' set into the DataSet.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             Dim returnDataSet As  DataSet
            ' The transaction test picks the overload: without a transaction the library manages
            ' the connection, and with one the command runs on the caller's connection.
            If transaction Is Nothing Then
                returnDataSet = database.ExecuteDataSet(dbCommand)
            Else
            returnDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The status is cast to Nullable(Of Integer) only when it is not DBNull, so a missing
            ' status never overwrites the caller's value with Nothing.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                ' The text comes back from the 4000-character buffer that was set when @error was
                ' added.
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule applies as in the other procedures: connections are closed
            ' only for calls made without a transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

  ''' <summary>
  ''' No transaction and the configured connection; the account id, date and org element id go to
  ''' the full overload unchanged.
  ''' </summary>
  Public Shared Function pr_b_GetSpecialInstruction(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByVal p_date As Nullable(Of Date)  , ByVal p_orgelementid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSpecialInstruction(Nothing, return_value, p_accountid, p_date, p_orgelementid, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Named connection, no transaction; Nothing or an empty name lands on the configured default.
  ''' </summary>
  Public Shared Function pr_b_GetSpecialInstruction(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByVal p_date As Nullable(Of Date)  , ByVal p_orgelementid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSpecialInstruction(Nothing, return_value, p_accountid, p_date, p_orgelementid, [error], debug, connectionStringName)
        Return resultSet
    End Function


  ''' <summary>
  ''' Inside the caller's transaction, with the Database built from the configured connection name.
  ''' </summary>
  Public Shared Function pr_b_GetSpecialInstruction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByVal p_date As Nullable(Of Date)  , ByVal p_orgelementid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSpecialInstruction(transaction, return_value, p_accountid, p_date, p_orgelementid, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Runs pr_b_GetSpecialInstruction for an account, a date and an org element id, and returns the
  ''' result sets. The three inputs are independent, so any combination of them may be NULL.
  ''' </summary>
  Public Shared Function pr_b_GetSpecialInstruction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer)  , ByVal p_date As Nullable(Of Date)  , ByVal p_orgelementid As Nullable(Of Integer)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim database As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_b_GetSpecialInstruction")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, an account id of 7 with no org element id sends 7 and NULL.
        If p_accountid.HasValue Then
        database.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
        database.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The date is sent as DateTime, or as NULL when no date is given.
        If p_date.HasValue Then
        database.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
        database.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
        database.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
        database.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The 4000-character size is set on the line after the add, so the buffer is in place
        ' before execution.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set before execution and applies to this single call only.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             Dim returnDataSet As  DataSet
            ' Nothing as the transaction selects the form where the library handles the connection
            ' itself.
            If transaction Is Nothing Then
                returnDataSet = database.ExecuteDataSet(dbCommand)
            Else
            returnDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value is written only when the procedure produced a non-null status.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when it is still open and the call owns it, which
            ' avoids closing one that the library has already released.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

  ''' <summary>
  ''' No transaction and the configured connection; the from and to dates pass straight through.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumExp(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSumPLSumExp(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Named connection, no transaction.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumExp(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSumPLSumExp(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return resultSet
    End Function


  ''' <summary>
  ''' Inside the caller's transaction, using the configured connection name.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumExp(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSumPLSumExp(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Runs pr_b_GetSumPLSumExp over a date range and returns the result sets. Either bound may be
  ''' Nothing and is then sent as NULL; this code does not check that from is before to.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumExp(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim database As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_b_GetSumPLSumExp")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each bound is handled on its own, so a from date with no to date sends the date and
        ' NULL.
        If p_fromdate.HasValue Then
        database.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
        database.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
        database.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
        database.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is added here after the dates, in the same position as in the other procedures.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
        database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The configured timeout applies before either execution path.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
             Dim returnDataSet As  DataSet
            ' Outside a transaction, the library opens and closes the connection for this single
            ' call.
            If transaction Is Nothing Then
                returnDataSet = database.ExecuteDataSet(dbCommand)
            Else
            returnDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The status is read once execution is done, and a DBNull status leaves the caller's
            ' value unchanged.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' [error] is replaced only by a non-null message from the procedure.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction keeps its connection open; only a connection this call owns
            ' is closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

  ''' <summary>
  ''' No transaction and the configured connection: both are passed as Nothing, together with the
  ''' date range.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumIncome(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSumPLSumIncome(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return resultSet
    End Function


  ''' <summary>
  ''' Named connection, no transaction; the dates and ByRef outputs are forwarded unchanged.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumIncome(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSumPLSumIncome(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return resultSet
    End Function


  ''' <summary>
  ''' Inside the caller's transaction, with Nothing for the name so the configured connection string
  ''' is used.
  ''' </summary>
  Public Shared Function pr_b_GetSumPLSumIncome(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date)  , ByVal p_todate As Nullable(Of Date)  , ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Dim resultSet As DataSet = pr_b_GetSumPLSumIncome(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return resultSet
    End Function


End Class
