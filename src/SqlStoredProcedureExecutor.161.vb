' Wraps several SQL Server stored procedures as shared functions, each returning the procedure's
' result sets as a DataSet. Every wrapper follows one path: resolve a Database from a connection
' string name, build a stored procedure command, and add parameters with missing values turned
' into DBNull. It then runs the command on its own connection or inside the caller's transaction,
' and copies the return code and output parameters back into ByRef arguments. Shorter overloads
' only pass Nothing for the transaction or connection string name and forward to the longest
' overload of the same name, where all the work is done. Calls share no state; each builds its own
' Database and DbCommand.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	#Region "pr_psd_BGAppraisalConfig"
	''' <summary>
	''' Runs pr_psd_BGAppraisalConfig for one sheet number and hands back its result sets.
	''' return_value and error are sent in with the caller's values and overwritten only when the
	''' procedure leaves non-NULL values in them. This region has only the full overload, so callers
	''' pass transaction and connectionStringName themselves, either of which may be Nothing.
	''' </summary>
	Public Shared Function pr_psd_BGAppraisalConfig(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' Nothing and an empty name both fall back to the name held by ConfigManager, so the two
		' behave the same.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The parameter names added below must match the ones the procedure declares, because
		' stored procedure parameters are bound by name, not by position.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_BGAppraisalConfig")
		' The ReturnValue direction makes the provider capture the procedure's RETURN code after
		' execution; the value passed in only seeds the parameter object and is not used as input.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value is replaced by DBNull.Value so the procedure receives an
		' explicit SQL NULL. For example, p_sheetno = Nothing arrives as @p_SheetNo = NULL, while
		' p_sheetno = 3 arrives as 3.
		If p_sheetno IsNot Nothing Then
			db.AddParameter(command, "@p_SheetNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_sheetno)
		Else
			db.AddParameter(command, "@p_SheetNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput, so whatever text the caller holds in error is sent to the
		' procedure, which may replace it. Unlike the inputs above, it is added as is, without a
		' DBNull substitution.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit size so the provider can hold the
		' returned text; 4000 is the most characters error can bring back.
		command.Parameters("@error").Size = 4000
		' The debug flag follows the same rule as the sheet number: Nothing becomes SQL NULL, True
		' or False is sent as a bit.
		If debug IsNot Nothing Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The timeout comes from ConfigManager and is set on this command alone, so a
			' procedure that runs longer fails with a timeout exception that leaves through the
			' Catch below.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			' Without a transaction, the Database manages a connection of its own for this call.
			' With one, the command runs on the transaction's connection, so its work commits or
			' rolls back together with the caller's other statements.
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' Output values are read only after ExecuteDataSet has consumed every result set. The
			' IsDBNull guard keeps the caller's earlier return_value whenever the parameter holds
			' DBNull.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			' Same guard for error: if the procedure leaves @error NULL, the text the caller
			' passed in survives the call unchanged.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return dataSetValue

		Catch ex As Exception
				' A failure while executing or reading outputs propagates to the caller after
				' Finally runs, and on this path none of the ByRef arguments is updated. Failures
				' while building the command happen before the Try and are not caught here.
				Throw ex
			Finally
				' The connection is closed here only when this call owns it. A caller's
				' transaction keeps its connection open, because closing it would break that
				' transaction before the caller commits or rolls back. The Nothing check covers a
				' command that never had a connection attached, and the State check skips one
				' already closed.
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
		End Try
	End Function
#End Region
#Region "pr_psd_SB_GetSSAnalysisList"
	''' <summary>
	''' Convenience overload: no transaction, and the default connection string name from
	''' ConfigManager through the empty-name fallback.
	''' </summary>
	Public Shared Function pr_psd_SB_GetSSAnalysisList(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SB_GetSSAnalysisList(Nothing, return_value, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>
	''' Overload with a named connection string but no transaction; an empty name still falls back
	''' to the default.
	''' </summary>
	Public Shared Function pr_psd_SB_GetSSAnalysisList(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_psd_SB_GetSSAnalysisList(Nothing, return_value, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	''' <summary>
	''' Overload that joins the caller's transaction while passing Nothing for the connection string
	''' name.
	''' </summary>
	Public Shared Function pr_psd_SB_GetSSAnalysisList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SB_GetSSAnalysisList(transaction, return_value, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	Public Shared Function pr_psd_SB_GetSSAnalysisList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_SB_GetSSAnalysisList")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each optional input becomes SQL NULL when it has no value. For example, p_orgelementid =
		' Nothing with p_rowcount = 50 sends NULL and 50.
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_rowcount IsNot Nothing Then
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @p_out_totalRowCount is InputOutput, so the caller's current count is sent in too. It is
		' added directly, without the DBNull swap the inputs get.
		db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If p_criteria IsNot Nothing Then
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Setting Size on an input string limits what is sent: criteria longer than 1000
		' characters reach the procedure cut to their first 1000.
		command.Parameters("@p_criteria").Size = 1000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				' Same split as the other wrappers: its own connection when transaction is
				' Nothing, the transaction's connection otherwise.
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			' The total count is copied back only when the procedure set a non-NULL value;
			' otherwise p_out_totalrowcount keeps what the caller passed in.
			If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
				p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), System.Nullable(Of System.Int32))
			End If
			Return dataSetValue

		Catch ex As Exception
				Throw ex
			Finally
				' Same ownership rule as the other wrappers: only a connection opened for this
				' call alone is closed, and only if it is still open.
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
		End Try
	End Function
#End Region
#Region "pr_psd_SB_GetSSInsuranceData"
	''' <summary>
	''' Same four-overload shape as the analysis list; the shorter forms forward Nothing for the
	''' transaction, the connection string name, or both.
	''' </summary>
	Public Shared Function pr_psd_SB_GetSSInsuranceData(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SB_GetSSInsuranceData(Nothing, return_value, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	Public Shared Function pr_psd_SB_GetSSInsuranceData(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_psd_SB_GetSSInsuranceData(Nothing, return_value, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
	End Function

	Public Shared Function pr_psd_SB_GetSSInsuranceData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SB_GetSSInsuranceData(transaction, return_value, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
	End Function

	''' <summary>
	''' Runs pr_psd_SB_GetSSInsuranceData with the same parameters, sizes and output handling as
	''' pr_psd_SB_GetSSAnalysisList; in this code only the procedure name differs.
	''' </summary>
	Public Shared Function pr_psd_SB_GetSSInsuranceData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_orgelementid As System.Nullable(Of System.Int32), ByVal p_rowcount As System.Nullable(Of System.Int32), ByRef p_out_totalrowcount As System.Nullable(Of System.Int32), ByVal p_criteria As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_SB_GetSSInsuranceData")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_rowcount IsNot Nothing Then
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's p_out_totalrowcount is sent in as an input value as well as receiving the
		' procedure's output.
		db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If p_criteria IsNot Nothing Then
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Same 1000-character limit on the criteria text as in the analysis list.
		command.Parameters("@p_criteria").Size = 1000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			' The count is copied back under the same non-NULL guard, leaving the caller's value
			' in place otherwise.
			If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
				p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), System.Nullable(Of System.Int32))
			End If
			Return dataSetValue

		Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
		End Try
	End Function
#End Region
#Region "pr_psd_SSAnalyisisConfig"
	''' <summary>
	''' Forwarding overloads for pr_psd_SSAnalyisisConfig. The name string given to
	''' GetStoredProcCommand below must match the server's procedure name exactly, spelling
	''' included, so it cannot be respelled here alone.
	''' </summary>
	Public Shared Function pr_psd_SSAnalyisisConfig(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SSAnalyisisConfig(Nothing, return_value, p_sheetno, [error], debug, Nothing)
	End Function

	Public Shared Function pr_psd_SSAnalyisisConfig(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_psd_SSAnalyisisConfig(Nothing, return_value, p_sheetno, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_psd_SSAnalyisisConfig(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SSAnalyisisConfig(transaction, return_value, p_sheetno, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Same parameter layout as pr_psd_BGAppraisalConfig: sheet number in, error text in and out,
	''' debug flag in, and the return code out.
	''' </summary>
	Public Shared Function pr_psd_SSAnalyisisConfig(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_SSAnalyisisConfig")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_sheetno IsNot Nothing Then
			db.AddParameter(command, "@p_SheetNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_sheetno)
		Else
			db.AddParameter(command, "@p_SheetNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' 4000 characters is the upper bound on the error text copied back into the caller's
		' variable.
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' The timeout is set inside the Try, so any failure from here on still reaches the
			' connection cleanup in Finally.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			' error is replaced only when the procedure leaves a non-NULL value in @error.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return dataSetValue

		Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
		End Try
	End Function
#End Region
#Region "pr_psd_SSInsuranceConfig"
	''' <summary>
	''' Overloads for pr_psd_SSInsuranceConfig, forwarding Nothing for whichever of transaction and
	''' connection string name is left out.
	''' </summary>
	Public Shared Function pr_psd_SSInsuranceConfig(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SSInsuranceConfig(Nothing, return_value, p_sheetno, [error], debug, Nothing)
	End Function

	Public Shared Function pr_psd_SSInsuranceConfig(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_psd_SSInsuranceConfig(Nothing, return_value, p_sheetno, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_psd_SSInsuranceConfig(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_SSInsuranceConfig(transaction, return_value, p_sheetno, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Runs pr_psd_SSInsuranceConfig with the sheet-number, error and debug layout shared by the
	''' other config wrappers.
	''' </summary>
	Public Shared Function pr_psd_SSInsuranceConfig(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_sheetno As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_SSInsuranceConfig")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_sheetno IsNot Nothing Then
			db.AddParameter(command, "@p_SheetNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_sheetno)
		Else
			db.AddParameter(command, "@p_SheetNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Same 4000-character buffer for the returned error text.
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return dataSetValue

		Catch ex As Exception
				Throw ex
			Finally
				' When transaction is set, the connection is left for the caller to close with its
				' transaction.
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
		End Try
	End Function
#End Region
#Region "pr_psd_getBanks"
	''' <summary>
	''' pr_psd_getBanks takes no filter input; its overloads differ only in transaction and
	''' connection string name.
	''' </summary>
	Public Shared Function pr_psd_getBanks(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_getBanks(Nothing, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_psd_getBanks(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_psd_getBanks(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_psd_getBanks(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_getBanks(transaction, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_psd_getBanks(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_getBanks")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' error is the only text output here, so the 4000-character buffer bounds everything the
		' procedure can report back besides its result sets and return code.
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' Both outputs are read after the DataSet is filled; a DBNull in either leaves the
			' caller's argument unchanged.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return dataSetValue

		Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
		End Try
	End Function
#End Region
#Region "pr_psd_getSSAnalysisData"
	''' <summary>
	''' Returns the analysis data of one bank for an analysis date. The outcome comes back
	''' through return_value and error.
	''' </summary>
	Public Shared Function pr_psd_getSSAnalysisData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByVal p_bankid As System.Nullable(Of System.Int32), ByVal p_analysisdate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
		' The connection string name is resolved first, with the same empty-name fallback to
		' ConfigManager as the other wrappers.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_psd_getSSAnalysisData")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Bank id and analysis date are both optional for the caller; each missing value reaches
		' the procedure as NULL.
		If p_bankid IsNot Nothing Then
			db.AddParameter(command, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_bankid)
		Else
			db.AddParameter(command, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_analysisdate IsNot Nothing Then
			' DbType.DateTime sends the full date and time held in p_analysisdate, so any
			' time-of-day part the caller leaves on the value is sent too.
			db.AddParameter(command, "@p_analysisdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_analysisdate)
		Else
			db.AddParameter(command, "@p_analysisdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			' This procedure's flag is named @debug in lower case, unlike @Debug in the config
			' wrappers; each string must match the declaration of its own procedure.
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetValue As DataSet
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(command)
			Else
				dataSetValue = db.ExecuteDataSet(command, transaction)
			End If
			' The return code and error are copied back only after a successful run, each under
			' its own DBNull guard.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If
			Return dataSetValue

		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this call owns is closed; a supplied transaction keeps its
			' connection open.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing Then
				If command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest overload: no transaction and the default connection string, passing Nothing for
	''' both to the full overload above.
	''' </summary>
	Public Shared Function pr_psd_getSSAnalysisData(ByRef return_value As System.Nullable(Of System.Int32), ByVal p_bankid As System.Nullable(Of System.Int32), ByVal p_analysisdate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_psd_getSSAnalysisData(Nothing, return_value, p_bankid, p_analysisdate, [error], debug, Nothing)
	End Function
#End Region
End Class
