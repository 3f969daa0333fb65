' Wraps SQL Server stored procedures as shared functions that return each procedure's result sets
' in a DataSet. They cover dividend pro-rata, register and warrant data, financial years, joint
' member details and ledgers. Each full overload resolves a Database from a named or configured
' connection string and builds a stored-procedure command. That command carries a return-value
' slot, nullable inputs mapped to DBNull, an in-out @error string and a @debug flag. It runs
' inside or outside a caller's transaction, and the return code and @error are copied back through
' ByRef arguments. The shorter overloads only supply Nothing for the transaction or connection
' name and forward to the overload taking both.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_sh_GetDividendProRata"

#If PocoClassGen <> "1" Then


''' <summary>
''' No shorter overloads exist for this procedure, so callers pass a transaction or Nothing, and a
''' connection string name or Nothing/empty for the configured default.
''' </summary>
Public Shared Function pr_sh_GetDividendProRata(transaction As DbTransaction, ByRef return_value As Integer?, p_startdate As Date?, p_dividendpercentage As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Dim db As Database
	' Nothing and an empty string both fall back to the connection name held by ConfigManager. Any
	' other value must be a name the Enterprise Library DatabaseFactory can resolve.
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetDividendProRata")
	' Because the direction is ReturnValue, the value return_value holds on entry is not sent to
	' the procedure. The slot only receives the procedure's RETURN code after execution.
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' Each nullable input is sent as its value when set and as DBNull otherwise, so the procedure
	' sees SQL NULL for an omitted argument.
	If (p_startdate IsNot Nothing) Then
		db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_startdate, DateTime))
	Else
		db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' For example, p_dividendpercentage = 12 sends Int32 12, while Nothing sends NULL.
	If (p_dividendpercentage IsNot Nothing) Then
		db.AddParameter(command, "@p_dividendPercentage", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_dividendpercentage, Int32))
	Else
		db.AddParameter(command, "@p_dividendPercentage", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' @error is in-out: the caller's current string is sent in, and the procedure may overwrite
	' it.
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' Fixing the size at 4000 lets the procedure return up to 4000 characters whatever the length
	' of the text passed in. Without it, the size would be inferred from the input, and a Nothing
	' input would leave a zero size, which the provider rejects for an output string.
	command.Parameters("@error").Size = 4000
	' A Nothing flag goes as NULL, leaving the choice of behaviour to the procedure's own handling
	' of NULL.
	If debug IsNot Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Boolean))
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	' Everything that touches the server sits in this Try so the Finally block runs on success and
	' failure alike. On failure the exception reaches the caller, and the ByRef outputs keep their
	' entry values because they are assigned only after a successful execution.
	Try
		' The timeout is read from configuration on each call, so changing
		' ConfigManager.CommandTimeOut affects the next execution of every procedure here.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' Without a transaction the library manages its own connection for this one call. With
		' one, the command runs on the transaction's connection, so its work commits or rolls back
		' with the caller's other statements.
		If (transaction Is Nothing) Then
			ds = db.ExecuteDataSet(command)
		Else
			ds = db.ExecuteDataSet(command, transaction)
		End If
		' Output values are read after ExecuteDataSet has filled the DataSet and closed its
		' reader, which is when ADO.NET exposes them. A NULL return code leaves the caller's
		' return_value as it was on entry.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
		End If
		' A NULL @error keeps whatever string the caller passed in, while a non-NULL one replaces
		' it. Callers that need to tell a fresh message from a stale one should clear the variable
		' before calling.
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed only when this method owns it. Under a caller's transaction it
		' must stay open so the caller can run further commands and then commit or roll back.
		If (transaction Is Nothing) Then
			If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function
#End If
#End Region

#Region "pr_sh_GetDividendRegister"
#If PocoClassGen <> "1" Then


''' <summary>
''' Simplest form: no transaction and the configured default connection name.
''' </summary>
Public Shared Function pr_sh_GetDividendRegister(ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetDividendRegister(Nothing, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, [error], debug, Nothing)


End Function


''' <summary>
''' Same as above but with a chosen connection string name; Nothing or empty still means the
''' configured default.
''' </summary>
Public Shared Function pr_sh_GetDividendRegister(ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetDividendRegister(Nothing, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, [error], debug, connectionStringName)


End Function


''' <summary>
''' Runs inside the caller's transaction and passes Nothing as the connection name, so the
''' configured default is resolved while execution uses the transaction's connection.
''' </summary>
Public Shared Function pr_sh_GetDividendRegister(transaction As DbTransaction, ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet


	Return SqlStoredProcedureExecutor.pr_sh_GetDividendRegister(transaction, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, [error], debug, Nothing)


End Function

''' <summary>
''' Takes a date range and a member-number range, each bound optional; how an open bound is
''' interpreted is decided by the procedure, since a missing bound simply arrives as NULL.
''' </summary>
Public Shared Function pr_sh_GetDividendRegister(transaction As DbTransaction, ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Dim db As Database
	' Same fallback rule as the other procedures: Nothing or empty selects ConfigManager's
	' connection name.
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetDividendRegister")
	' Only a receiving slot; the incoming return_value is not sent.
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If (p_fromdate IsNot Nothing) Then
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_fromdate, DateTime))
	Else
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_todate IsNot Nothing) Then
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_todate, DateTime))
	Else
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' For example, p_frommemberno = 100 with p_tomemberno = Nothing sends 100 and NULL.
	If (p_frommemberno IsNot Nothing) Then
		db.AddParameter(command, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_frommemberno, Int32))
	Else
		db.AddParameter(command, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_tomemberno IsNot Nothing) Then
		db.AddParameter(command, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_tomemberno, Int32))
	Else
		db.AddParameter(command, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' Same 4000-character ceiling for @error as the other procedures.
	command.Parameters("@error").Size = 4000
	If debug IsNot Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Boolean))
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' The transaction decides which connection is used and whether the Finally block may close
		' it.
		If (transaction Is Nothing) Then
			ds = db.ExecuteDataSet(command)
		Else
			ds = db.ExecuteDataSet(command, transaction)
		End If
		' Outputs are copied back only when not NULL, as elsewhere in this class.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' Closing is skipped under a caller's transaction so that transaction's connection remains
		' usable.
		If (transaction Is Nothing) Then
			If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End If
#End Region

#Region "pr_sh_GetDividendWarrant"
#If PocoClassGen <> "1" Then
''' <summary>
''' Same parameter list as pr_sh_GetDividendRegister; this form uses no transaction and the default
''' connection name.
''' </summary>
Public Shared Function pr_sh_GetDividendWarrant(ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetDividendWarrant(Nothing, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, [error], debug, Nothing)


End Function


''' <summary>
''' Forwards with no transaction and the caller's connection name, where Nothing or empty still
''' means the default.
''' </summary>
Public Shared Function pr_sh_GetDividendWarrant(ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetDividendWarrant(Nothing, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, [error], debug, connectionStringName)


End Function


''' <summary>
''' Forwards within the caller's transaction and with the default connection name.
''' </summary>
Public Shared Function pr_sh_GetDividendWarrant(transaction As DbTransaction, ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet


	Return SqlStoredProcedureExecutor.pr_sh_GetDividendWarrant(transaction, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, [error], debug, Nothing)


End Function

''' <summary>
''' Body matches the register procedure's except for the stored procedure name, so a change to one
''' parameter list is likely to need mirroring in the other.
''' </summary>
Public Shared Function pr_sh_GetDividendWarrant(transaction As DbTransaction, ByRef return_value As Integer?, p_fromdate As Date?, p_todate As Date?, p_frommemberno As Integer?, p_tomemberno As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	' The procedure name is the only detail that distinguishes this command from the register's.
	Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetDividendWarrant")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If (p_fromdate IsNot Nothing) Then
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_fromdate, DateTime))
	Else
		db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_todate IsNot Nothing) Then
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_todate, DateTime))
	Else
		db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_frommemberno IsNot Nothing) Then
		db.AddParameter(command, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_frommemberno, Int32))
	Else
		db.AddParameter(command, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_tomemberno IsNot Nothing) Then
		db.AddParameter(command, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_tomemberno, Int32))
	Else
		db.AddParameter(command, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	command.Parameters("@error").Size = 4000
	If debug IsNot Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Boolean))
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		' Timeout comes from configuration, as for the other procedures.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		If (transaction Is Nothing) Then
			ds = db.ExecuteDataSet(command)
		Else
			ds = db.ExecuteDataSet(command, transaction)
		End If
		' A NULL return code leaves return_value unchanged.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' Only a connection this method opened is closed here.
		If (transaction Is Nothing) Then
			If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function
#End If
#End Region

#Region "pr_sh_GetFinancialYear"
#If PocoClassGen <> "1" Then

Public Shared Function pr_sh_GetFinancialYear(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetFinancialYear(Nothing, return_value, [error], debug, Nothing)


End Function


''' <summary>
''' Forwards with no transaction and the caller's connection name.
''' </summary>
Public Shared Function pr_sh_GetFinancialYear(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetFinancialYear(Nothing, return_value, [error], debug, connectionStringName)


End Function


''' <summary>
''' Forwards within the caller's transaction and with the default connection name.
''' </summary>
Public Shared Function pr_sh_GetFinancialYear(transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet


	Return SqlStoredProcedureExecutor.pr_sh_GetFinancialYear(transaction, return_value, [error], debug, Nothing)


End Function

''' <summary>
''' With just three parameters, the result depends entirely on the procedure and the database state,
''' not on caller-supplied filters.
''' </summary>
Public Shared Function pr_sh_GetFinancialYear(transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetFinancialYear")
	' Receives the RETURN code; nothing is sent in through this slot.
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' The explicit size keeps returned messages of up to 4000 characters regardless of the
	' incoming text.
	command.Parameters("@error").Size = 4000
	If debug IsNot Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Boolean))
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' Without a transaction, the library runs the command on a connection of its own.
		If (transaction Is Nothing) Then
			ds = db.ExecuteDataSet(command)
		Else
			ds = db.ExecuteDataSet(command, transaction)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' Under a caller's transaction the connection is left open for the caller to finish with.
		If (transaction Is Nothing) Then
			If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function

#End If
#End Region

#Region "pr_sh_GetJointDetailsReport"
#If PocoClassGen <> "1" Then
''' <summary>
''' p_memberno and p_memberno1 are two independent optional member numbers, each sent as NULL when
''' Nothing.
''' </summary>
Public Shared Function pr_sh_GetJointDetailsReport(ByRef return_value As Integer?, p_memberno As Integer?, p_memberno1 As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetJointDetailsReport(Nothing, return_value, p_memberno, p_memberno1, [error], debug, Nothing)


End Function


''' <summary>
''' Forwards with no transaction and the caller's connection name.
''' </summary>
Public Shared Function pr_sh_GetJointDetailsReport(ByRef return_value As Integer?, p_memberno As Integer?, p_memberno1 As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetJointDetailsReport(Nothing, return_value, p_memberno, p_memberno1, [error], debug, connectionStringName)


End Function


''' <summary>
''' Forwards within the caller's transaction and with the default connection name.
''' </summary>
Public Shared Function pr_sh_GetJointDetailsReport(transaction As DbTransaction, ByRef return_value As Integer?, p_memberno As Integer?, p_memberno1 As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet


	Return SqlStoredProcedureExecutor.pr_sh_GetJointDetailsReport(transaction, return_value, p_memberno, p_memberno1, [error], debug, Nothing)


End Function

Public Shared Function pr_sh_GetJointDetailsReport(transaction As DbTransaction, ByRef return_value As Integer?, p_memberno As Integer?, p_memberno1 As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim command As DbCommand = db.GetStoredProcCommand("pr_sh_GetJointDetailsReport")
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' For example, p_memberno = 5 with p_memberno1 = Nothing sends 5 and NULL.
	If (p_memberno IsNot Nothing) Then
		db.AddParameter(command, "@p_memberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_memberno, Int32))
	Else
		db.AddParameter(command, "@p_memberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If (p_memberno1 IsNot Nothing) Then
		db.AddParameter(command, "@p_memberNo1", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_memberno1, Int32))
	Else
		db.AddParameter(command, "@p_memberNo1", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' Same 4000-character limit for the in-out message.
	command.Parameters("@error").Size = 4000
	If debug IsNot Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Boolean))
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		If (transaction Is Nothing) Then
			ds = db.ExecuteDataSet(command)
		Else
			ds = db.ExecuteDataSet(command, transaction)
		End If
		' Outputs are copied only when the procedure set them to a non-NULL value.
		If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
		End If
		If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
			[error] = CType(db.GetParameterValue(command, "@error"), String)
		End If
		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed only when no transaction was supplied.
		If (transaction Is Nothing) Then
			If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End If
	End Try
End Function
#End If
#End Region

#Region "pr_sh_GetLedger"
#If PocoClassGen <> "1" Then
''' <summary>
''' Takes one optional member id and forwards with Nothing for both the transaction and the
''' connection name.
''' </summary>
Public Shared Function pr_sh_GetLedger(ByRef return_value As Integer?, p_memberid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetLedger(Nothing, return_value, p_memberid, [error], debug, Nothing)


End Function


''' <summary>
''' Forwards with no transaction and the caller's connection name, where Nothing or empty means the
''' configured default.
''' </summary>
Public Shared Function pr_sh_GetLedger(ByRef return_value As Integer?, p_memberid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

	Return SqlStoredProcedureExecutor.pr_sh_GetLedger(Nothing, return_value, p_memberid, [error], debug, connectionStringName)


End Function


''' <summary>
''' Forwards within the caller's transaction and passes Nothing as the connection name, so the
''' configured default is used.
''' </summary>
Public Shared Function pr_sh_GetLedger(transaction As DbTransaction, ByRef return_value As Integer?, p_memberid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet


	Return SqlStoredProcedureExecutor.pr_sh_GetLedger(transaction, return_value, p_memberid, [error], debug, Nothing)


End Function


#End If
#End Region

End Class
