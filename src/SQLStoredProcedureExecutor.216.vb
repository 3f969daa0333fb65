' Wraps database stored procedures so callers get a DataSet back and out-values through ByRef
' arguments. Each procedure shown has one overload taking both a DbTransaction and a connection
' string name that builds the command, runs it and reads the results back; the shorter overloads
' only forward to it, passing Nothing for whatever they leave out. Nullable inputs with no value
' are sent as DBNull. The return value, @error and any output parameter are copied back to the
' caller only when the database returned something other than DBNull. The connection is closed in
' Finally only when no transaction was supplied, so a caller's transaction keeps its connection
' open for later commands and the commit.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs pr_x_GenerateEcsSchedule with every argument. If transaction is Nothing, the library
	''' opens its own connection and this method closes it afterwards. Otherwise the command joins
	''' the caller's transaction and leaves the connection open. return_value and error are ByRef
	''' and are overwritten only when the procedure sends back a non-DBNull value. When nothing
	''' comes back, the caller still sees whatever it passed in. The DataSet holds every result set
	''' the procedure selects.
	''' </summary>
	Public Shared Function pr_x_GenerateEcsSchedule(ByVal [transaction] As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_emicalculationtype As Nullable(Of Integer), ByVal p_ecsmandateid As Nullable(Of Integer), ByVal p_expirydate As Nullable(Of DateTime), ByVal p_installmentapplicationfrequency As Nullable(Of Short), ByVal p_interestcompoundingfrequency As Nullable(Of Short), ByVal p_firstinstallmentdate As Nullable(Of DateTime), ByVal p_disbursedamount As Nullable(Of Decimal), ByVal p_installmentamount As Nullable(Of Decimal), ByVal p_interestrate As Nullable(Of Decimal), ByVal p_disbursementdate As Nullable(Of DateTime), ByVal p_periodinmonths As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByVal p_saverecord As Nullable(Of Boolean), ByVal p_creditdebit As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' A Nothing or empty name both fall back to the configured default name, so passing ""
		' behaves the same as passing Nothing.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name must match the database object exactly, because GetStoredProcCommand
		' sets CommandType.StoredProcedure and sends this text as the command.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GenerateEcsSchedule")
		' A ReturnValue parameter is filled by the server after execution, so the caller's
		' incoming return_value only acts as a placeholder here.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))
		' Every optional input follows this same pattern: a value goes through as is, and a
		' Nullable with no value becomes DBNull, which the procedure sees as SQL NULL. Adding or
		' removing an argument means keeping this pair of branches consistent.
		If p_emicalculationtype.HasValue Then
			db.AddParameter(dbCommand, "@p_emiCalculationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_emicalculationtype)
		Else
			db.AddParameter(dbCommand, "@p_emiCalculationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_ecsmandateid.HasValue Then
			db.AddParameter(dbCommand, "@p_ecsMandateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecsmandateid)
		Else
			db.AddParameter(dbCommand, "@p_ecsMandateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_expirydate.HasValue Then
			db.AddParameter(dbCommand, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expirydate)
		Else
			db.AddParameter(dbCommand, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_installmentapplicationfrequency.HasValue Then
			db.AddParameter(dbCommand, "@p_installmentApplicationFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentapplicationfrequency)
		Else
			db.AddParameter(dbCommand, "@p_installmentApplicationFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_interestcompoundingfrequency.HasValue Then
			db.AddParameter(dbCommand, "@p_interestCompoundingFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_interestcompoundingfrequency)
		Else
			db.AddParameter(dbCommand, "@p_interestCompoundingFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_firstinstallmentdate.HasValue Then
			db.AddParameter(dbCommand, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_firstinstallmentdate)
		Else
			db.AddParameter(dbCommand, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_disbursedamount.HasValue Then
			' Both money amounts use DbType.Currency, so they travel as the provider's money type
			' rather than as a plain decimal.
			db.AddParameter(dbCommand, "@p_disbursedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_disbursedamount)
		Else
			db.AddParameter(dbCommand, "@p_disbursedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_installmentamount.HasValue Then
			db.AddParameter(dbCommand, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
		Else
			db.AddParameter(dbCommand, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_interestrate.HasValue Then
			' The interest rate and period use DbType.Decimal without an explicit precision or
			' scale, so the provider infers them from the value passed.
			db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
		Else
			db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_disbursementdate.HasValue Then
			db.AddParameter(dbCommand, "@p_disbursementDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_disbursementdate)
		Else
			db.AddParameter(dbCommand, "@p_disbursementDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_periodinmonths.HasValue Then
			db.AddParameter(dbCommand, "@p_periodInMonths", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_periodinmonths)
		Else
			db.AddParameter(dbCommand, "@p_periodInMonths", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid.HasValue Then
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_saverecord.HasValue Then
			' The save flag travels as a boolean. A Nothing value reaches the procedure as NULL
			' rather than False, so the procedure's own NULL handling decides what happens.
			db.AddParameter(dbCommand, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_saverecord)
		Else
			db.AddParameter(dbCommand, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_creditdebit.HasValue Then
			db.AddParameter(dbCommand, "@p_creditDebit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditdebit)
		Else
			db.AddParameter(dbCommand, "@p_creditDebit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput: the caller's current string is sent in, and after execution the
		' procedure's text is read back into the same ByRef variable.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Output string parameters need an explicit size for the returned text to fit. The
		' returned message is limited to the 4000 characters set here.
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from configuration for every call. Long schedule generations that
			' exceed it end with an exception from ExecuteDataSet.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			' Passing the transaction to ExecuteDataSet runs the command on that transaction's
			' connection, so its work commits or rolls back together with the caller's other
			' commands.
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' The out-values are read only after ExecuteDataSet has finished, which is when the
			' provider has filled the output and return parameters.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' If the procedure leaves @error NULL, the caller's error string is left exactly as it
			' was passed in. For example, "" stays "" rather than becoming Nothing.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			Return dataSetValue
		Catch e As Exception
			Throw e
		Finally
			' The close is guarded three ways. With a transaction, the connection belongs to the
			' caller and must stay open. Without one, it is closed only if it exists and is still
			' open, so a failure before the connection opened does not cause a second error here.
			If ([transaction] Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function



	''' <summary>
	''' This is the simplest overload for pr_x_GetAccountData. It uses the default connection string
	''' and no transaction by forwarding Nothing for both.
	''' </summary>
	Public Shared Function pr_x_GetAccountData( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		' The ByRef arguments pass through to the full overload, so whatever it writes to
		' return_value and error reaches this method's caller as well.
		Dim dataSetValue As DataSet = pr_x_GetAccountData(Nothing, return_value,
												   p_accountheadid, _
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload targets a named connection string with no transaction. The full overload falls
	''' back to the default when the name is Nothing or empty.
	''' </summary>
	Public Shared Function pr_x_GetAccountData( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountData(Nothing, return_value,
										p_accountheadid, _
										[error], _
										debug, _
										connectionStringName)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload runs inside the caller's transaction. The Database object is still built from
	''' the default connection string name, but execution uses the transaction's connection.
	''' </summary>
	Public Shared Function pr_x_GetAccountData( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountData([transaction], return_value,
												   p_accountheadid, _
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This full overload does the work for every pr_x_GetAccountData variant. It sends one account
	''' head id, returns the procedure's result sets, and copies back the return value and error
	''' message.
	''' </summary>
	Public Shared Function pr_x_GetAccountData( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAccountData")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))
		If p_accountheadid.HasValue Then
			' A Nothing account head id is sent as NULL rather than rejected here, so any
			' validation of a missing id happens inside the procedure.
			db.AddParameter(dbCommand, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			' The debug flag is optional. Nothing reaches the procedure as NULL, which leaves the
			' procedure's own handling of NULL in effect.
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			' The return value and error are copied before returning, because the Finally block
			' may close the connection right after this point.
			Return dataSetValue
		Catch e As Exception
			Throw e
		Finally
			If ([transaction] Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function



	''' <summary>
	''' This is the simplest pr_x_GetAccountHeadBalance overload. Besides the DataSet, the balance
	''' comes back through the ByRef p_out_balance.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadBalance( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef p_out_balance As Nullable(Of Decimal), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		' p_out_balance is ByRef along the whole chain, so the value written by the full overload
		' reaches the original caller.
		Dim dataSetValue As DataSet = pr_x_GetAccountHeadBalance(Nothing, return_value,
												   p_accountheadid, _
												   p_out_balance,
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload uses a named connection string without a transaction, and forwards to the full
	''' overload.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadBalance( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef p_out_balance As Nullable(Of Decimal), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountHeadBalance(Nothing, return_value,
										p_accountheadid, _
										p_out_balance,
										[error], _
										debug, _
										connectionStringName)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload runs inside the caller's transaction on the default connection string name,
	''' and forwards to the full overload.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadBalance( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef p_out_balance As Nullable(Of Decimal), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountHeadBalance([transaction], return_value,
												   p_accountheadid, _
												   p_out_balance,
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This full overload does the work for all pr_x_GetAccountHeadBalance variants. It sends the
	''' account head id and reads back three things: the return value, the balance and the error
	''' message.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadBalance( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountheadid As Nullable(Of Integer), _
			  ByRef p_out_balance As Nullable(Of Decimal), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAccountHeadBalance")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))
		If p_accountheadid.HasValue Then
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The balance is InputOutput and the caller's current value is sent as is, without the
		' HasValue-to-DBNull step the inputs use. After execution it is copied back only if not
		' DBNull. For example, if the caller passes 0 and the procedure leaves the balance NULL,
		' the caller still holds 0 afterwards.
		db.AddParameter(dbCommand, "@p_out_Balance", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_balance)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' The returned object is cast straight to Nullable(Of Decimal), so the provider must
			' return a decimal-compatible value for the money-typed parameter.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_Balance")) Then
				p_out_balance = CType(db.GetParameterValue(dbCommand, "@p_out_Balance"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			' The DataSet is returned alongside the out-values. A caller that only needs the
			' balance can ignore it.
			Return dataSetValue
		Catch e As Exception
			Throw e
		Finally
			If ([transaction] Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function



	''' <summary>
	''' This is the simplest pr_x_GetAccountHeadId overload. It takes an account id, uses the
	''' default connection and no transaction.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadId( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		' Both Nothing arguments pick the defaults in the full overload: a fresh connection and
		' the configured connection string name.
		Dim dataSetValue As DataSet = pr_x_GetAccountHeadId(Nothing, return_value,
												   p_accountid, _
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload uses a named connection string without a transaction.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadId( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountHeadId(Nothing, return_value,
										p_accountid, _
										[error], _
										debug, _
										connectionStringName)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload runs inside the caller's transaction, which must still be open when it is
	''' called.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadId( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountHeadId([transaction], return_value,
												   p_accountid, _
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This full overload does the work for all pr_x_GetAccountHeadId variants. The result comes
	''' only through the DataSet, the return value and the error text, because there is no dedicated
	''' output parameter.
	''' </summary>
	Public Shared Function pr_x_GetAccountHeadId( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAccountHeadId")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))
		If p_accountid.HasValue Then
			' A Nothing account id is sent as NULL, so the procedure decides what a missing
			' account means.
			db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			' Without a transaction, this return still runs the Finally block, so the connection
			' is closed before the caller reads the DataSet. That is possible because
			' ExecuteDataSet has already filled it in memory.
			Return dataSetValue
		Catch e As Exception
			Throw e
		Finally
			If ([transaction] Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function



	''' <summary>
	''' This is the simplest pr_x_GetAccountInformationData overload, with the default connection
	''' and no transaction.
	''' </summary>
	Public Shared Function pr_x_GetAccountInformationData( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountInformationData(Nothing, return_value,
												   accountid, _
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload uses a named connection string without a transaction.
	''' </summary>
	Public Shared Function pr_x_GetAccountInformationData( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountInformationData(Nothing, return_value,
										accountid, _
										[error], _
										debug, _
										connectionStringName)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This overload runs inside the caller's transaction on the default connection string name.
	''' </summary>
	Public Shared Function pr_x_GetAccountInformationData( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		Dim dataSetValue As DataSet = pr_x_GetAccountInformationData([transaction], return_value,
												   accountid, _
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
	''' <summary>
	''' This full overload does the work for all pr_x_GetAccountInformationData variants. It sends
	''' one account id, returns every selected result set, and copies back the return value and
	''' error.
	''' </summary>
	Public Shared Function pr_x_GetAccountInformationData( _
	  ByVal [transaction] As DbTransaction, _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal accountid As Nullable(Of Integer), _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean), _
			  ByVal connectionStringName As String _
		) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetAccountInformationData")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))
		If accountid.HasValue Then
			' The parameter name sent to the database is @accountId, without the p_ prefix the
			' other procedures here use, so it must match this procedure's own declaration.
			db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
			End If
			' Each result set the procedure selects becomes a table in this DataSet, in the order
			' the procedure produces them.
			Return dataSetValue
		Catch e As Exception
			Throw e
		Finally
			If ([transaction] Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Function



	''' <summary>
	''' This overload searches accounts by several optional criteria. The integer criterion is
	''' Nullable, while the text criteria are plain strings passed through unchanged, so Nothing and
	''' "" may reach the procedure differently depending on the full overload.
	''' </summary>
	Public Overloads Shared Function pr_x_GetAccountsBySearchUtility( _
			  ByRef return_value As Nullable(Of Integer), _
			  ByVal p_joint As String, _
			  ByVal p_gurantor As String, _
			  ByVal p_nominee As String, _
			  ByVal p_clientid As Nullable(Of Integer), _
			  ByVal p_oldaccountnumber As String, _
			  ByVal p_qualification As String, _
			  ByVal p_pan As String, _
			  ByVal p_staffnumber As String, _
			  ByVal p_address As String, _
			  ByRef [error] As String, _
			  ByVal debug As Nullable(Of Boolean) _
		) As DataSet

		' It forwards with Nothing for the transaction and Nothing for the connection string name,
		' so the search runs on a fresh connection from the configured default and the ByRef
		' return value and error flow back through.
		Dim dataSetValue As DataSet = pr_x_GetAccountsBySearchUtility(Nothing, return_value,
												   p_joint, _
												   p_gurantor, _
												   p_nominee, _
												   p_clientid,
												   p_oldaccountnumber, _
												   p_qualification, _
												   p_pan, _
												   p_staffnumber, _
												   p_address,
												   [error], _
												   debug, _
												   Nothing)

		Return (dataSetValue)

	End Function
End Class
