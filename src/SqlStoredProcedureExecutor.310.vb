' Wraps five SQL Server stored procedures as static methods that each return every result set of
' one procedure as a DataSet. For four of the procedures, up to three shorter overloads pass
' Nothing for the transaction, the connection string name or both, and forward to a full overload
' that does the work. The first procedure is reached through its full overload alone. Each full
' overload resolves a Database, builds a stored-procedure command, binds a return value, nullable
' inputs, an input/output error string and a debug flag, then runs the command with or without the
' caller's transaction. Afterwards it copies the return value and the error text back into the
' ByRef arguments, and it closes the connection itself only when no transaction was given.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	#Region "pr_x_r_exceptionalTransactions"
	''' <summary>
	''' Full overload for the exceptional-transactions procedure; the other full overloads below
	''' follow the same sequence of database, command, parameters, execution, output read-back and
	''' cleanup.
	''' </summary>
	Public Shared Function pr_x_r_exceptionalTransactions(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so passing ""
		' behaves the same as passing Nothing; any other name is handed to DatabaseFactory
		' unchanged.
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		' Create Command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_exceptionalTransactions")
		' Because the direction is ReturnValue, the caller's incoming return_value is not sent as
		' input; the parameter only exists so the procedure's RETURN code can be read after
		' execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value maps to DBNull.Value so the procedure receives an explicit SQL
		' NULL; leaving the parameter value as Nothing would not send NULL in the same way.
		If p_fromdate IsNot Nothing Then
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate IsNot Nothing Then
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' InputOutput means the caller's current error text is sent in and the procedure's output
		' replaces it afterwards, provided the procedure does not leave it NULL.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' String output parameters need an explicit size for the returned text to come back; 4000
		' caps the message length, so longer error text is cut at 4000 characters.
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' Every call uses the same configured timeout; these methods take no per-call
			' override.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			' Execute the Command returning multiple values
			Dim results As DataSet
			' With no transaction the library opens and manages a connection itself; with one, the
			' command runs on the transaction's connection so the report sees that transaction's
			' uncommitted work.
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' Output and return values are read only after ExecuteDataSet has consumed all result
			' sets, because SQL Server sends them after the rows. A NULL leaves the caller's
			' return_value as it was passed in.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				' DirectCast unboxes the boxed Int32 straight into Int32?; a non-integer value
				' here would throw InvalidCastException.
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			End If

			' When the procedure leaves @error NULL, the caller's [error] keeps whatever string it
			' held on entry rather than being cleared.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			' The Finally block still runs after this Return, so cleanup happens before the caller
			' gets the DataSet.
			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owned it; a caller-supplied
			' transaction's connection must stay open so the caller can commit or roll back.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	#End Region

	#Region "pr_x_r_expirySecurityDocuments"
	''' <summary>
	''' Shortest overload: no transaction and the default connection name; it forwards Nothing for
	''' both to the full overload.
	''' </summary>
	Public Shared Function pr_x_r_expirySecurityDocuments(ByRef return_value As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_accountid As Nullable(Of [Int32]), p_asondate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_expirySecurityDocuments(Nothing, return_value, p_accountheadid, p_accountid, p_asondate, [error], _
			debug, Nothing)
	End Function
	''' <summary>
	''' Same as the shortest overload but with a connection string name; Nothing or "" here still
	''' ends up on the default.
	''' </summary>
	Public Shared Function pr_x_r_expirySecurityDocuments(ByRef return_value As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_accountid As Nullable(Of [Int32]), p_asondate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Return pr_x_r_expirySecurityDocuments(Nothing, return_value, p_accountheadid, p_accountid, p_asondate, [error], _
			debug, connectionStringName)
	End Function
	''' <summary>
	''' Runs inside the caller's transaction on the default connection name; the caller keeps
	''' ownership of that transaction and its connection.
	''' </summary>
	Public Shared Function pr_x_r_expirySecurityDocuments(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_accountid As Nullable(Of [Int32]), p_asondate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_expirySecurityDocuments(transaction, return_value, p_accountheadid, p_accountid, p_asondate, [error], _
			debug, Nothing)
	End Function
	''' <summary>
	''' Full overload for the security-document expiry procedure; the inputs are an account head id,
	''' an account id and an as-on date, and each may be Nothing to send NULL.
	''' </summary>
	Public Shared Function pr_x_r_expirySecurityDocuments(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_accountid As Nullable(Of [Int32]), p_asondate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		' Create Command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_expirySecurityDocuments")
		' Same return-value binding as the other procedures; the incoming value is ignored and
		' only overwritten on a non-NULL result.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each optional input is added exactly once in either branch, so the parameter list always
		' has the same names whether or not a value was supplied.
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountid IsNot Nothing Then
			db.AddParameter(cmd, "@p_accountId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(cmd, "@p_accountId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_asondate IsNot Nothing Then
			db.AddParameter(cmd, "@p_asOndate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(cmd, "@p_asOndate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Same 4000-character input/output error channel as the other procedures; the size is set
		' right after the parameter is added and before execution.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		' A Nothing debug flag sends NULL, which is different from sending False; how the
		' procedure treats NULL is decided on the server.
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			' Execute the Command returning multiple values
			Dim results As DataSet
			' Choice between the library-managed connection and the caller's transaction, as in
			' the first procedure.
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' Return value and error text are copied back only after the DataSet has been filled,
			' so a failure during execution leaves both ByRef arguments unchanged.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' Closing is skipped when a transaction was supplied, so the caller's transaction
			' connection stays usable after the report returns.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	#End Region

	#Region "pr_x_r_exportUnExportRegister"
	''' <summary>
	''' Shortest overload for the export/un-export register: default connection, no transaction.
	''' </summary>
	Public Shared Function pr_x_r_exportUnExportRegister(ByRef return_value As Nullable(Of [Int32]), p_exportunexportdate As Nullable(Of DateTime), p_isshowtype As Nullable(Of [byte]), p_bankcode As Nullable(Of [Int32]), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_exportUnExportRegister(Nothing, return_value, p_exportunexportdate, p_isshowtype, p_bankcode, [error], _
			debug, Nothing)
	End Function
	''' <summary>
	''' Named-connection overload without a transaction; it forwards to the full overload.
	''' </summary>
	Public Shared Function pr_x_r_exportUnExportRegister(ByRef return_value As Nullable(Of [Int32]), p_exportunexportdate As Nullable(Of DateTime), p_isshowtype As Nullable(Of [byte]), p_bankcode As Nullable(Of [Int32]), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Return pr_x_r_exportUnExportRegister(Nothing, return_value, p_exportunexportdate, p_isshowtype, p_bankcode, [error], _
			debug, connectionStringName)
	End Function
	''' <summary>
	''' Transaction overload on the default connection name.
	''' </summary>
	Public Shared Function pr_x_r_exportUnExportRegister(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_exportunexportdate As Nullable(Of DateTime), p_isshowtype As Nullable(Of [byte]), p_bankcode As Nullable(Of [Int32]), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_exportUnExportRegister(transaction, return_value, p_exportunexportdate, p_isshowtype, p_bankcode, [error], _
			debug, Nothing)
	End Function
	''' <summary>
	''' Full overload for the export register; the inputs are a date, a show-type byte and a bank
	''' code, and each is nullable.
	''' </summary>
	Public Shared Function pr_x_r_exportUnExportRegister(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_exportunexportdate As Nullable(Of DateTime), p_isshowtype As Nullable(Of [byte]), p_bankcode As Nullable(Of [Int32]), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		' Create Command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_exportUnExportRegister")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Nothing for the date sends NULL rather than a default DateTime, so the procedure can
		' tell "not given" from a real date.
		If p_exportunexportdate IsNot Nothing Then
			db.AddParameter(cmd, "@p_exportUnExportDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_exportunexportdate)
		Else
			db.AddParameter(cmd, "@p_exportUnExportDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' The show type is a byte, so only values from 0 to 255 can be passed, and the parameter
		' is bound as DbType.Byte to match.
		If p_isshowtype IsNot Nothing Then
			db.AddParameter(cmd, "@p_isShowType", DbType.[byte], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_isshowtype)
		Else
			db.AddParameter(cmd, "@p_isShowType", DbType.[byte], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_bankcode IsNot Nothing Then
			db.AddParameter(cmd, "@p_bankCode", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_bankcode)
		Else
			db.AddParameter(cmd, "@p_bankCode", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Error channel bound as in the other procedures; the caller's text goes in and any
		' non-NULL output comes back.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			' Execute the Command returning multiple values
			Dim results As DataSet
			' Transaction choice decides who owns the connection for the rest of this call.
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' NULL return codes leave return_value unchanged, so callers that need to detect "no
			' code" should set it to Nothing before calling.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' Cleanup only for connections this method opened; a transaction's connection is never
			' closed here.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	#End Region

	#Region "pr_x_r_fixedDepositDetail"
	''' <summary>
	''' Shortest overload for the fixed-deposit detail report; it forwards a selection code, a date
	''' range and an amount range.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositDetail(ByRef return_value As Nullable(Of [Int32]), p_selectioncriteria As [String], p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromamount As Nullable(Of [Decimal]), p_toamount As Nullable(Of [Decimal]), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_fixedDepositDetail(Nothing, return_value, p_selectioncriteria, p_fromdate, p_todate, p_fromamount, _
			p_toamount, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Named-connection overload with no transaction.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositDetail(ByRef return_value As Nullable(Of [Int32]), p_selectioncriteria As [String], p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromamount As Nullable(Of [Decimal]), p_toamount As Nullable(Of [Decimal]), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Return pr_x_r_fixedDepositDetail(Nothing, return_value, p_selectioncriteria, p_fromdate, p_todate, p_fromamount, _
			p_toamount, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Transaction overload on the default connection name.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositDetail(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_selectioncriteria As [String], p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromamount As Nullable(Of [Decimal]), p_toamount As Nullable(Of [Decimal]), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_fixedDepositDetail(transaction, return_value, p_selectioncriteria, p_fromdate, p_todate, p_fromamount, _
			p_toamount, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full overload for fixed-deposit detail; unlike the other procedures it takes a string
	''' selection code and two decimal amounts besides the dates.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositDetail(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_selectioncriteria As [String], p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_fromamount As Nullable(Of [Decimal]), p_toamount As Nullable(Of [Decimal]), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		' Create Command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_fixedDepositDetail")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The selection code is a reference type, so the check is against Nothing directly; an
		' empty string is not Nothing and is sent as an empty value, not NULL.
		If p_selectioncriteria IsNot Nothing Then
			' Fixed-length ANSI binding: a one-character code such as "A" is held as two
			' characters padded with a space on the server side.
			db.AddParameter(cmd, "@p_selectionCriteria", DbType.AnsiStringFixedLength, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_selectioncriteria)
		Else
			db.AddParameter(cmd, "@p_selectionCriteria", DbType.AnsiStringFixedLength, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' The size is set after the If/Else so it applies to both the value and the NULL branch.
		' With a size of 2, a longer input such as "ABC" is cut to "AB" before it is sent.
		cmd.Parameters("@p_selectionCriteria").Size = 2
		If p_fromdate IsNot Nothing Then
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate IsNot Nothing Then
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_fromamount IsNot Nothing Then
			' Currency binds as SQL money, which keeps four decimal places, so an amount such as
			' 12.34567 arrives as 12.3457.
			db.AddParameter(cmd, "@p_fromAmount", DbType.Currency, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_fromamount)
		Else
			db.AddParameter(cmd, "@p_fromAmount", DbType.Currency, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' The upper amount uses the same money binding; Nothing sends NULL, leaving that end of
		' the range open if the procedure treats NULL that way.
		If p_toamount IsNot Nothing Then
			db.AddParameter(cmd, "@p_toAmount", DbType.Currency, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_toamount)
		Else
			db.AddParameter(cmd, "@p_toAmount", DbType.Currency, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Same input/output error string as the other procedures, sized to 4000 on the next line.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			' Execute the Command returning multiple values
			Dim results As DataSet
			' Transaction choice as elsewhere; with a transaction, the detail rows reflect that
			' transaction's uncommitted changes.
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' Read-back happens after all result sets are loaded; a NULL code keeps the caller's
			' value.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection opened for this call is closed; a caller's transaction connection
			' is left alone.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	#End Region

	#Region "pr_x_r_fixedDepositInterest"
	''' <summary>
	''' Shortest overload for the fixed-deposit interest report, using the default connection and no
	''' transaction.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositInterest(ByRef return_value As Nullable(Of [Int32]), p_depositschemeid As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_fixedDepositInterest(Nothing, return_value, p_depositschemeid, p_accountheadid, p_fromdate, p_todate, _
			[error], debug, Nothing)
	End Function
	''' <summary>
	''' Named-connection overload; an empty name still resolves to the default.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositInterest(ByRef return_value As Nullable(Of [Int32]), p_depositschemeid As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Return pr_x_r_fixedDepositInterest(Nothing, return_value, p_depositschemeid, p_accountheadid, p_fromdate, p_todate, _
			[error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Transaction overload on the default connection name.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositInterest(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_depositschemeid As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean])) As DataSet
		Return pr_x_r_fixedDepositInterest(transaction, return_value, p_depositschemeid, p_accountheadid, p_fromdate, p_todate, _
			[error], debug, Nothing)
	End Function
	''' <summary>
	''' Full overload for fixed-deposit interest; the inputs are a deposit scheme id, an account
	''' head id and a from/to date range, and each is nullable.
	''' </summary>
	Public Shared Function pr_x_r_fixedDepositInterest(transaction As DbTransaction, ByRef return_value As Nullable(Of [Int32]), p_depositschemeid As Nullable(Of [Int32]), p_accountheadid As Nullable(Of [Int32]), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As [String], debug As Nullable(Of [Boolean]), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		' Create Command
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_fixedDepositInterest")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each id is sent as SQL NULL when Nothing, so filtering on a missing id is left to the
		' procedure.
		If p_depositschemeid IsNot Nothing Then
			db.AddParameter(cmd, "@p_depositSchemeId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_depositschemeid)
		Else
			db.AddParameter(cmd, "@p_depositSchemeId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_accountHeadId", DbType.[Int32], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' From and to dates are bound independently, so one end of the range can be NULL while the
		' other holds a value.
		If p_fromdate IsNot Nothing Then
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate IsNot Nothing Then
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' Error channel as in the other procedures; its text comes back through the ByRef [error]
		' argument.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, System.String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			' Execute the Command returning multiple values
			Dim results As DataSet
			' With no transaction the library manages the connection; with one, the call joins the
			' caller's transaction.
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' The return code is copied out only when it is non-NULL, after execution has
			' completed.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If
			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method opened it, which keeps a caller's
			' transaction open across the call.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
	#End Region

End Class
