' Static wrappers that each run one stored procedure through the Enterprise Library Data block and
' hand back its result sets as a DataSet. A full method picks a Database from a connection string
' name, or from ConfigManager.ConnectionStringName when none is given. It builds a
' stored-procedure command and adds parameters, sending SQL NULL for arguments without a value. It
' then executes, with or without the caller's transaction, and copies return and output values
' back into the ByRef arguments. Shorter overloads only forward to a fuller one, filling the
' transaction or connection name with Nothing. A connection is closed afterwards only when no
' transaction was passed, because a transaction's connection stays with the caller.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_d_RdPenaltyInstallment"


	''' <summary>
	''' <para>Stored Procedure Name : pr_d_RdPenaltyInstallment</para>
	''' </summary>
	Shared Public Function pr_d_RdPenaltyInstallment(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_accountid As Integer?, ByVal p_dtworkingdate As DateTime?, ByRef p_out_penaltyinstallment As Decimal?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		' Both Nothing and an empty string fall back to the configured default name, so passing ""
		' targets the same database as passing Nothing.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The command's text is the procedure name, so it must match the procedure in the database
		' exactly.
		Dim cmd As DbCommand = TryCast(db.GetStoredProcCommand("pr_d_RdPenaltyInstallment"), DbCommand)

		' A ReturnValue parameter ignores the value passed in; only the integer the procedure
		' RETURNs is read back after execution.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' An Integer? without a value is sent as DBNull.Value, so the procedure receives SQL NULL
		' rather than zero.
		If p_accountid.HasValue Then
			db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_dtworkingdate.HasValue Then
			db.AddParameter(cmd, "@p_dtWorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dtworkingdate)
		Else
			db.AddParameter(cmd, "@p_dtWorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' This parameter is InputOutput, so the caller's current value goes in and the procedure's
		' value replaces it below. DbType.Currency is sent to SQL Server as money.
		db.AddParameter(cmd, "@p_out_PenaltyInstallment", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_penaltyinstallment)

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Variable-length output parameters need an explicit size. Output text longer than 4000
		' characters comes back cut to that length.
		cmd.Parameters("@error").Size = 4000

		' Debug follows the same rule: no value means SQL NULL, so the procedure's own handling of
		' NULL decides the behaviour.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from configuration on every call, not from the Database default.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
			' the command runs on the transaction's connection so its work commits or rolls back
			' with the caller's other statements.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' Output values are read only after execution has finished. A DBNull result leaves the
			' caller's ByRef variable unchanged, so with return_value = 5 and no RETURN value the
			' caller still sees 5.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' If the procedure leaves the penalty output NULL, the caller's
			' p_out_penaltyinstallment keeps the value it had before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_PenaltyInstallment")) Then
				p_out_penaltyinstallment = db.GetParameterValue(cmd, "@p_out_PenaltyInstallment")
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				' The same rule applies here: a NULL @error keeps whatever string the caller
				' passed in.
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			' All ByRef outputs are assigned before this return, so the caller sees them together
			' with the DataSet.
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' When a transaction was supplied its connection must stay open for later commands, so
			' the connection is closed only on the non-transaction path. This runs on failure as
			' well as on success.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function
#End Region

#Region "pr_d_TDSCalculation"
	''' <summary>
	''' <para>Stored Procedure Name : pr_d_TDSCalculation</para>
	''' </summary>
	Overloads Shared Public Function pr_d_TDSCalculation(ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByVal userid As Integer?, ByVal optype As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		
	' This overload uses no transaction and the default connection name. It forwards the ByRef
	' arguments so their output values reach the caller.
	Return pr_d_TDSCalculation(Nothing, return_value, fromdate, todate, category, orgelementid, userid, optype, [error], debug, Nothing)
		
	End Function

	Overloads Shared Public Function pr_d_TDSCalculation(ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByVal userid As Integer?, ByVal optype As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

	' This overload uses no transaction and the named connection. An empty or Nothing name still
	' falls back to the default.
	Return pr_d_TDSCalculation(Nothing, return_value, fromdate, todate, category, orgelementid, userid, optype, [error], debug, connectionStringName)

	End Function

	Overloads Shared Public Function pr_d_TDSCalculation(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByVal userid As Integer?, ByVal optype As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		
		' This overload runs inside the caller's transaction on the default connection. The caller
		' must commit or roll back that transaction and close its connection.
		Return pr_d_TDSCalculation(transaction, return_value, fromdate, todate, category, orgelementid, userid, optype, [error], debug, Nothing)
	End Function

	Overloads Shared Public Function pr_d_TDSCalculation(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByVal userid As Integer?, ByVal optype As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
			
		Dim db As Database
		' A connection string name that is Nothing or empty selects
		' ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = TryCast(db.GetStoredProcCommand("pr_d_TDSCalculation"), DbCommand)

		' The incoming return_value is ignored here; only the procedure's RETURN code is copied
		' back later.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' The date range bounds become SQL NULL when they have no value, leaving the procedure to
		' decide what an open range means.
		If fromdate.HasValue Then
			db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' String is a reference type, so Nothing is the null case here; an empty string is sent as
		' an empty string, not as NULL.
		If category IsNot Nothing Then
			db.AddParameter(cmd, "@Category", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, category)
		Else
			db.AddParameter(cmd, "@Category", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Input text longer than 500 characters is cut to that length when sent, so a longer
		' category reaches the procedure shortened.
		cmd.Parameters("@Category").Size = 500

		If orgelementid.HasValue Then
			db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If userid.HasValue Then
			db.AddParameter(cmd, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
		Else
			db.AddParameter(cmd, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' OPType is passed through as an integer; its meaning is defined by the procedure.
		If optype.HasValue Then
			db.AddParameter(cmd, "@OPType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, optype)
		Else
			db.AddParameter(cmd, "@OPType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error is InputOutput with a 4000-character limit. The caller's string goes in and the
		' procedure's message replaces it if one is set.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The configured timeout applies to the whole call, including the rows returned.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' The transaction choice also decides in Finally whether this method closes the
			' connection.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' A NULL return value leaves the caller's return_value as it was before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' The error text is copied back only when the procedure set it, so callers that reuse
			' an [error] variable may still see an older message.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this call opened without a transaction is closed; a transaction's
			' connection is left open for the caller.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function
#End Region

#Region "pr_d_TDSPosting"
	''' <summary>
	''' <para>Stored Procedure Name : pr_d_TDSPosting</para>
	''' </summary>
	Overloads Shared Public Function pr_d_TDSPosting(ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

		' This overload uses no transaction and the default connection. return_query and [error]
		' are both filled from output parameters.
		Return pr_d_TDSPosting(Nothing, return_value, fromdate, todate, category, orgelementid, return_query, [error], debug, Nothing)

	End Function

	Overloads Shared Public Function pr_d_TDSPosting(ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		' This overload uses no transaction and the named connection, with the same fallback for
		' an empty name.
		Return pr_d_TDSPosting(Nothing, return_value, fromdate, todate, category, orgelementid, return_query, [error], debug, connectionStringName)

	End Function

	Overloads Shared Public Function pr_d_TDSPosting(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

		' This overload runs inside the caller's transaction on the default connection.
		Return pr_d_TDSPosting(transaction, return_value, fromdate, todate, category, orgelementid, return_query, [error], debug, Nothing)
	End Function

	Overloads Shared Public Function pr_d_TDSPosting(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal fromdate As DateTime?, ByVal todate As DateTime?, ByVal category As String, ByVal orgelementid As Integer?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = TryCast(db.GetStoredProcCommand("pr_d_TDSPosting"), DbCommand)

		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If fromdate.HasValue Then
			db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		Else
			db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If todate.HasValue Then
			db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		Else
			db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Nothing becomes SQL NULL, while "" is sent as an empty AnsiString.
		If category IsNot Nothing Then
			db.AddParameter(cmd, "@Category", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, category)
		Else
			db.AddParameter(cmd, "@Category", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' As in the calculation call, category text beyond 500 characters is cut off when sent.
		cmd.Parameters("@Category").Size = 500

		If orgelementid.HasValue Then
			db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @Return_Query is InputOutput. Its 4000-character size limits the text the procedure can
		' return through it.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		cmd.Parameters("@Return_Query").Size = 4000

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			' The query text is copied back only when non-NULL; otherwise return_query keeps its
			' incoming value.
			If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				' The error text is read after the query text, but both are read only after
				' execution has finished.
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only on the non-transaction path, even when execution
			' throws.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function
#End Region

#Region "pr_d_getAmountAndPeriodRange"
	''' <summary>
	''' <para>Stored Procedure Name : pr_d_getAmountAndPeriodRange</para>
	''' </summary>
	Overloads Shared Public Function pr_d_getAmountAndPeriodRange(ByRef return_value As Integer?, ByVal p_depositschemeid As Integer?, ByVal p_periodunit As Integer?, ByVal p_depositdate As DateTime?, ByVal p_depositperiod As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

		' This overload uses no transaction and the default connection. The four deposit inputs
		' pass through unchanged to the full form.
		Return pr_d_getAmountAndPeriodRange(Nothing, return_value, p_depositschemeid, p_periodunit, p_depositdate, p_depositperiod, [error], debug, Nothing)

	End Function

	Overloads Shared Public Function pr_d_getAmountAndPeriodRange(ByRef return_value As Integer?, ByVal p_depositschemeid As Integer?, ByVal p_periodunit As Integer?, ByVal p_depositdate As DateTime?, ByVal p_depositperiod As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		' This overload uses no transaction and the named connection.
		Return pr_d_getAmountAndPeriodRange(Nothing, return_value, p_depositschemeid, p_periodunit, p_depositdate, p_depositperiod, [error], debug, connectionStringName)

	End Function

	Overloads Shared Public Function pr_d_getAmountAndPeriodRange(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_depositschemeid As Integer?, ByVal p_periodunit As Integer?, ByVal p_depositdate As DateTime?, ByVal p_depositperiod As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet

		' This overload runs in the caller's transaction; the caller owns that connection and its
		' commit.
		Return pr_d_getAmountAndPeriodRange(transaction, return_value, p_depositschemeid, p_periodunit, p_depositdate, p_depositperiod, [error], debug, Nothing)
	End Function

	Overloads Shared Public Function pr_d_getAmountAndPeriodRange(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_depositschemeid As Integer?, ByVal p_periodunit As Integer?, ByVal p_depositdate As DateTime?, ByVal p_depositperiod As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = TryCast(db.GetStoredProcCommand("pr_d_getAmountAndPeriodRange"), DbCommand)

		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_depositschemeid.HasValue Then
			db.AddParameter(cmd, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
		Else
			db.AddParameter(cmd, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_periodunit.HasValue Then
			db.AddParameter(cmd, "@p_periodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
		Else
			db.AddParameter(cmd, "@p_periodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' A deposit date without a value becomes SQL NULL rather than DateTime.MinValue.
		If p_depositdate.HasValue Then
			db.AddParameter(cmd, "@p_depositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositdate)
		Else
			db.AddParameter(cmd, "@p_depositDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_depositperiod.HasValue Then
			db.AddParameter(cmd, "@p_depositPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositperiod)
		Else
			db.AddParameter(cmd, "@p_depositPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' Return value and error text are copied back only when non-NULL, keeping the caller's
			' earlier values otherwise.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is left open when the caller supplied a transaction.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function
#End Region

#Region "pr_d_getDepositSchemeByAccountHeadId"
	''' <summary>
	''' <para>Stored Procedure Name : pr_d_getDepositSchemeByAccountHeadId</para>
	''' </summary>
	Overloads Shared Public Function pr_d_getDepositSchemeByAccountHeadId(ByRef return_value As Integer?, ByVal p_accountheadid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		
	' This overload uses no transaction and the default connection, passing Nothing for both extra
	' arguments of the fuller form.
	Return pr_d_getDepositSchemeByAccountHeadId(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
		
	End Function

	Overloads Shared Public Function pr_d_getDepositSchemeByAccountHeadId(ByRef return_value As Integer?, ByVal p_accountheadid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

	' This overload uses no transaction and forwards the given connection string name.
	Return pr_d_getDepositSchemeByAccountHeadId(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)

	End Function

	Overloads Shared Public Function pr_d_getDepositSchemeByAccountHeadId(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_accountheadid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		
		' This overload forwards the caller's transaction with the default connection name.
		Return pr_d_getDepositSchemeByAccountHeadId(transaction, return_value, p_accountheadid, [error], debug, Nothing)
	End Function

#End Region


End Class
