' Calls three stored procedures through the Enterprise Library Database abstraction and hands back
' each procedure's result sets as a DataSet. For each procedure, the full overload picks a
' database by connection string name and builds a stored procedure command with one parameter per
' argument. It runs the command either alone or inside a caller's DbTransaction, then copies the
' return value and output parameters back into the ByRef arguments. Shorter overloads forward to a
' fuller one, filling in Nothing for the transaction, the connection string name, or both. The
' only shared state is read from ConfigManager: the default connection string name and the command
' timeout.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


	''' <summary>
	''' </summary>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_EcsMandate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_ecstypeid As Nullable(Of Int32), ByVal p_ecscompanyid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_executionday As Nullable(Of Int32), ByVal p_frequency As Nullable(Of Int32), ByVal p_ecsamount As Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_banklistid As Nullable(Of Int32), ByVal p_branchlistid As Nullable(Of Int32), ByVal p_accountuserno As String, ByVal p_sequenceno As String, ByVal p_userid As Nullable(Of Int32), ByRef p_out_newtransactionno As Nullable(Of Int32), ByRef [Error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		'Begin Function Body
		Dim db As Database
		' An empty string is treated the same as Nothing, so both fall back to the configured
		' default name; the shorter overloads rely on this when they pass Nothing.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' Any other name is handed to the factory unchanged, so it must match a configured
			' connection string.
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is fixed here; every parameter below is attached to this one command
		' object, which the Finally block later checks for an open connection.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_EcsMandate")
		' The ReturnValue direction ignores the value passed in, so the caller's current
		' return_value has no effect on the call; it is overwritten only after execution, and only
		' when the procedure produced a non-null result.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each nullable argument follows the same pattern: a value is passed as is, and an empty
		' Nullable becomes DBNull.Value so the procedure receives SQL NULL. Boxing an empty
		' Nullable directly would give Nothing instead of DBNull, which is why both branches
		' exist.
		If p_transactiontype.HasValue Then
			db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
		Else
			db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountid.HasValue Then
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_ecstypeid.HasValue Then
			db.AddParameter(dbCommand, "@p_ecsTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecstypeid)
		Else
			db.AddParameter(dbCommand, "@p_ecsTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_ecscompanyid.HasValue Then
			db.AddParameter(dbCommand, "@p_ecsCompanyId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecscompanyid)
		Else
			db.AddParameter(dbCommand, "@p_ecsCompanyId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Dates go as DbType.DateTime, so any time of day on p_fromdate and p_todate is sent along
		' with the date.
		If p_fromdate.HasValue Then
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_todate.HasValue Then
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_executionday.HasValue Then
			db.AddParameter(dbCommand, "@p_executionDay", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_executionday)
		Else
			db.AddParameter(dbCommand, "@p_executionDay", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_frequency.HasValue Then
			db.AddParameter(dbCommand, "@p_frequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_frequency)
		Else
			db.AddParameter(dbCommand, "@p_frequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' DbType.Currency maps the decimal to a money type on the server, which keeps four decimal
		' places; for example, 1250.50 is sent unchanged.
		If p_ecsamount.HasValue Then
			db.AddParameter(dbCommand, "@p_ecsAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ecsamount)
		Else
			db.AddParameter(dbCommand, "@p_ecsAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Strings are tested against Nothing only, so an empty string is sent as an empty value,
		' not as NULL.
		If p_remarks IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
		Else
			db.AddParameter(dbCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The size is set after either branch, so it also covers the DBNull case; longer remark
		' text is cut by the provider to 300 characters rather than rejected.
		dbCommand.Parameters("@p_remarks").Size = 300
		If p_banklistid.HasValue Then
			db.AddParameter(dbCommand, "@p_bankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
		Else
			db.AddParameter(dbCommand, "@p_bankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_branchlistid.HasValue Then
			db.AddParameter(dbCommand, "@p_branchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchlistid)
		Else
			db.AddParameter(dbCommand, "@p_branchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountuserno IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountUserNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountuserno)
		Else
			db.AddParameter(dbCommand, "@p_accountUserNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The account user number and the sequence number are both capped at 25 characters in the
		' same way.
		dbCommand.Parameters("@p_accountUserNo").Size = 25
		If p_sequenceno IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_sequenceNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_sequenceno)
		Else
			db.AddParameter(dbCommand, "@p_sequenceNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		dbCommand.Parameters("@p_sequenceNo").Size = 25
		If p_userid.HasValue Then
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' InputOutput rather than Output means the caller's current p_out_newtransactionno is also
		' sent in; the number the procedure writes is copied back after execution.
		db.AddParameter(dbCommand, "@p_out_newTransactionNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_newtransactionno)
		' The caller's current Error text is sent in as well. After execution it is replaced only
		' if the procedure returns a non-null value, so a caller that reuses a variable may still
		' see text from an earlier call.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [Error])
		' An output string parameter needs an explicit size to receive a value; 4000 bounds how
		' much error text can come back.
		dbCommand.Parameters("@error").Size = 4000
		' debug is the last parameter added; an empty value sends NULL, which leaves the
		' procedure's own handling of an unset flag in charge.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The timeout is set inside Try, so a failure while reading the configuration still
			' reaches the Finally cleanup.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction, the database object opens its own connection. With one, the
			' command runs on the transaction's connection, and that connection is left open for
			' the caller to commit or roll back.
			If transaction Is Nothing Then
				' Output and return values are available only once execution has finished, so they
				' are read after ExecuteDataSet returns.
				Dim returnValue As DataSet = db.ExecuteDataSet(dbCommand)

				' Each value is fetched twice, once for the DBNull test and once for the
				' conversion. When the procedure leaves a value NULL, the ByRef argument keeps
				' whatever the caller passed in.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					' CType unboxes the returned Int32 into a Nullable(Of Int32); for example, a
					' returned 0 gives return_value = 0 with HasValue True.
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_newTransactionNo")) Then
					p_out_newtransactionno = CType(db.GetParameterValue(dbCommand, "@p_out_newTransactionNo"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[Error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If
				Return returnValue
			Else
				'Execute this query as part of the given transaction
				Dim returnValue As DataSet = db.ExecuteDataSet(dbCommand, transaction)

				' The transactional branch reads the same three values in the same order as the
				' branch above, so any change to the outputs must be made in both branches.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_newTransactionNo")) Then
					p_out_newtransactionno = CType(db.GetParameterValue(dbCommand, "@p_out_newTransactionNo"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[Error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If
				' Returning here leaves the connection open, since the Finally condition requires
				' transaction to be Nothing.
				Return returnValue
			End If
		Catch ex As Exception
			' Any exception from building or executing the command goes on to the caller. The
			' ByRef arguments then keep their incoming values, because the copy-back lines were
			' never reached.
			Throw ex
		Finally
			' All three checks are needed: a transactional call must leave the caller's connection
			' open, and the command may have no connection, or an already closed one, if execution
			' failed early or the database object closed it itself.
			If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				'This Is a non-transaction query in which case we created the connection; so Close it.
				dbCommand.Connection.Close()
			End If
		End Try

		'End of automated code
		'End Function Body
	End Function

	''' <summary>
	''' </summary>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_ecsTransaction(ByRef return_value As Nullable(Of Int32), ByVal p_ecslotnumber As Nullable(Of Int32), ByVal p_ecsmandateid As Nullable(Of Int32), ByVal p_ecstransactiondate As Nullable(Of DateTime), ByVal p_ledgerid As Nullable(Of Int32), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_ecsflag As Nullable(Of Int32), ByVal p_chequereturnreasonid As Nullable(Of Int32), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Int32), ByVal p_accountnumber As String, ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
		' Passing Nothing for both the transaction and the connection string name gives a
		' standalone call against the configured default database.
		Dim returnValue As DataSet = pr_x_ecsTransaction(Nothing, return_value, p_ecslotnumber, p_ecsmandateid, p_ecstransactiondate, p_ledgerid, p_transactiontype, p_ecsflag, p_chequereturnreasonid, p_remarks, p_userid, p_accountnumber, warning, [Error], debug, Nothing)
		Return returnValue
	End Function

	''' <summary>
	''' </summary>
	''' <param name="connectionStringName">The name of connection string.</param>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_ecsTransaction(ByRef return_value As Nullable(Of Int32), ByVal p_ecslotnumber As Nullable(Of Int32), ByVal p_ecsmandateid As Nullable(Of Int32), ByVal p_ecstransactiondate As Nullable(Of DateTime), ByVal p_ledgerid As Nullable(Of Int32), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_ecsflag As Nullable(Of Int32), ByVal p_chequereturnreasonid As Nullable(Of Int32), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Int32), ByVal p_accountnumber As String, ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' Only the connection string name comes from the caller; the call runs outside any
		' transaction.
		Dim returnValue As DataSet = pr_x_ecsTransaction(Nothing, return_value, p_ecslotnumber, p_ecsmandateid, p_ecstransactiondate, p_ledgerid, p_transactiontype, p_ecsflag, p_chequereturnreasonid, p_remarks, p_userid, p_accountnumber, warning, [Error], debug, connectionStringName)
		Return returnValue
	End Function

	''' <summary>
	''' </summary>
	''' <param name="transaction">A valid DbTransaction object.</param>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_ecsTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_ecslotnumber As Nullable(Of Int32), ByVal p_ecsmandateid As Nullable(Of Int32), ByVal p_ecstransactiondate As Nullable(Of DateTime), ByVal p_ledgerid As Nullable(Of Int32), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_ecsflag As Nullable(Of Int32), ByVal p_chequereturnreasonid As Nullable(Of Int32), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Int32), ByVal p_accountnumber As String, ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
		' The transaction is passed through, while Nothing selects the default connection string
		' name. The database object is still created from that name, so the transaction should
		' belong to the same database.
		Dim returnValue As DataSet = pr_x_ecsTransaction(transaction, return_value, p_ecslotnumber, p_ecsmandateid, p_ecstransactiondate, p_ledgerid, p_transactiontype, p_ecsflag, p_chequereturnreasonid, p_remarks, p_userid, p_accountnumber, warning, [Error], debug, Nothing)
		Return returnValue
	End Function

	''' <summary>
	''' </summary>
	''' <param name="transaction">A valid DbTransaction object.</param>
	''' <param name="connectionStringName">The name of connection string.</param>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_ecsTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_ecslotnumber As Nullable(Of Int32), ByVal p_ecsmandateid As Nullable(Of Int32), ByVal p_ecstransactiondate As Nullable(Of DateTime), ByVal p_ledgerid As Nullable(Of Int32), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_ecsflag As Nullable(Of Int32), ByVal p_chequereturnreasonid As Nullable(Of Int32), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Int32), ByVal p_accountnumber As String, ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		'Begin Function Body
		Dim db As Database
		' Same rule as in pr_x_EcsMandate: Nothing or an empty name selects
		' ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Parameter names here use a capitalised style such as @p_EcsLotNumber; GetParameterValue
		' below looks parameters up by these exact names.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_ecsTransaction")
		' As above, the incoming return_value is not used by the ReturnValue direction.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each nullable input is sent as its value or as DBNull.Value, in the same pattern as
		' pr_x_EcsMandate.
		If p_ecslotnumber.HasValue Then
			db.AddParameter(dbCommand, "@p_EcsLotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecslotnumber)
		Else
			db.AddParameter(dbCommand, "@p_EcsLotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_ecsmandateid.HasValue Then
			db.AddParameter(dbCommand, "@p_EcsMandateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecsmandateid)
		Else
			db.AddParameter(dbCommand, "@p_EcsMandateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_ecstransactiondate.HasValue Then
			db.AddParameter(dbCommand, "@p_EcsTransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_ecstransactiondate)
		Else
			db.AddParameter(dbCommand, "@p_EcsTransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_ledgerid.HasValue Then
			db.AddParameter(dbCommand, "@p_LedgerId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ledgerid)
		Else
			db.AddParameter(dbCommand, "@p_LedgerId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_transactiontype.HasValue Then
			db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
		Else
			db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_ecsflag.HasValue Then
			db.AddParameter(dbCommand, "@p_EcsFlag", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecsflag)
		Else
			db.AddParameter(dbCommand, "@p_EcsFlag", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_chequereturnreasonid.HasValue Then
			db.AddParameter(dbCommand, "@p_ChequeReturnReasonId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequereturnreasonid)
		Else
			db.AddParameter(dbCommand, "@p_ChequeReturnReasonId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Only Nothing becomes NULL; an empty string is sent as is.
		If p_remarks IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
		Else
			db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Remarks here allow up to 1000 characters, unlike the 300 used for pr_x_EcsMandate.
		dbCommand.Parameters("@p_Remarks").Size = 1000
		If p_userid.HasValue Then
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountnumber IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_AccountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
		Else
			db.AddParameter(dbCommand, "@p_AccountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' The account number is capped at 15 characters, and the provider truncates longer input
		' to this size.
		dbCommand.Parameters("@p_AccountNumber").Size = 15
		' warning is InputOutput, so the caller's current text is sent in; it is overwritten only
		' when the procedure returns a non-null warning.
		db.AddParameter(dbCommand, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
		dbCommand.Parameters("@warning").Size = 1000
		' Error uses the same 4000 size as in pr_x_EcsMandate; both output strings need a size set
		' to receive text.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [Error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' The configured timeout applies to both the standalone and the transactional path.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				' The result sets the procedure selects become the tables of this DataSet; a
				' procedure that selects nothing still yields a DataSet, only without tables.
				Dim returnValue As DataSet = db.ExecuteDataSet(dbCommand)

				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				' Unlike pr_x_EcsMandate, this procedure reports a warning instead of a new
				' transaction number, so the outputs read back are the return value, the warning
				' and the error.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@warning")) Then
					warning = CType(db.GetParameterValue(dbCommand, "@warning"), String)
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[Error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If
				Return returnValue
			Else
				'Execute this query as part of the given transaction
				Dim returnValue As DataSet = db.ExecuteDataSet(dbCommand, transaction)

				' Same copy-back as the standalone branch, for the run inside the caller's
				' transaction.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@warning")) Then
					warning = CType(db.GetParameterValue(dbCommand, "@warning"), String)
				End If
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[Error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If
				Return returnValue
			End If
		Catch ex As Exception
			' Rethrowing leaves the transaction, if any, untouched; the caller decides whether to
			' roll back.
			Throw ex
		Finally
			' The connection is closed only for standalone calls, so a caller's transaction keeps
			' its connection across several procedure calls.
			If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
				'This Is a non-transaction query in which case we created the connection; so Close it.
				dbCommand.Connection.Close()
			End If
		End Try

		'End of automated code
		'End Function Body
	End Function

	''' <summary>
	''' </summary>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_EcsTransactionExecuation(ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_username As Nullable(Of Int32), ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
		' Forwards with no transaction and no connection string name, so the call is standalone
		' and uses the default database.
		Dim returnValue As DataSet = pr_x_EcsTransactionExecuation(Nothing, return_value, p_lotnumber, p_orgelementid, p_trdate, p_transactiontype, p_username, warning, [Error], debug, Nothing)
		Return returnValue
	End Function

	''' <summary>
	''' </summary>
	''' <param name="connectionStringName">The name of connection string.</param>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_EcsTransactionExecuation(ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_username As Nullable(Of Int32), ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
		' Forwards the caller's connection string name with no transaction.
		Dim returnValue As DataSet = pr_x_EcsTransactionExecuation(Nothing, return_value, p_lotnumber, p_orgelementid, p_trdate, p_transactiontype, p_username, warning, [Error], debug, connectionStringName)
		Return returnValue
	End Function

	''' <summary>
	''' </summary>
	''' <param name="transaction">A valid DbTransaction object.</param>
	''' <returns>A DataSet filled with the result of the query.</returns>
	Public Overloads Shared Function pr_x_EcsTransactionExecuation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByVal p_username As Nullable(Of Int32), ByRef warning As String, ByRef [Error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
		' Forwards the caller's transaction and passes Nothing as the connection string name,
		' which selects the configured default database.
		Dim returnValue As DataSet = pr_x_EcsTransactionExecuation(transaction, return_value, p_lotnumber, p_orgelementid, p_trdate, p_transactiontype, p_username, warning, [Error], debug, Nothing)
		Return returnValue
	End Function

End Class
