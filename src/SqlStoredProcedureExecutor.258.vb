Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_StationaryChargesCalculation"
    '/// <summary>
    '/// Invokes pr_x_StationaryChargesCalculation stored procedure.
    '/// <param name="transaction">Transaction object in which stored procedure will run.</param>
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_stationarycharge">Input parameter.</param>
    '/// <param name="p_remarks">Input parameter.</param>
    '/// <param name="p_userid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <param name="connectionStringName">connectionStringName will determine which database to connect.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StationaryChargesCalculation(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_stationarycharge As Global.System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' An empty or Nothing name falls back to the configured default connection name. A name
        ' that is absent from configuration fails here, before any parameter is built.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is a stored procedure call, so SqlClient matches parameters to the procedure
        ' by name. Each name below must equal the procedure's declared parameter, but the order in
        ' which they are added does not matter.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_StationaryChargesCalculation")
        ' For a ReturnValue parameter the value passed here is never sent to the server. The
        ' parameter only receives the procedure's integer return code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing value is sent as an explicit SQL NULL rather than left out, so a default
        ' declared on the procedure parameter does not apply. The same rule holds for every
        ' optional input below.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_stationarycharge.HasValue = True Then
            ' The charge goes as DbType.Currency, which SqlClient sends as money with four decimal
            ' places. The stock penalty rate, by contrast, goes as Decimal.
            db.AddParameter(dbCommand, "@p_stationaryCharge", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_stationarycharge)
        Else
            db.AddParameter(dbCommand, "@p_stationaryCharge", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not p_remarks Is Nothing Then
            db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after adding because the call above passes none. It applies to both
        ' branches, and remarks longer than 200 characters are cut to 200 when sent.
        dbCommand.Parameters("@p_remarks").Size = 200

        If p_userid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The parameter is InputOutput, so the caller's current error text is sent to the
        ' procedure as well as read back from it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The explicit size fixes how much text can come back: up to 4000 characters, whatever the
        ' length or absence of the incoming value.
        dbCommand.Parameters("@error").Size = 4000

        ' An absent debug flag reaches the procedure as NULL, which is distinct from False.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The timeout comes from ConfigManager rather than the provider default of 30 seconds.
        Try
            'Can be adjusted according to needs
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSetFromStoredProcedure As DataSet
            ' With no transaction, the library opens and closes its own connection, and the
            ' Finally block closes only that kind of connection. With a transaction, the command
            ' runs on that transaction's connection, and the connection, commit and rollback stay
            ' with the caller.
            If (transaction Is Nothing) Then
                'Make actual call to the stored procedure with connection
                dataSetFromStoredProcedure = db.ExecuteDataSet(dbCommand)
            Else
                ' Execute the stored procedure as part of the supplied transaction
                dataSetFromStoredProcedure = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has consumed every result set,
            ' which is when ADO.NET fills them in. A NULL from the procedure leaves the caller's
            ' variable as it was, so error text passed in can survive a call that sets no error of
            ' its own.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' This assignment converts from Object implicitly, which compiles only with Option
                ' Strict Off.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' The tables are named Table, Table1 and so on in result order, so callers find them
            ' by position.
            Return dataSetFromStoredProcedure
        Catch ex As Exception
            ' On any failure, return_value and error keep the values the caller passed in, because
            ' they are assigned only after a successful execution.
            Throw ex
        Finally
            'Implicitly close connection
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
        End Try
    End Function

#End Region


#Region "pr_x_StationaryChargesPosting"
    '/// <summary>
    '/// Invokes pr_x_StationaryChargesPosting stored procedure.
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_incomeaccountheadid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StationaryChargesPosting(ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_incomeaccountheadid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Runs outside any transaction on the default configured connection, because Nothing is
        ' passed for both.
        Dim dataSet As DataSet = pr_x_StationaryChargesPosting(Nothing, return_value, p_orgelementid, p_accountheadid, p_fromdate, p_todate, p_passofficer, p_incomeaccountheadid, [error], debug, Nothing)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StationaryChargesPosting stored procedure.
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_incomeaccountheadid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <param name="connectionStringName">connectionStringName will determine which database to connect.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StationaryChargesPosting(ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_incomeaccountheadid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs outside any transaction on the named connection. An empty name also selects the
        ' default.
        Dim dataSet As DataSet = pr_x_StationaryChargesPosting(Nothing, return_value, p_orgelementid, p_accountheadid, p_fromdate, p_todate, p_passofficer, p_incomeaccountheadid, [error], debug, connectionStringName)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StationaryChargesPosting stored procedure.
    '/// <param name="transaction">Transaction object in which stored procedure will run.</param>
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_incomeaccountheadid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StationaryChargesPosting(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_incomeaccountheadid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction. Nothing as the name makes the command be built against
        ' the default configured database.
        Dim dataSet As DataSet = pr_x_StationaryChargesPosting(transaction, return_value, p_orgelementid, p_accountheadid, p_fromdate, p_todate, p_passofficer, p_incomeaccountheadid, [error], debug, Nothing)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StationaryChargesPosting stored procedure.
    '/// <param name="transaction">Transaction object in which stored procedure will run.</param>
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_incomeaccountheadid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <param name="connectionStringName">connectionStringName will determine which database to connect.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StationaryChargesPosting(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_incomeaccountheadid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same connection fallback as in pr_x_StationaryChargesCalculation: an empty or Nothing
        ' name uses the configured default.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_StationaryChargesPosting")
        ' Only receives the return code; the value passed in is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_fromdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_passofficer.HasValue = True Then
            db.AddParameter(dbCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(dbCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_incomeaccountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_incomeAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_incomeaccountheadid)
        Else
            db.AddParameter(dbCommand, "@p_incomeAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' InputOutput, so the caller's error text is sent in. The 4000-character size bounds what
        ' comes back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            'Can be adjusted according to needs
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSetFromStoredProcedure As DataSet
            If (transaction Is Nothing) Then
                'Make actual call to the stored procedure with connection
                dataSetFromStoredProcedure = db.ExecuteDataSet(dbCommand)
            Else
                ' Execute the stored procedure as part of the supplied transaction
                dataSetFromStoredProcedure = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL output leaves the caller's variable unchanged, so stale error text can remain
            ' after a successful call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' Tables come back as Table, Table1 and so on, in the order the procedure returns
            ' them.
            Return dataSetFromStoredProcedure
        Catch ex As Exception
            Throw ex
        Finally
            'Implicitly close connection
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
        End Try
    End Function

#End Region


#Region "pr_x_StockPenaltyCalculation"
    '/// <summary>
    '/// Invokes pr_x_StockPenaltyCalculation stored procedure.
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_startdate">Input parameter.</param>
    '/// <param name="p_enddate">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_receivableprinciple">Input parameter.</param>
    '/// <param name="p_stockpenalinterestrate">Input parameter.</param>
    '/// <param name="p_userid">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="p_interestflag">Input parameter.</param>
    '/// <param name="p_calculateunpostedinterest">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyCalculation(ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_startdate As Global.System.Nullable(Of DateTime), ByVal p_enddate As Global.System.Nullable(Of DateTime), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_receivableprinciple As Global.System.Nullable(Of Boolean), ByVal p_stockpenalinterestrate As Global.System.Nullable(Of Decimal), ByVal p_userid As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByVal p_interestflag As Global.System.Nullable(Of Boolean), ByVal p_calculateunpostedinterest As Global.System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Runs outside any transaction on the default configured connection.
        Dim dataSet As DataSet = pr_x_StockPenaltyCalculation(Nothing, return_value, p_startdate, p_enddate, p_accountheadid, p_receivableprinciple, p_stockpenalinterestrate, p_userid, p_accountid, p_interestflag, p_calculateunpostedinterest, [error], debug, Nothing)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StockPenaltyCalculation stored procedure.
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_startdate">Input parameter.</param>
    '/// <param name="p_enddate">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_receivableprinciple">Input parameter.</param>
    '/// <param name="p_stockpenalinterestrate">Input parameter.</param>
    '/// <param name="p_userid">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="p_interestflag">Input parameter.</param>
    '/// <param name="p_calculateunpostedinterest">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <param name="connectionStringName">connectionStringName will determine which database to connect.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyCalculation(ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_startdate As Global.System.Nullable(Of DateTime), ByVal p_enddate As Global.System.Nullable(Of DateTime), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_receivableprinciple As Global.System.Nullable(Of Boolean), ByVal p_stockpenalinterestrate As Global.System.Nullable(Of Decimal), ByVal p_userid As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByVal p_interestflag As Global.System.Nullable(Of Boolean), ByVal p_calculateunpostedinterest As Global.System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs outside any transaction on the named connection. An empty name selects the default.
        Dim dataSet As DataSet = pr_x_StockPenaltyCalculation(Nothing, return_value, p_startdate, p_enddate, p_accountheadid, p_receivableprinciple, p_stockpenalinterestrate, p_userid, p_accountid, p_interestflag, p_calculateunpostedinterest, [error], debug, connectionStringName)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StockPenaltyCalculation stored procedure.
    '/// <param name="transaction">Transaction object in which stored procedure will run.</param>
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_startdate">Input parameter.</param>
    '/// <param name="p_enddate">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_receivableprinciple">Input parameter.</param>
    '/// <param name="p_stockpenalinterestrate">Input parameter.</param>
    '/// <param name="p_userid">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="p_interestflag">Input parameter.</param>
    '/// <param name="p_calculateunpostedinterest">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyCalculation(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_startdate As Global.System.Nullable(Of DateTime), ByVal p_enddate As Global.System.Nullable(Of DateTime), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_receivableprinciple As Global.System.Nullable(Of Boolean), ByVal p_stockpenalinterestrate As Global.System.Nullable(Of Decimal), ByVal p_userid As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByVal p_interestflag As Global.System.Nullable(Of Boolean), ByVal p_calculateunpostedinterest As Global.System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction and builds the command against the default configured
        ' database.
        Dim dataSet As DataSet = pr_x_StockPenaltyCalculation(transaction, return_value, p_startdate, p_enddate, p_accountheadid, p_receivableprinciple, p_stockpenalinterestrate, p_userid, p_accountid, p_interestflag, p_calculateunpostedinterest, [error], debug, Nothing)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StockPenaltyCalculation stored procedure.
    '/// <param name="transaction">Transaction object in which stored procedure will run.</param>
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_startdate">Input parameter.</param>
    '/// <param name="p_enddate">Input parameter.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_receivableprinciple">Input parameter.</param>
    '/// <param name="p_stockpenalinterestrate">Input parameter.</param>
    '/// <param name="p_userid">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="p_interestflag">Input parameter.</param>
    '/// <param name="p_calculateunpostedinterest">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <param name="connectionStringName">connectionStringName will determine which database to connect.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyCalculation(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_startdate As Global.System.Nullable(Of DateTime), ByVal p_enddate As Global.System.Nullable(Of DateTime), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_receivableprinciple As Global.System.Nullable(Of Boolean), ByVal p_stockpenalinterestrate As Global.System.Nullable(Of Decimal), ByVal p_userid As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByVal p_interestflag As Global.System.Nullable(Of Boolean), ByVal p_calculateunpostedinterest As Global.System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' An empty or Nothing name uses the configured default. An unknown name fails here, before
        ' any parameter is built.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_StockPenaltyCalculation")
        ' Only receives the procedure's return code; the value passed in is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_startdate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
        Else
            db.AddParameter(dbCommand, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_enddate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
        Else
            db.AddParameter(dbCommand, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' An absent flag reaches the procedure as NULL rather than False, here and for the other
        ' Boolean inputs below.
        If p_receivableprinciple.HasValue = True Then
            db.AddParameter(dbCommand, "@p_ReceivablePrinciple", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_receivableprinciple)
        Else
            db.AddParameter(dbCommand, "@p_ReceivablePrinciple", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_stockpenalinterestrate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_stockPenalInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_stockpenalinterestrate)
        Else
            db.AddParameter(dbCommand, "@p_stockPenalInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Scale 2 is applied whether or not a rate was given, so a rate such as 12.345 is sent
        ' with two decimal places only.
        CType(dbCommand.Parameters("@p_stockPenalInterestRate"), IDbDataParameter).Scale = 2

        If p_userid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_interestflag.HasValue = True Then
            db.AddParameter(dbCommand, "@p_interestFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_interestflag)
        Else
            db.AddParameter(dbCommand, "@p_interestFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_calculateunpostedinterest.HasValue = True Then
            db.AddParameter(dbCommand, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_calculateunpostedinterest)
        Else
            db.AddParameter(dbCommand, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The caller's error text is sent in as well as read back. Returned text is bounded by the
        ' 4000-character size.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            'Can be adjusted according to needs
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSetFromStoredProcedure As DataSet
            If (transaction Is Nothing) Then
                'Make actual call to the stored procedure with connection
                dataSetFromStoredProcedure = db.ExecuteDataSet(dbCommand)
            Else
                ' Execute the stored procedure as part of the supplied transaction
                dataSetFromStoredProcedure = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' NULL outputs leave return_value and error as the caller passed them.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' Every result set the procedure produces is returned, in order.
            Return dataSetFromStoredProcedure
        Catch ex As Exception
            Throw ex
        Finally
            'Implicitly close connection
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
        End Try
    End Function

#End Region


#Region "pr_x_StockPenaltyPosting"
    '/// <summary>
    '/// Invokes pr_x_StockPenaltyPosting stored procedure.
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_mappedincomehead">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyPosting(ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_mappedincomehead As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Runs outside any transaction on the default configured connection, because Nothing is
        ' passed for both.
        Dim dataSet As DataSet = pr_x_StockPenaltyPosting(Nothing, return_value, p_accountheadid, p_orgelementid, p_fromdate, p_todate, p_passofficer, p_mappedincomehead, p_accountid, [error], debug, Nothing)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StockPenaltyPosting stored procedure.
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_mappedincomehead">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <param name="connectionStringName">connectionStringName will determine which database to connect.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyPosting(ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_mappedincomehead As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs outside any transaction on the named connection. An empty name selects the default.
        Dim dataSet As DataSet = pr_x_StockPenaltyPosting(Nothing, return_value, p_accountheadid, p_orgelementid, p_fromdate, p_todate, p_passofficer, p_mappedincomehead, p_accountid, [error], debug, connectionStringName)

        Return dataSet
    End Function

    '/// <summary>
    '/// Invokes pr_x_StockPenaltyPosting stored procedure.
    '/// <param name="transaction">Transaction object in which stored procedure will run.</param>
    '/// </summary>
    '/// <param name="return_value">Spock return value if mapped to a variable.</param>
    '/// <param name="p_accountheadid">Input parameter.</param>
    '/// <param name="p_orgelementid">Input parameter.</param>
    '/// <param name="p_fromdate">Input parameter.</param>
    '/// <param name="p_todate">Input parameter.</param>
    '/// <param name="p_passofficer">Input parameter.</param>
    '/// <param name="p_mappedincomehead">Input parameter.</param>
    '/// <param name="p_accountid">Input parameter.</param>
    '/// <param name="error">Output parameter.</param>
    '/// <param name="debug">Input parameter.</param>
    '/// <returns>Returns DataSet.</returns>
    Public Shared Function pr_x_StockPenaltyPosting(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal p_accountheadid As Global.System.Nullable(Of Int32), ByVal p_orgelementid As Global.System.Nullable(Of Int32), ByVal p_fromdate As Global.System.Nullable(Of DateTime), ByVal p_todate As Global.System.Nullable(Of DateTime), ByVal p_passofficer As Global.System.Nullable(Of Int32), ByVal p_mappedincomehead As Global.System.Nullable(Of Int32), ByVal p_accountid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Joins the caller's transaction. Nothing as the name selects the default configured
        ' database.
        Dim dataSet As DataSet = pr_x_StockPenaltyPosting(transaction, return_value, p_accountheadid, p_orgelementid, p_fromdate, p_todate, p_passofficer, p_mappedincomehead, p_accountid, [error], debug, Nothing)

        Return dataSet
    End Function

#End Region

End Class
