' Runs report stored procedures and returns each one's result sets as a DataSet, through
' Enterprise Library's Database abstraction. Each full overload builds a stored-procedure command,
' turns every nullable argument into a typed input parameter or DBNull, executes it, and copies
' the procedure's return code and @error text back into the caller's ByRef arguments. Shorter
' overloads pass Nothing for the transaction or connection name and let the full overload resolve
' them. ConfigManager supplies the default connection string name and the command timeout that
' every call uses. When a transaction is passed, the command runs inside it and the caller keeps
' control of the connection; otherwise any connection left open on the command is closed in the
' Finally block.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlTypes
Partial Public Class SqlStoredProcedureExecutor

#Region "Reports"
	''' <summary>
	''' Full overload for the exported transaction register. When transaction is Nothing the call
	''' runs on its own connection; when it is supplied, the call runs inside it and leaves that
	''' connection open. return_value and [error] are changed only when the procedure hands back a
	''' non-null value.
	''' </summary>
	Public Shared Function Pr_x_r_GetExportedTransactionRegister(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_date As Nullable(Of DateTime), p_banklistid As Nullable(Of Int32), p_branchlistid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim dbx As Database
		' IsNullOrEmpty treats Nothing and "" alike, so both fall back to the connection name from
		' ConfigManager; any other string must name a configured connection or CreateDatabase
		' fails before a command exists.
		If String.IsNullOrEmpty(connectionStringName) Then
			dbx = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbx = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The procedure name must match the database object exactly. Parameters are then added by
		' name, so their order here does not bind them to the procedure's positions.
		Dim cmd As DbCommand = dbx.GetStoredProcCommand("Pr_x_r_GetExportedTransactionRegister")
		' A ReturnValue parameter is not sent to the server. The incoming return_value only fills
		' the slot, and the real return code is read back after execution.
		dbx.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable compared with IsNot Nothing tests HasValue. The Else branch sends DBNull
		' explicitly because ADO.NET treats a parameter whose Value is Nothing as not supplied,
		' not as SQL NULL.
		If p_date IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			dbx.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Same rule as the date: a missing bank list id becomes SQL NULL, and how the procedure
		' reads NULL here is decided on the server side.
		If p_banklistid IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
		Else
			dbx.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_branchlistid IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchlistid)
		Else
			dbx.AddParameter(cmd, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error goes both ways. The caller's current text is sent in, and whatever the procedure
		' leaves in it comes back after execution.
		dbx.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size, or SqlClient refuses to
		' execute. Any message longer than 4000 characters comes back truncated to that length.
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Everything above runs outside the Try, so a failure while creating the database or
		' adding parameters propagates without reaching the Finally block.
		Try
			' The timeout is applied to this one command. It covers the execution and the filling
			' of every result set into the DataSet.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, ExecuteDataSet manages its own connection. With one, it
			' executes on the transaction's connection, which must come from a compatible database
			' for the call to succeed.
			If transaction Is Nothing Then
				ds = dbx.ExecuteDataSet(cmd)
			Else
				ds = dbx.ExecuteDataSet(cmd, transaction)
			End If
			' Output and return values can be read only after ExecuteDataSet has consumed all
			' result sets. If the value is DBNull, return_value keeps whatever the caller passed
			' in, so a caller holding 5 from an earlier call still sees 5.
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(dbx.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' A NULL @error leaves the caller's string untouched rather than replacing it with
			' Nothing. A non-null value, even an empty one, overwrites it.
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@error")) Then
				[error] = CType(dbx.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			' The exception is rethrown to the caller unchanged in type. The Finally block still
			' runs before it leaves this method.
			Throw ex
		Finally
			' Closing is skipped when a transaction was given, because closing the transaction's
			' connection would end the caller's unit of work. The state check avoids closing a
			' connection that ExecuteDataSet already closed.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' Convenience form with no transaction and the default connection name. It forwards Nothing
	''' for both to the full overload, so the ByRef outputs come back through it.
	''' </summary>
	Public Shared Function Pr_x_r_GetFDInterestCertificate(ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFDInterestCertificate(Nothing,return_value,p_accountid,p_fromdate,p_todate,[error],debug,Nothing)
	End Function
	''' <summary>
	''' Same as the shorter form, except that the caller names the connection. An empty string still
	''' falls back to the configured default.
	''' </summary>
	Public Shared Function Pr_x_r_GetFDInterestCertificate(ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return Pr_x_r_GetFDInterestCertificate(Nothing,return_value,p_accountid,p_fromdate,p_todate,[error],debug,connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction and resolves the database from the default connection
	''' name. The command then executes on the transaction's own connection, which stays open
	''' afterwards.
	''' </summary>
	Public Shared Function Pr_x_r_GetFDInterestCertificate(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFDInterestCertificate(transaction,return_value,p_accountid,p_fromdate,p_todate,[error],debug,Nothing)
	End Function

	''' <summary>
	''' Full overload for the interest certificate. It follows the same build, execute and read-back
	''' sequence as the exported transaction register, with an account id and a from/to date range
	''' as inputs.
	''' </summary>
	Public Shared Function Pr_x_r_GetFDInterestCertificate(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim dbx As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbx = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbx = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Each of the three filters below is sent as SQL NULL when its Nullable argument has no
		' value. Passing Nothing for both dates therefore leaves the range to the procedure's own
		' NULL handling.
		Dim cmd As DbCommand = dbx.GetStoredProcCommand("Pr_x_r_GetFDInterestCertificate")
		dbx.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountid IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			dbx.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_fromdate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			dbx.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_todate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			dbx.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		dbx.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Same 4000-character limit as every @error parameter in this class; the value must match
		' the size declared by the procedure to avoid truncation.
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' With a transaction, the connection belongs to the caller and must be open. Without
			' one, Enterprise Library opens a connection for this command.
			If transaction Is Nothing Then
				ds = dbx.ExecuteDataSet(cmd)
			Else
				ds = dbx.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(dbx.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@error")) Then
				[error] = CType(dbx.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Only the no-transaction path closes here. A caller-supplied transaction stays open
			' and must still be committed or rolled back by that caller.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' No transaction and the default connection; forwards all six report filters unchanged to the
	''' full overload.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositComparativeReport(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFixedDepositComparativeReport(Nothing,return_value,p_accountheadid,p_periodunit,p_depositfromdate,p_deposittodate,p_maturityfromdate,p_maturitytodate,[error],debug,Nothing)
	End Function
	Public Shared Function Pr_x_r_GetFixedDepositComparativeReport(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return Pr_x_r_GetFixedDepositComparativeReport(Nothing,return_value,p_accountheadid,p_periodunit,p_depositfromdate,p_deposittodate,p_maturityfromdate,p_maturitytodate,[error],debug,connectionStringName)
	End Function

	''' <summary>
	''' Caller transaction with the default connection name; the filter arguments pass through in
	''' the same order as the full overload declares them.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositComparativeReport(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFixedDepositComparativeReport(transaction,return_value,p_accountheadid,p_periodunit,p_depositfromdate,p_deposittodate,p_maturityfromdate,p_maturitytodate,[error],debug,Nothing)
	End Function

	''' <summary>
	''' Full overload for the comparative report. It takes six optional filters: an account head id,
	''' a period unit, and deposit and maturity date ranges. Any filter left as Nothing reaches the
	''' procedure as NULL.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositComparativeReport(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim dbx As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbx = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbx = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = dbx.GetStoredProcCommand("Pr_x_r_GetFixedDepositComparativeReport")
		dbx.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			dbx.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The period unit is passed as a plain Int32. Its meaning belongs to the procedure, and no
		' range is checked on this side.
		If p_periodunit IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
		Else
			dbx.AddParameter(cmd, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The deposit and maturity ranges are independent pairs. A from date with no to date sends
		' one bound as a value and the other as NULL.
		If p_depositfromdate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_DepositFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositfromdate)
		Else
			dbx.AddParameter(cmd, "@p_DepositFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_deposittodate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_DepositToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_deposittodate)
		Else
			dbx.AddParameter(cmd, "@p_DepositToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_maturityfromdate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_MaturityFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_maturityfromdate)
		Else
			dbx.AddParameter(cmd, "@p_MaturityFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_maturitytodate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_MaturityToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_maturitytodate)
		Else
			dbx.AddParameter(cmd, "@p_MaturityToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		dbx.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Size must be set after AddParameter because the Enterprise Library AddParameter call
		' used here takes no size argument.
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = dbx.ExecuteDataSet(cmd)
			Else
				ds = dbx.ExecuteDataSet(cmd, transaction)
			End If
			' Read only after ExecuteDataSet returns; reading before execution would yield the
			' value that was sent in, not the procedure's result.
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(dbx.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@error")) Then
				[error] = CType(dbx.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' Summary counterpart of the comparative report with an identical parameter list. Changes to
	''' one signature usually need matching changes to the other and to both command builders.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositComparativeSummaryReport(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFixedDepositComparativeSummaryReport(Nothing,return_value,p_accountheadid,p_periodunit,p_depositfromdate,p_deposittodate,p_maturityfromdate,p_maturitytodate,[error],debug,Nothing)
	End Function
	Public Shared Function Pr_x_r_GetFixedDepositComparativeSummaryReport(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return Pr_x_r_GetFixedDepositComparativeSummaryReport(Nothing,return_value,p_accountheadid,p_periodunit,p_depositfromdate,p_deposittodate,p_maturityfromdate,p_maturitytodate,[error],debug,connectionStringName)
	End Function

	''' <summary>
	''' Transaction-bound form of the summary report using the default connection name.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositComparativeSummaryReport(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFixedDepositComparativeSummaryReport(transaction,return_value,p_accountheadid,p_periodunit,p_depositfromdate,p_deposittodate,p_maturityfromdate,p_maturitytodate,[error],debug,Nothing)
	End Function

	Public Shared Function Pr_x_r_GetFixedDepositComparativeSummaryReport(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_periodunit As Nullable(Of Int32), p_depositfromdate As Nullable(Of DateTime), p_deposittodate As Nullable(Of DateTime), p_maturityfromdate As Nullable(Of DateTime), p_maturitytodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim dbx As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbx = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbx = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Only this procedure name differs from the comparative report. Every parameter name below
		' is the same, so the server-side procedure must declare the same names.
		Dim cmd As DbCommand = dbx.GetStoredProcCommand("Pr_x_r_GetFixedDepositComparativeSummaryReport")
		dbx.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			dbx.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_periodunit IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
		Else
			dbx.AddParameter(cmd, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_depositfromdate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_DepositFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositfromdate)
		Else
			dbx.AddParameter(cmd, "@p_DepositFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_deposittodate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_DepositToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_deposittodate)
		Else
			dbx.AddParameter(cmd, "@p_DepositToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_maturityfromdate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_MaturityFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_maturityfromdate)
		Else
			dbx.AddParameter(cmd, "@p_MaturityFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_maturitytodate IsNot Nothing Then
			dbx.AddParameter(cmd, "@p_MaturityToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_maturitytodate)
		Else
			dbx.AddParameter(cmd, "@p_MaturityToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		dbx.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The same 4000-character limit on @error applies here as in the other reports.
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbx.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = dbx.ExecuteDataSet(cmd)
			Else
				ds = dbx.ExecuteDataSet(cmd, transaction)
			End If
			' CType to Nullable(Of Int32) succeeds only for an Int32-compatible value, which the
			' ReturnValue direction provides once the value is not DBNull.
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(dbx.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(dbx.GetParameterValue(cmd, "@error")) Then
				[error] = CType(dbx.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The same cleanup rule holds for the summary report: only a self-managed connection
			' is closed.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' Convenience form with no transaction and the default connection; forwards a from/to date
	''' range with Nothing for both the transaction and the connection name.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositDetail(ByRef return_value As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFixedDepositDetail(Nothing,return_value,p_fromdate,p_todate,[error],debug,Nothing)
	End Function
	''' <summary>
	''' Named-connection form without a transaction; an empty connection name is passed on unchanged
	''' for the full overload to interpret.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositDetail(ByRef return_value As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return Pr_x_r_GetFixedDepositDetail(Nothing,return_value,p_fromdate,p_todate,[error],debug,connectionStringName)
	End Function

	''' <summary>
	''' Transaction-bound form. It passes Nothing as the connection name, so the configured default
	''' is used to build the command that runs on the transaction's connection.
	''' </summary>
	Public Shared Function Pr_x_r_GetFixedDepositDetail(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return Pr_x_r_GetFixedDepositDetail(transaction,return_value,p_fromdate,p_todate,[error],debug,Nothing)
	End Function

#End Region

End Class
