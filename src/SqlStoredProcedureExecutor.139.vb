' Wraps several loan-related stored procedures as shared functions that each return the
' procedure's result sets as a DataSet. A full-signature function picks a Database by connection
' string name, builds a stored-procedure command, and adds its parameters: a return-value slot,
' nullable inputs sent as DBNull when empty, an in-out @error string and a @debug flag. It then
' runs the command either on its own or inside the caller's transaction. Afterwards it copies the
' procedure's return code and error text back into the caller's ByRef arguments. The shorter
' overloads pass Nothing for the transaction and/or connection string name and forward to the full
' signature.
Imports System.Data.Common
Imports System.Data.SqlTypes

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	''' <summary>
	''' Full signature for pr_p_GetLoanCaseStatusquery; return_value and [error] are ByRef so the
	''' caller receives the procedure's return code and error text alongside the DataSet.
	''' </summary>
	Public Shared Function pr_p_GetLoanCaseStatusquery(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal appraisaltypecode As String, _
		ByVal committeeid As Nullable(Of Integer), _
		ByVal loancaseid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		' An empty or Nothing connectionStringName means "use the default", so callers can pass
		' Nothing and still reach a database through the name held by ConfigManager.
		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The string must match the stored procedure's name in the database exactly, since it is
		' sent as the command text.
		Dim command As DbCommand = Db.GetStoredProcCommand("pr_p_GetLoanCaseStatusquery")
		' The value passed for a ReturnValue parameter is not sent to the server, so
		' return_value's incoming value has no effect; the slot only exists so the procedure's
		' RETURN code can be read back after execution.
		Db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing string becomes DBNull.Value so the procedure receives SQL NULL rather than no
		' value at all, e.g. appraisaltypecode Nothing sends NULL while "ABC" sends 'ABC'.
		If Not appraisaltypecode Is Nothing Then
			Db.AddParameter(command, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
		Else
			Db.AddParameter(command, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Fixes the declared length of the varchar parameter at 25; this is set after AddParameter
		' because it is applied to the parameter object in the collection, looked up by its exact
		' name.
		command.Parameters("@appraisalTypeCode").Size = 25
		' Nullable inputs follow one rule: HasValue sends the number, no value sends NULL, e.g.
		' committeeid 7 sends 7 and committeeid Nothing sends NULL.
		If committeeid.HasValue Then
			Db.AddParameter(command, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
		Else
			Db.AddParameter(command, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If loancaseid.HasValue Then
			Db.AddParameter(command, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
		Else
			Db.AddParameter(command, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput, so whatever text [error] holds on entry is sent in as well as
		' read back.
		Db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs a Size for ADO.NET to hold the returned text;
		' 4000 caps the error message length that can come back.
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The timeout is read from ConfigManager on each call, so one configured value governs
			' every procedure in this class.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim tmp_pr_p_GetLoanCaseStatusquery As DataSet
			' With no transaction the command runs on its own connection; with one, it joins the
			' caller's transaction so its work commits or rolls back together with theirs.
			If transaction Is Nothing Then
				tmp_pr_p_GetLoanCaseStatusquery = Db.ExecuteDataSet(command)
			Else
				tmp_pr_p_GetLoanCaseStatusquery = Db.ExecuteDataSet(command, transaction)
			End If
			' Output values are only readable after execution; a DBNull return code leaves
			' return_value as the caller passed it.
			If Not IsDBNull(Db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(Db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' Same rule for the error text: if the procedure leaves @error NULL, [error] keeps its
			' incoming value, so callers should clear it before the call if they test it
			' afterwards.
			If Not IsDBNull(Db.GetParameterValue(command, "@error")) Then
				[error] = CType(Db.GetParameterValue(command, "@error"), String)
			End If
			Return tmp_pr_p_GetLoanCaseStatusquery
		Catch e As Exception
			Throw e
		Finally
			' Only a connection this method opened for itself is closed; when a transaction is
			' supplied the connection belongs to the caller and must stay open for their later
			' commands and commit.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Simplest overload: no transaction and the default connection string name, forwarding
	''' everything to the full signature.
	''' </summary>
	Public Shared Function pr_p_GetLoanCases(ByRef return_value As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanCases(Nothing, return_value, p_schemepurposeid, p_loancaseid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Adds a named connection string but still runs outside any transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanCases(ByRef return_value As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanCases(Nothing, return_value, p_schemepurposeid, p_loancaseid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction against the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanCases(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanCases(transaction, return_value, p_schemepurposeid, p_loancaseid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full signature for pr_p_GetLoanCases; both ids are optional filters whose absence is sent to
	''' the procedure as NULL.
	''' </summary>
	Public Shared Function pr_p_GetLoanCases(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = Db.GetStoredProcCommand("pr_p_GetLoanCases")
		' Registered first and read back after execution; its incoming value is not sent.
		Db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The parameter names below must match what the procedure declares, including the p_
		' prefix used by this procedure.
		If p_schemepurposeid.HasValue Then
			Db.AddParameter(command, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemepurposeid)
		Else
			Db.AddParameter(command, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_loancaseid.HasValue Then
			Db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
		Else
			Db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' In-out error text sized to 4000 so the returned message has room, as in the other
		' wrappers.
		Db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' Set inside the Try so a failure here still runs the Finally block that closes any
			' open connection.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim tmp_pr_p_GetLoanCases As DataSet
			' Choosing the overload with the transaction is what ties this call to the caller's
			' unit of work.
			If transaction Is Nothing Then
				tmp_pr_p_GetLoanCases = Db.ExecuteDataSet(command)
			Else
				tmp_pr_p_GetLoanCases = Db.ExecuteDataSet(command, transaction)
			End If
			' Return code copied back only when the procedure produced one.
			If Not IsDBNull(Db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(Db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' Error text copied back only when not NULL; otherwise [error] is left as passed in.
			If Not IsDBNull(Db.GetParameterValue(command, "@error")) Then
				[error] = CType(Db.GetParameterValue(command, "@error"), String)
			End If
			Return tmp_pr_p_GetLoanCases
		Catch e As Exception
			Throw e
		Finally
			' Closes the connection only in the standalone case, leaving a caller's transactional
			' connection open.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest overload for pr_p_GetLoanDocRate; defaults both transaction and connection string
	''' name to Nothing.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRate(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocRate(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string, no transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRate(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanDocRate(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRate(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocRate(transaction, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full signature for pr_p_GetLoanDocRate, taking a loan case id and a committee id, each sent
	''' as NULL when empty.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRate(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Command text is the procedure name; parameter names below use the lower-camel spelling
		' this procedure expects.
		Dim command As DbCommand = Db.GetStoredProcCommand("pr_p_GetLoanDocRate")
		Db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_loancaseid.HasValue Then
			Db.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
		Else
			Db.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_committeeid.HasValue Then
			Db.AddParameter(command, "@p_committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
		Else
			Db.AddParameter(command, "@p_committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Shares the @error contract of the other wrappers: sent in, sized 4000, read back after
		' execution.
		Db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' Timeout taken from configuration for this single call.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim tmp_pr_p_GetLoanDocRate As DataSet
			' Standalone execution when no transaction is given, otherwise inside it.
			If transaction Is Nothing Then
				tmp_pr_p_GetLoanDocRate = Db.ExecuteDataSet(command)
			Else
				tmp_pr_p_GetLoanDocRate = Db.ExecuteDataSet(command, transaction)
			End If
			' Output parameters are read only after ExecuteDataSet has finished.
			If Not IsDBNull(Db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(Db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(Db.GetParameterValue(command, "@error")) Then
				[error] = CType(Db.GetParameterValue(command, "@error"), String)
			End If
			Return tmp_pr_p_GetLoanDocRate
		Catch e As Exception
			Throw e
		Finally
			' The transaction owner remains responsible for its connection; only standalone calls
			' close here.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest overload for pr_p_GetLoanDocRateCW, with the same parameter list as
	''' pr_p_GetLoanDocRate.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRateCW(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocRateCW(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string, no transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRateCW(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanDocRateCW(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRateCW(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocRateCW(transaction, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full signature for pr_p_GetLoanDocRateCW; it differs from pr_p_GetLoanDocRate only in the
	''' procedure it calls.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocRateCW(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Only this name separates the call from pr_p_GetLoanDocRate, so changing it changes which
		' procedure runs.
		Dim command As DbCommand = Db.GetStoredProcCommand("pr_p_GetLoanDocRateCW")
		Db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_loancaseid.HasValue Then
			Db.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
		Else
			Db.AddParameter(command, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_committeeid.HasValue Then
			Db.AddParameter(command, "@p_committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
		Else
			Db.AddParameter(command, "@p_committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' In-out error text; the caller's current [error] value goes in.
		Db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim tmp_pr_p_GetLoanDocRateCW As DataSet
			' Transaction choice decides whether this call can be rolled back with the caller's
			' other work.
			If transaction Is Nothing Then
				tmp_pr_p_GetLoanDocRateCW = Db.ExecuteDataSet(command)
			Else
				tmp_pr_p_GetLoanDocRateCW = Db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(Db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(Db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			' A NULL error result leaves [error] unchanged.
			If Not IsDBNull(Db.GetParameterValue(command, "@error")) Then
				[error] = CType(Db.GetParameterValue(command, "@error"), String)
			End If
			Return tmp_pr_p_GetLoanDocRateCW
		Catch e As Exception
			Throw e
		Finally
			' Standalone calls close their connection; transactional ones leave it to the caller.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest overload for pr_p_GetLoanDocument, adding an optional show-all flag to the loan
	''' case and scheme purpose ids.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocument(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_showalldocuments As Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocument(Nothing, return_value, p_loancaseid, p_schemepurposeid, p_showalldocuments, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string, no transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocument(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_showalldocuments As Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanDocument(Nothing, return_value, p_loancaseid, p_schemepurposeid, p_showalldocuments, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Caller's transaction, default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocument(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_showalldocuments As Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocument(transaction, return_value, p_loancaseid, p_schemepurposeid, p_showalldocuments, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full signature for pr_p_GetLoanDocument; p_showalldocuments is a nullable flag sent as NULL
	''' when the caller gives no value.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocument(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_schemepurposeid As Nullable(Of Integer), _
		ByVal p_showalldocuments As Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Procedure name used as command text; parameter names below must match its declaration.
		Dim command As DbCommand = Db.GetStoredProcCommand("pr_p_GetLoanDocument")
		Db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_loancaseid.HasValue Then
			Db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
		Else
			Db.AddParameter(command, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_schemepurposeid.HasValue Then
			Db.AddParameter(command, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemepurposeid)
		Else
			Db.AddParameter(command, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The show-all flag follows the same null rule as the ids: True or False is sent as given,
		' Nothing becomes NULL.
		If p_showalldocuments.HasValue Then
			Db.AddParameter(command, "@p_ShowAllDocuments", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showalldocuments)
		Else
			Db.AddParameter(command, "@p_ShowAllDocuments", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			' This procedure's debug parameter is registered as @Debug, capitalised unlike the
			' other wrappers, to match the name it declares.
			Db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			Db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim tmp_pr_p_GetLoanDocument As DataSet
			If transaction Is Nothing Then
				tmp_pr_p_GetLoanDocument = Db.ExecuteDataSet(command)
			Else
				tmp_pr_p_GetLoanDocument = Db.ExecuteDataSet(command, transaction)
			End If
			' Return code and error text are read back after execution, each only when not NULL.
			If Not IsDBNull(Db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(Db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			If Not IsDBNull(Db.GetParameterValue(command, "@error")) Then
				[error] = CType(Db.GetParameterValue(command, "@error"), String)
			End If
			Return tmp_pr_p_GetLoanDocument
		Catch e As Exception
			Throw e
		Finally
			' Same closing rule as the other wrappers: only standalone calls close their
			' connection.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest overload for pr_p_GetLoanDocumentRate; passes Nothing for both transaction and
	''' connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocumentRate(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_p_GetLoanDocumentRate(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Named connection string, no transaction.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocumentRate(ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_p_GetLoanDocumentRate(Nothing, return_value, p_loancaseid, p_committeeid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs in the caller's transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetLoanDocumentRate(ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Integer), _
		ByVal p_loancaseid As Nullable(Of Integer), _
		ByVal p_committeeid As Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		' Forwards with Nothing for the connection string name, so the default name held by
		' ConfigManager is used.
		Return pr_p_GetLoanDocumentRate(transaction, return_value, p_loancaseid, p_committeeid, [error], debug, Nothing)
	End Function

End Class
