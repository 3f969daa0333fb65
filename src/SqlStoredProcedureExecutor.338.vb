Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	
	''' <summary>
	''' to Save data of table t_Tran using IBT Credit for Branch Type When Tran is Only Cr Tran(Self)
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="p_trananywhereid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_orgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_accountheadid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_accountid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_trandescid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_remarks">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_accnofordisplay">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_custname">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_transactionmode">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_transactiondate">
	''' Data Type: System.DateTime
	''' </param>
	''' <param name="p_transactionamount">
	''' Data Type: System.Decimal
	''' </param>
	''' <param name="p_instrumenttypeid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_instrumentdate">
	''' Data Type: System.DateTime
	''' </param>
	''' <param name="p_instrumentno">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_tokenno">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_trantype">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_ibtorgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_enteredby">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_passedby">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_out_tranidac">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_out_tranidibt">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="warning">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="error">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="debug">
	''' Data Type: System.Boolean
	''' </param>
	''' <param name="connectionStringName">
	''' Database Connection String Configuration key name
	''' </param>
	Public Shared Function pr_x_saveIbtTranCrBranchV1(transaction as DbTransaction, ByRef return_value As Nullable(Of Int32), p_trananywhereid As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_trandescid As Nullable(Of Int32), p_remarks As [String], p_accnofordisplay As [String], p_custname As [String], p_transactionmode As Nullable(Of Int32), p_transactiondate As Nullable(Of DateTime), p_transactionamount As Nullable(Of Decimal), p_instrumenttypeid As Nullable(Of Int32), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As [String], p_tokenno As [String], p_trantype As Nullable(Of Int32), p_ibtorgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32), p_passedby As Nullable(Of Int32), ByRef p_out_tranidac As Nullable(Of Int32), ByRef p_out_tranidibt As Nullable(Of Int32), ByRef warning As [String], ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	
		' Runs pr_x_saveIbtTranCrBranchV1 and returns every result set it produces in one DataSet.
		' The new account and IBT transaction ids, the return value, and warning and error text
		' come back through the ByRef arguments.
        Dim lDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' A null or empty name both fall back to the configured default connection string name.
        ' Only a non-empty name selects a different database.
        If String.IsNullOrEmpty(connectionStringName) Then
            lDatabase = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            lDatabase = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text must match the procedure name exactly. Parameters are matched by their
        ' @ names, not by position.
        Dim lDbCommand As DbCommand = lDatabase.GetStoredProcCommand("pr_x_saveIbtTranCrBranchV1")

        ' A ReturnValue parameter is not sent to the procedure. The caller's return_value only
        ' seeds it and is overwritten only when the procedure returns a non-NULL value.
        lDatabase.AddParameter(lDbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing argument becomes DBNull.Value, so the procedure receives an explicit SQL NULL
        ' rather than the parameter being treated as not supplied. Every input below follows the
        ' same rule.
        If p_trananywhereid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trananywhereid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_trandescid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trandescid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' For strings only Nothing becomes NULL. An empty string is sent as an empty string, so
        ' the procedure can tell the two apart.
        If p_remarks IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' This AddParameter overload takes no size, so the length limit is set afterwards. It must
        ' match the procedure's declared length for this argument.
        lDbCommand.Parameters("@p_Remarks").Size = 100

        If p_accnofordisplay IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accnofordisplay)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The display account number is limited to 15 characters.
        lDbCommand.Parameters("@p_accNoForDisplay").Size = 15

        If p_custname IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_custname)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        lDbCommand.Parameters("@p_custName").Size = 100

        If p_transactionmode IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionmode.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactiondate IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactionamount IsNot Nothing Then
            ' DbType.Currency keeps four decimal places and covers only about plus or minus
            ' 922,337,203,685,477.5807. A Decimal outside that range cannot be sent. For example,
            ' 1500.25 goes out as 1500.2500.
            lDatabase.AddParameter(lDbCommand, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_instrumenttypeid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_instrumentdate IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_instrumentno IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentno)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The instrument number is limited to 15 characters.
        lDbCommand.Parameters("@p_InstrumentNo").Size = 15

        If p_tokenno IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The token number is limited to 12 characters.
        lDbCommand.Parameters("@p_tokenNo").Size = 12

        If p_trantype IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_tranType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trantype.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_tranType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_ibtorgelementid IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_IbtOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ibtorgelementid.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_IbtOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_enteredby IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_passedby IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@p_passedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@p_passedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput sends the caller's current value of the ByRef id into the procedure and
        ' reads the procedure's value back afterwards. A stale id from an earlier call therefore
        ' goes in as input.
        lDatabase.AddParameter(lDbCommand, "@p_out_tranIdAc", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_tranidac)


        lDatabase.AddParameter(lDbCommand, "@p_out_tranIdIbt", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_tranidibt)


        lDatabase.AddParameter(lDbCommand, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
        ' A variable-length output parameter needs an explicit size. Warning text read back is at
        ' most 1000 characters, and error text (below) at most 4000.
        lDbCommand.Parameters("@warning").Size = 1000

        lDatabase.AddParameter(lDbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        lDbCommand.Parameters("@error").Size = 4000

        ' Nothing for debug is sent as NULL, so the procedure decides what an absent flag means.
        If debug IsNot Nothing Then
            lDatabase.AddParameter(lDbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            lDatabase.AddParameter(lDbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and must be set before execution. It applies to
            ' the whole procedure run, including any result sets it returns.
            lDbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, the library opens and closes its own connection. With one, the
            ' command joins that transaction's connection, and commit, rollback and closing stay
            ' with the caller.
            If transaction Is Nothing Then
                ds = lDatabase.ExecuteDataSet(lDbCommand)
            Else
                ds = lDatabase.ExecuteDataSet(lDbCommand, transaction)
            End If

            ' This is reached only if execution succeeded. If the procedure throws, every ByRef
            ' argument keeps the value the caller passed in. Output values are read only after
            ' ExecuteDataSet has consumed all result sets, because the provider fills them in only
            ' then.
            If Not IsDBNull(lDatabase.GetParameterValue(lDbCommand, "@RETURN_VALUE")) Then

                ' The return value is copied as Int32 into the caller's Nullable.
                return_value = CType(lDatabase.GetParameterValue(lDbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If


            ' If the procedure leaves an id output as NULL, the caller's variable is not reset to
            ' Nothing. It keeps whatever the caller passed in, so callers should clear it before
            ' the call if they test it afterwards.
            If Not IsDBNull(lDatabase.GetParameterValue(lDbCommand, "@p_out_tranIdAc")) Then

                p_out_tranidac = CType(lDatabase.GetParameterValue(lDbCommand, "@p_out_tranIdAc"), Nullable(Of Int32))
            End If


            If Not IsDBNull(lDatabase.GetParameterValue(lDbCommand, "@p_out_tranIdIbt")) Then

                p_out_tranidibt = CType(lDatabase.GetParameterValue(lDbCommand, "@p_out_tranIdIbt"), Nullable(Of Int32))
            End If


            ' Warning and error text come back only as strings, and non-empty error text does not
            ' raise an exception here. The caller must inspect [error] after every call.
            If Not IsDBNull(lDatabase.GetParameterValue(lDbCommand, "@warning")) Then

                warning = CType(lDatabase.GetParameterValue(lDbCommand, "@warning"), [String])
            End If


            If Not IsDBNull(lDatabase.GetParameterValue(lDbCommand, "@error")) Then

                [error] = CType(lDatabase.GetParameterValue(lDbCommand, "@error"), [String])
            End If

            ' The DataSet is returned only after all ByRef outputs have been copied. The Finally
            ' block still runs before the caller receives it.
            Return ds
        Catch ex As Exception
			Throw ex
        Finally
			' Close only the connection this method opened for itself. With a caller's
			' transaction, the connection belongs to that transaction, and closing it here would
			' break the caller's later commands, commit or rollback. The checks for Nothing and
			' Open keep this from failing when the library has already closed its own connection.
			If transaction Is Nothing AndAlso lDbCommand.Connection IsNot Nothing AndAlso lDbCommand.Connection.State = ConnectionState.Open Then
                lDbCommand.Connection.Close()
            End If
		End Try
	End Function

	
	''' <summary>
	''' to Save data of table t_Tran using IBT Debit for Branch Type 
	''' When IBT is done(Self)
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="p_trananywhereid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_tranid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_thisorgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_orgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_accountheadid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_accountid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_trandescid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_remarks">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_accnofordisplay">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_custname">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_transactionmode">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_transactiondate">
	''' Data Type: System.DateTime
	''' </param>
	''' <param name="p_transactiontype">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_transactionamount">
	''' Data Type: System.Decimal
	''' </param>
	''' <param name="p_instrumenttypeid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_instrumentdate">
	''' Data Type: System.DateTime
	''' </param>
	''' <param name="p_instrumentno">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_tokenno">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_crorgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_craccountheadid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_craccountid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_crtransdescid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_crremarks">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_craccnofordisplay">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_crcustname">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_enteredby">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_out_ibttransactionid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="warning">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="error">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="debug">
	''' Data Type: System.Boolean
	''' </param>
	Public Shared Function pr_x_saveIbtTranDrBranch(ByRef return_value As Nullable(Of Int32), p_trananywhereid As Nullable(Of Int32), p_tranid As Nullable(Of Int32), p_thisorgelementid As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_trandescid As Nullable(Of Int32), p_remarks As [String], p_accnofordisplay As [String], p_custname As [String], p_transactionmode As Nullable(Of Int32), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Int32), p_transactionamount As Nullable(Of Decimal), p_instrumenttypeid As Nullable(Of Int32), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As [String], p_tokenno As [String], p_crorgelementid As Nullable(Of Int32), p_craccountheadid As Nullable(Of Int32), p_craccountid As Nullable(Of Int32), p_crtransdescid As Nullable(Of Int32), p_crremarks As [String], p_craccnofordisplay As [String], p_crcustname As [String], p_enteredby As Nullable(Of Int32), ByRef p_out_ibttransactionid As Nullable(Of Int32), ByRef warning As [String], ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		' This overload is for callers with no transaction of their own and no connection name. It
		' passes both on as Nothing, and the outputs return through the same ByRef arguments.
		Dim ds As DataSet = pr_x_saveIbtTranDrBranch(Nothing, return_value, p_trananywhereid, p_tranid, p_thisorgelementid, p_orgelementid, p_accountheadid, p_accountid, p_trandescid, p_remarks, p_accnofordisplay, p_custname, p_transactionmode, p_transactiondate, p_transactiontype, p_transactionamount, p_instrumenttypeid, p_instrumentdate, p_instrumentno, p_tokenno, p_crorgelementid, p_craccountheadid, p_craccountid, p_crtransdescid, p_crremarks, p_craccnofordisplay, p_crcustname, p_enteredby, p_out_ibttransactionid, warning, [error], debug, Nothing)
		Return ds 
	End Function
	
	''' <summary>
	''' This overload names a connection string but has no caller transaction. It passes the
	''' transaction on as Nothing.
	''' </summary>
	Public Shared Function pr_x_saveIbtTranDrBranch(ByRef return_value As Nullable(Of Int32), p_trananywhereid As Nullable(Of Int32), p_tranid As Nullable(Of Int32), p_thisorgelementid As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_trandescid As Nullable(Of Int32), p_remarks As [String], p_accnofordisplay As [String], p_custname As [String], p_transactionmode As Nullable(Of Int32), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Int32), p_transactionamount As Nullable(Of Decimal), p_instrumenttypeid As Nullable(Of Int32), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As [String], p_tokenno As [String], p_crorgelementid As Nullable(Of Int32), p_craccountheadid As Nullable(Of Int32), p_craccountid As Nullable(Of Int32), p_crtransdescid As Nullable(Of Int32), p_crremarks As [String], p_craccnofordisplay As [String], p_crcustname As [String], p_enteredby As Nullable(Of Int32), ByRef p_out_ibttransactionid As Nullable(Of Int32), ByRef warning As [String], ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName as String) As DataSet
		Dim ds As DataSet = pr_x_saveIbtTranDrBranch(Nothing, return_value, p_trananywhereid, p_tranid, p_thisorgelementid, p_orgelementid, p_accountheadid, p_accountid, p_trandescid, p_remarks, p_accnofordisplay, p_custname, p_transactionmode, p_transactiondate, p_transactiontype, p_transactionamount, p_instrumenttypeid, p_instrumentdate, p_instrumentno, p_tokenno, p_crorgelementid, p_craccountheadid, p_craccountid, p_crtransdescid, p_crremarks, p_craccnofordisplay, p_crcustname, p_enteredby, p_out_ibttransactionid, warning, [error], debug, connectionStringName)
		Return ds 
	End Function

	
	''' <summary>
	''' to Save data of table t_Tran using IBT Debit for Branch Type 
	''' When IBT is done(Self)
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="p_trananywhereid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_tranid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_thisorgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_orgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_accountheadid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_accountid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_trandescid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_remarks">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_accnofordisplay">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_custname">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_transactionmode">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_transactiondate">
	''' Data Type: System.DateTime
	''' </param>
	''' <param name="p_transactiontype">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_transactionamount">
	''' Data Type: System.Decimal
	''' </param>
	''' <param name="p_instrumenttypeid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_instrumentdate">
	''' Data Type: System.DateTime
	''' </param>
	''' <param name="p_instrumentno">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_tokenno">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_crorgelementid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_craccountheadid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_craccountid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_crtransdescid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_crremarks">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_craccnofordisplay">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_crcustname">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="p_enteredby">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="p_out_ibttransactionid">
	''' Data Type: System.Int32
	''' </param>
	''' <param name="warning">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="error">
	''' Data Type: System.AnsiString
	''' </param>
	''' <param name="debug">
	''' Data Type: System.Boolean
	''' </param>
	Public Shared Function pr_x_saveIbtTranDrBranch(transaction as DbTransaction, ByRef return_value As Nullable(Of Int32), p_trananywhereid As Nullable(Of Int32), p_tranid As Nullable(Of Int32), p_thisorgelementid As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_trandescid As Nullable(Of Int32), p_remarks As [String], p_accnofordisplay As [String], p_custname As [String], p_transactionmode As Nullable(Of Int32), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Int32), p_transactionamount As Nullable(Of Decimal), p_instrumenttypeid As Nullable(Of Int32), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As [String], p_tokenno As [String], p_crorgelementid As Nullable(Of Int32), p_craccountheadid As Nullable(Of Int32), p_craccountid As Nullable(Of Int32), p_crtransdescid As Nullable(Of Int32), p_crremarks As [String], p_craccnofordisplay As [String], p_crcustname As [String], p_enteredby As Nullable(Of Int32), ByRef p_out_ibttransactionid As Nullable(Of Int32), ByRef warning As [String], ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		' This overload runs inside the caller's transaction and passes the connection name on as
		' Nothing.
		Dim ds As DataSet = pr_x_saveIbtTranDrBranch(transaction, return_value, p_trananywhereid, p_tranid, p_thisorgelementid, p_orgelementid, p_accountheadid, p_accountid, p_trandescid, p_remarks, p_accnofordisplay, p_custname, p_transactionmode, p_transactiondate, p_transactiontype, p_transactionamount, p_instrumenttypeid, p_instrumentdate, p_instrumentno, p_tokenno, p_crorgelementid, p_craccountheadid, p_craccountid, p_crtransdescid, p_crremarks, p_craccnofordisplay, p_crcustname, p_enteredby, p_out_ibttransactionid, warning, [error], debug, Nothing)
		Return ds 
	End Function

End Class
