Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
    ''' This method wraps the pr_re_GetOLedger procedure.
    ''' Section: pr_re_GetOLedger
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountId Int = Null,
    ''' 	@TransactionDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountid">Int; Input parameter.</param>
    ''' <param name="transactiondate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOLedger(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountid As Global.System.Nullable(Of Int32), ByVal transactiondate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' A null name and an empty name both fall back to the configured default connection string
        ' name, so passing "" behaves the same as passing Nothing.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommandWrapper As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_re_GetOLedger")
        ' The return_value passed in sits on a ReturnValue parameter, so its incoming value is
        ' never sent. Only the value read back after execution matters.
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull. The procedure therefore receives an explicit
        ' NULL for @AccountId rather than having the parameter left out.
        If (accountid.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@AccountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommandWrapper, "@AccountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' An unset date is sent as NULL. What date the procedure then uses is decided inside the
        ' procedure.
        If (transactiondate.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@TransactionDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, transactiondate)
        Else
            db.AddParameter(dbCommandWrapper, "@TransactionDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Because @error is InputOutput, the caller's current [error] text is also sent to the
        ' procedure, not only read back from it.
        db.AddParameter(dbCommandWrapper, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' @error is an InputOutput string, so its Size has to be set before execution. The 4000
        ' limit applies both to the text sent in and to the text read back, so a longer message
        ' from the procedure arrives cut to 4000 characters.
        dbCommandWrapper.Parameters("@error").Size = 4000
        ' An unset debug flag is sent as NULL, not False.
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' Every procedure in this class takes its timeout from configuration, not from the
            ' command's default.
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            ' With no transaction the library opens a connection for this one call. With a
            ' transaction the command runs inside the caller's transaction instead.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommandWrapper)
            Else
                ds = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has filled the DataSet. On NULL the
            ' caller's return_value is left unchanged and is not set to Nothing.
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"))) Then
                ' The Object from GetParameterValue is converted implicitly to Nullable(Of Int32),
                ' which compiles only with Option Strict Off.
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            ' If the procedure leaves @error as NULL, [error] keeps whatever the caller passed in.
            ' A caller that reuses one variable across calls will still see the earlier text
            ' unless it clears the variable first.
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return ds

        Catch ex As System.Exception
            ' Any failure, such as a timeout or a procedure error raised as an exception, reaches
            ' the caller. In that case return_value and [error] keep the values they had before
            ' the call, because the assignments above are skipped.
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it. With a transaction the
            ' caller owns the connection, and it must stay open for later commands and for the
            ' commit or rollback.
            If transaction Is Nothing Then
                ' The Nothing and Open checks let this run safely after success or failure,
                ' whether or not the command still holds an open connection.
                If dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End If
        End Try
    End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerMicroFinsData procedure.
    ''' Section: pr_re_GetOurLedgerMicroFinsData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@serverName Char = Null,
    ''' 	@serverDatabase Char = Null,
    ''' 	@serverUserId Char = Null,
    ''' 	@serverPassword Char = Null,
    ''' 	@AccountHeadId Char = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="servername">Char; size = 500; Input parameter.</param>
    ''' <param name="serverdatabase">Char; size = 500; Input parameter.</param>
    ''' <param name="serveruserid">Char; size = 500; Input parameter.</param>
    ''' <param name="serverpassword">Char; size = 500; Input parameter.</param>
    ''' <param name="accountheadid">Char; size = 500; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerMicroFinsData(ByRef return_value As Global.System.Nullable(Of Int32), ByVal servername As String, ByVal serverdatabase As String, ByVal serveruserid As String, ByVal serverpassword As String, ByVal accountheadid As String, ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' There is no transaction and no connection name here, so the configured default
		' connection is used and is closed again after the call.
		Return pr_re_GetOurLedgerMicroFinsData(Nothing, return_value, servername, serverdatabase, serveruserid, serverpassword, accountheadid, bankaccountid, fromdate, todate, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerMicroFinsData procedure.
    ''' Section: pr_re_GetOurLedgerMicroFinsData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@serverName Char = Null,
    ''' 	@serverDatabase Char = Null,
    ''' 	@serverUserId Char = Null,
    ''' 	@serverPassword Char = Null,
    ''' 	@AccountHeadId Char = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="servername">Char; size = 500; Input parameter.</param>
    ''' <param name="serverdatabase">Char; size = 500; Input parameter.</param>
    ''' <param name="serveruserid">Char; size = 500; Input parameter.</param>
    ''' <param name="serverpassword">Char; size = 500; Input parameter.</param>
    ''' <param name="accountheadid">Char; size = 500; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerMicroFinsData(ByRef return_value As Global.System.Nullable(Of Int32), ByVal servername As String, ByVal serverdatabase As String, ByVal serveruserid As String, ByVal serverpassword As String, ByVal accountheadid As String, ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' There is no transaction, so the full overload opens and closes its own connection using
		' the given name, or the default when the name is empty.
		Return pr_re_GetOurLedgerMicroFinsData(Nothing, return_value, servername, serverdatabase, serveruserid, serverpassword, accountheadid, bankaccountid, fromdate, todate, [error], debug, connectionStringName)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerMicroFinsData procedure.
    ''' Section: pr_re_GetOurLedgerMicroFinsData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@serverName Char = Null,
    ''' 	@serverDatabase Char = Null,
    ''' 	@serverUserId Char = Null,
    ''' 	@serverPassword Char = Null,
    ''' 	@AccountHeadId Char = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="servername">Char; size = 500; Input parameter.</param>
    ''' <param name="serverdatabase">Char; size = 500; Input parameter.</param>
    ''' <param name="serveruserid">Char; size = 500; Input parameter.</param>
    ''' <param name="serverpassword">Char; size = 500; Input parameter.</param>
    ''' <param name="accountheadid">Char; size = 500; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerMicroFinsData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal servername As String, ByVal serverdatabase As String, ByVal serveruserid As String, ByVal serverpassword As String, ByVal accountheadid As String, ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' This runs inside the caller's transaction. Nothing as the name makes the default
		' configured connection string build the command.
		Return pr_re_GetOurLedgerMicroFinsData(transaction, return_value, servername, serverdatabase, serveruserid, serverpassword, accountheadid, bankaccountid, fromdate, todate, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerMicroFinsData procedure.
    ''' Section: pr_re_GetOurLedgerMicroFinsData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@serverName Char = Null,
    ''' 	@serverDatabase Char = Null,
    ''' 	@serverUserId Char = Null,
    ''' 	@serverPassword Char = Null,
    ''' 	@AccountHeadId Char = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="servername">Char; size = 500; Input parameter.</param>
    ''' <param name="serverdatabase">Char; size = 500; Input parameter.</param>
    ''' <param name="serveruserid">Char; size = 500; Input parameter.</param>
    ''' <param name="serverpassword">Char; size = 500; Input parameter.</param>
    ''' <param name="accountheadid">Char; size = 500; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerMicroFinsData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal servername As String, ByVal serverdatabase As String, ByVal serveruserid As String, ByVal serverpassword As String, ByVal accountheadid As String, ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' The five server and account-head strings go first as AnsiString values of up to 500
        ' characters each. The bank account id, the date range, @error and @debug follow.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommandWrapper As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_re_GetOurLedgerMicroFinsData")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Only Nothing becomes DBNull. An empty string is sent as an empty string, not as NULL.
        If (Not (servername) Is Nothing) Then
            db.AddParameter(dbCommandWrapper, "@serverName", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, servername)
        Else
            db.AddParameter(dbCommandWrapper, "@serverName", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This Size is set after either branch has added the parameter, so it applies to both.
        ' Input longer than 500 characters is cut before it is sent.
        dbCommandWrapper.Parameters("@serverName").Size = 500
        If (Not (serverdatabase) Is Nothing) Then
            db.AddParameter(dbCommandWrapper, "@serverDatabase", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, serverdatabase)
        Else
            db.AddParameter(dbCommandWrapper, "@serverDatabase", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommandWrapper.Parameters("@serverDatabase").Size = 500
        If (Not (serveruserid) Is Nothing) Then
            db.AddParameter(dbCommandWrapper, "@serverUserId", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, serveruserid)
        Else
            db.AddParameter(dbCommandWrapper, "@serverUserId", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommandWrapper.Parameters("@serverUserId").Size = 500
        If (Not (serverpassword) Is Nothing) Then
            db.AddParameter(dbCommandWrapper, "@serverPassword", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, serverpassword)
        Else
            db.AddParameter(dbCommandWrapper, "@serverPassword", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommandWrapper.Parameters("@serverPassword").Size = 500
        ' @AccountHeadId is a string here, while in pr_re_GetOurLedgerTrustBankData it is an
        ' Int32. A caller cannot pass the same typed value to both.
        If (Not (accountheadid) Is Nothing) Then
            db.AddParameter(dbCommandWrapper, "@AccountHeadId", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(dbCommandWrapper, "@AccountHeadId", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommandWrapper.Parameters("@AccountHeadId").Size = 500
        ' An unset bank account id is sent as NULL, the same as the dates that follow.
        If (bankaccountid.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@BankAccountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, bankaccountid)
        Else
            db.AddParameter(dbCommandWrapper, "@BankAccountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (fromdate.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@FromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(dbCommandWrapper, "@FromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (todate.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@ToDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, todate)
        Else
            db.AddParameter(dbCommandWrapper, "@ToDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommandWrapper, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' This is the same 4000-character cap on the InputOutput @error text as in the other
        ' procedures.
        dbCommandWrapper.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommandWrapper)
            Else
                ds = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return ds

        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it. A caller's transaction keeps
            ' its connection open.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End If
        End Try
    End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerTrustBankData procedure.
    ''' Section: pr_re_GetOurLedgerTrustBankData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountHeadId Int = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountheadid">Int; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerTrustBankData(ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountheadid As Global.System.Nullable(Of Int32), ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' There is no transaction and no connection name, so the default configured connection is
		' used for this one call.
		Return pr_re_GetOurLedgerTrustBankData(Nothing, return_value, accountheadid, bankaccountid, fromdate, todate, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerTrustBankData procedure.
    ''' Section: pr_re_GetOurLedgerTrustBankData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountHeadId Int = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountheadid">Int; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerTrustBankData(ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountheadid As Global.System.Nullable(Of Int32), ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' There is no transaction. An empty or Nothing name falls back to the default connection
		' string.
		Return pr_re_GetOurLedgerTrustBankData(Nothing, return_value, accountheadid, bankaccountid, fromdate, todate, [error], debug, connectionStringName)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerTrustBankData procedure.
    ''' Section: pr_re_GetOurLedgerTrustBankData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountHeadId Int = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountheadid">Int; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerTrustBankData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountheadid As Global.System.Nullable(Of Int32), ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' This runs inside the caller's transaction. Nothing as the name selects the default
		' configured connection string.
		Return pr_re_GetOurLedgerTrustBankData(transaction, return_value, accountheadid, bankaccountid, fromdate, todate, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOurLedgerTrustBankData procedure.
    ''' Section: pr_re_GetOurLedgerTrustBankData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountHeadId Int = Null,
    ''' 	@BankAccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountheadid">Int; Input parameter.</param>
    ''' <param name="bankaccountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOurLedgerTrustBankData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountheadid As Global.System.Nullable(Of Int32), ByVal bankaccountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Unlike the micro-finance call, the account head id here is an Int32. A missing value
        ' therefore becomes NULL rather than a string.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommandWrapper As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_re_GetOurLedgerTrustBankData")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' @AccountHeadId is sent as Int32 here, which matches the doc comment's Int for this
        ' procedure.
        If (accountheadid.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(dbCommandWrapper, "@AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (bankaccountid.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@BankAccountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, bankaccountid)
        Else
            db.AddParameter(dbCommandWrapper, "@BankAccountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (fromdate.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@FromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(dbCommandWrapper, "@FromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (todate.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@ToDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, todate)
        Else
            db.AddParameter(dbCommandWrapper, "@ToDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommandWrapper, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' This is the same 4000-character cap on @error; longer text read back is cut.
        dbCommandWrapper.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommandWrapper)
            Else
                ds = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return ds

        Catch ex As System.Exception
            Throw ex
        Finally
            ' With a transaction the caller's connection is left open for its commit or rollback.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End If
        End Try
    End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutType procedure.
    ''' Section: pr_re_GetOutPutType
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutType(ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' There is no transaction and no connection name, so the default configured connection is
		' used.
		Return pr_re_GetOutPutType(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutType procedure.
    ''' Section: pr_re_GetOutPutType
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutType(ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' There is no transaction. An empty or Nothing name falls back to the default connection
		' string.
		Return pr_re_GetOutPutType(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutType procedure.
    ''' Section: pr_re_GetOutPutType
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' This runs inside the caller's transaction. Nothing as the name selects the default
		' configured connection string.
		Return pr_re_GetOutPutType(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutType procedure.
    ''' Section: pr_re_GetOutPutType
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' pr_re_GetOutPutType takes no filter values. Only @error and @debug are sent besides the
        ' return value.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommandWrapper As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_re_GetOutPutType")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' With no inputs ahead of it, @error is the first parameter after the return value.
        db.AddParameter(dbCommandWrapper, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommandWrapper)
            Else
                ds = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return ds

        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End If
        End Try
    End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutTypeCriteria procedure.
    ''' Section: pr_re_GetOutPutTypeCriteria
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutTypeCriteria(ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' There is no transaction and no connection name, so the default configured connection is
		' used.
		Return pr_re_GetOutPutTypeCriteria(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutTypeCriteria procedure.
    ''' Section: pr_re_GetOutPutTypeCriteria
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutTypeCriteria(ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' There is no transaction. An empty or Nothing name falls back to the default connection
		' string.
		Return pr_re_GetOutPutTypeCriteria(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutTypeCriteria procedure.
    ''' Section: pr_re_GetOutPutTypeCriteria
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutTypeCriteria(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' This runs inside the caller's transaction. Nothing as the name selects the default
		' configured connection string.
		Return pr_re_GetOutPutTypeCriteria(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutPutTypeCriteria procedure.
    ''' Section: pr_re_GetOutPutTypeCriteria
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutPutTypeCriteria(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' pr_re_GetOutPutTypeCriteria also takes only @error and @debug, the same parameter set as
        ' pr_re_GetOutPutType.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommandWrapper As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_re_GetOutPutTypeCriteria")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' @error is InputOutput, so the caller's current text goes in as well.
        db.AddParameter(dbCommandWrapper, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommandWrapper)
            Else
                ds = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommandWrapper, "@error"), String)
            End If

            Return ds

        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End If
        End Try
    End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutputTypeData procedure.
    ''' Section: pr_re_GetOutputTypeData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@OpTypeId Int = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="optypeid">Int; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutputTypeData(ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByVal optypeid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' This passes Nothing for both the transaction and the connection name.
		Return pr_re_GetOutputTypeData(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutputTypeData procedure.
    ''' Section: pr_re_GetOutputTypeData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@OpTypeId Int = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="optypeid">Int; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutputTypeData(ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByVal optypeid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' This passes Nothing for the transaction and forwards the given connection name
		' unchanged.
		Return pr_re_GetOutputTypeData(Nothing, return_value, accountid, fromdate, todate, optypeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
    ''' This method wraps the pr_re_GetOutputTypeData procedure.
    ''' Section: pr_re_GetOutputTypeData
    ''' Return Value: 
    ''' Parameters: 
    ''' 	@AccountId Int = Null,
    ''' 	@FromDate DateTime = Null,
    ''' 	@ToDate DateTime = Null,
    ''' 	@OpTypeId Int = Null,
    ''' 	@error AnsiString OutPut ,
    ''' 	@debug Bit = Null
    ''' </summary>
    ''' <param name="return_value">Int; </param>
    ''' <param name="accountid">Int; Input parameter.</param>
    ''' <param name="fromdate">DateTime; Input parameter.</param>
    ''' <param name="todate">DateTime; Input parameter.</param>
    ''' <param name="optypeid">Int; Input parameter.</param>
    ''' <param name="error">AnsiString; size = 4000; InputOutput parameter.</param>
    ''' <param name="debug">Bit; Input parameter.</param>
    ''' <returns>A DataSet</returns>
    Public Overloads Shared Function pr_re_GetOutputTypeData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Int32), ByVal accountid As Global.System.Nullable(Of Int32), ByVal fromdate As Global.System.Nullable(Of DateTime), ByVal todate As Global.System.Nullable(Of DateTime), ByVal optypeid As Global.System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
		' This forwards the caller's transaction with Nothing as the connection name.
		Return pr_re_GetOutputTypeData(transaction, return_value, accountid, fromdate, todate, optypeid, [error], debug, Nothing)
	End Function

End Class
