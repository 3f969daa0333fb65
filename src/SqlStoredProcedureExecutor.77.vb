' Wraps several stored procedures in shared functions that each build a command, bind typed
' parameters, run it and return the result sets as a DataSet. Every procedure but
' pr_cl_MapBranchToCcpc has four overloads: the shorter ones pass Nothing for the transaction, the
' connection string name or both, and forward to the full form that does the work. The full form
' picks a Database from the given name or ConfigManager's default, and sends DBNull for any
' nullable input without a value. After the run it copies the return code and error text back into
' the caller's ByRef arguments. With a transaction the command runs inside it and the connection
' stays open for the caller; without one, any open connection the command still holds is closed at
' the end.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	
	''' <summary>
	''' Maps one set of ids, a user and a creation time onto pr_cl_MapBranchToCcpc and returns
	''' whatever result sets the procedure selects. It appears only in this full form, so callers
	''' must pass a transaction (or Nothing) and a connection string name (or Nothing) themselves.
	''' </summary>
	Public Shared Function pr_cl_MapBranchToCcpc(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), p_ccpcorgelementid As System.Nullable(Of System.Int32), p_orgelementid As System.Nullable(Of System.Int32), p_accountid As System.Nullable(Of System.Int32), p_userid As System.Nullable(Of System.Int32), p_createdon As System.Nullable(Of System.DateTime), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so a caller can
		' only choose a different database by giving a non-empty name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		' The command type is stored procedure, so each parameter below binds by name to the
		' procedure's declared parameter.
		dbCommand = db.GetStoredProcCommand("pr_cl_MapBranchToCcpc")

		' The ReturnValue direction means the caller's current return_value is not sent to the
		' procedure; the parameter only exists so the procedure's RETURN code can be read back
		' after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each nullable input is sent as DBNull when it has no value, so the procedure sees SQL
		' NULL. For example, p_ccpcorgelementid = 17 binds 17, while Nothing binds NULL rather
		' than 0.
		If p_ccpcorgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_CcpcOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ccpcorgelementid)
		Else
			db.AddParameter(dbCommand, "@p_CcpcOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountid.HasValue Then
			db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid.HasValue Then
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_createdon.HasValue Then
			' The creation time is bound as DbType.DateTime, so the value sent is whatever the
			' caller supplies; this code does not fill in the current time when the argument is
			' Nothing.
			db.AddParameter(dbCommand, "@p_CreatedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_createdon)
		Else
			db.AddParameter(dbCommand, "@p_CreatedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' InputOutput sends the caller's current error text in and lets the procedure overwrite
		' it. A Nothing string is passed as given, with no conversion to DBNull in this method.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An output string parameter needs a Size for the provider to allocate room for the
		' returned value; 4000 caps the error text read back at 4000 characters.
		dbCommand.Parameters("@error").Size = 4000
		' Debug follows the same rule as the other inputs: True or False is sent as is, and
		' Nothing becomes SQL NULL, leaving the default to the procedure.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			' The timeout is set before execution so one configured value covers every procedure
			' in this class.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' With no transaction the library runs the command on its own connection; with one,
			' the command runs on the transaction's connection so its work commits or rolls back
			' with the caller's other statements.
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Output values are read only after ExecuteDataSet has finished reading every result
			' set. A DBNull leaves the caller's variable unchanged. For example, if return_value
			' was 5 and the procedure returns 0, the caller sees 0; if the value comes back
			' DBNull, the caller still sees 5.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			' The error text follows the same rule: a NULL from the procedure keeps whatever
			' string the caller passed in, so callers should clear it first if they test it
			' afterward.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If
			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it; with a caller's transaction
			' the connection belongs to that transaction and must stay open for commit or
			' rollback.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Convenience overload: no transaction and the default connection string, forwarding to the
	''' full form that does the work.
	''' </summary>
	Public Shared Function pr_d_GetChartOfAccountByDepositClassficationHeadSetting(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetChartOfAccountByDepositClassficationHeadSetting(Nothing, return_value, [error], debug, Nothing)
	End Function
	Public Shared Function pr_d_GetChartOfAccountByDepositClassficationHeadSetting(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Return pr_d_GetChartOfAccountByDepositClassficationHeadSetting(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Runs inside the caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_d_GetChartOfAccountByDepositClassficationHeadSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetChartOfAccountByDepositClassficationHeadSetting(transaction, return_value, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full form: this procedure takes no business inputs, only the return code, the error text and
	''' the debug flag.
	''' </summary>
	Public Shared Function pr_d_GetChartOfAccountByDepositClassficationHeadSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		dbCommand = db.GetStoredProcCommand("pr_d_GetChartOfAccountByDepositClassficationHeadSetting")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' The procedure's error parameter is bound as "@error" here; the Size and the read-back
		' below use the same spelling.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' Return code and error text are copied back only when not DBNull, as in the other
			' wrappers.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If
			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is left open when a transaction was passed, since the caller owns it.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Overload without transaction or connection string name; both default to Nothing in the full
	''' form.
	''' </summary>
	Public Shared Function pr_d_GetCountOfFDAC(ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetCountOfFDAC(Nothing, return_value, p_depositschemeid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_d_GetCountOfFDAC(ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Return pr_d_GetCountOfFDAC(Nothing, return_value, p_depositschemeid, [error], debug, connectionStringName)
	End Function
	Public Shared Function pr_d_GetCountOfFDAC(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetCountOfFDAC(transaction, return_value, p_depositschemeid, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full form: sends the deposit scheme id plus the shared return, error and debug parameters,
	''' and returns the procedure's result sets.
	''' </summary>
	Public Shared Function pr_d_GetCountOfFDAC(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		dbCommand = db.GetStoredProcCommand("pr_d_GetCountOfFDAC")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A missing deposit scheme id is sent as SQL NULL, so the procedure decides what a NULL
		' scheme means.
		If p_depositschemeid.HasValue Then
			db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
		Else
			db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Here the error parameter is spelled "@Error", and the Size and GetParameterValue calls
		' below use that same spelling, so any rename must change all three together.
		db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@Error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' The return code is read only after all result sets have been loaded into the
			' DataSet.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
				[error] = db.GetParameterValue(dbCommand, "@Error")
			End If
			Return dataSetValue

		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule: the connection is closed only when no transaction was supplied.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Overload using the default connection and no transaction.
	''' </summary>
	Public Shared Function pr_d_GetDepInsHeadSetting(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetDepInsHeadSetting(Nothing, return_value, [error], debug, Nothing)
	End Function
	Public Shared Function pr_d_GetDepInsHeadSetting(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Return pr_d_GetDepInsHeadSetting(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	Public Shared Function pr_d_GetDepInsHeadSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetDepInsHeadSetting(transaction, return_value, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full form: like the chart-of-account wrapper, it binds only the return, error and debug
	''' parameters.
	''' </summary>
	Public Shared Function pr_d_GetDepInsHeadSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		dbCommand = db.GetStoredProcCommand("pr_d_GetDepInsHeadSetting")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			' A DBNull return code leaves the caller's return_value as it was.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If
			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Overload using the default connection and no transaction.
	''' </summary>
	Public Shared Function pr_d_GetDepositSchemeList(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetDepositSchemeList(Nothing, return_value, [error], debug, Nothing)
	End Function
	Public Shared Function pr_d_GetDepositSchemeList(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Return pr_d_GetDepositSchemeList(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	Public Shared Function pr_d_GetDepositSchemeList(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetDepositSchemeList(transaction, return_value, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full form: no business inputs; the list comes back in the DataSet's tables, and the status
	''' comes back through return_value and error.
	''' </summary>
	Public Shared Function pr_d_GetDepositSchemeList(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		dbCommand = db.GetStoredProcCommand("pr_d_GetDepositSchemeList")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If
			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when this method opened it without a transaction.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Overload using the default connection and no transaction.
	''' </summary>
	Public Shared Function pr_d_GetDepositSchemeSlabs(ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetDepositSchemeSlabs(Nothing, return_value, p_depositschemeid, [error], debug, Nothing)
	End Function
	Public Shared Function pr_d_GetDepositSchemeSlabs(ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Return pr_d_GetDepositSchemeSlabs(Nothing, return_value, p_depositschemeid, [error], debug, connectionStringName)
	End Function
	Public Shared Function pr_d_GetDepositSchemeSlabs(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetDepositSchemeSlabs(transaction, return_value, p_depositschemeid, [error], debug, Nothing)
	End Function
	''' <summary>
	''' Full form: binds the deposit scheme id, and sends NULL when it is Nothing, then returns the
	''' procedure's result sets.
	''' </summary>
	Public Shared Function pr_d_GetDepositSchemeSlabs(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), p_depositschemeid As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		dbCommand = db.GetStoredProcCommand("pr_d_GetDepositSchemeSlabs")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_depositschemeid.HasValue Then
			db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
		Else
			db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Spelled "@Error" here as well, matching the Size setting and the read-back below.
		db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@Error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			' The error text is copied back only when the procedure set it to a non-NULL value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
				[error] = db.GetParameterValue(dbCommand, "@Error")
			End If
			Return dataSetValue

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Runs pr_d_GetFDSchemeForRecknor with no business inputs. The schemes come back in the dataset,
	''' and the outcome comes back through return_value and error.
	''' </summary>
	Public Shared Function pr_d_GetFDSchemeForRecknor(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand

		dbCommand = db.GetStoredProcCommand("pr_d_GetFDSchemeForRecknor")

		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			' The debug parameter is named "@debug" in lower case for this procedure, unlike
			' "@Debug" in the other wrappers.
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim dataSetValue As DataSet
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				dataSetValue = db.ExecuteDataSet(dbCommand)
			Else
				dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = db.GetParameterValue(dbCommand, "@error")
			End If
			' The DataSet is returned only after both output values have been copied back to the
			' caller.
			Return dataSetValue
		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule: a caller's transaction keeps its connection open.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Overload using the default connection and no transaction; it sits after the full form but
	''' forwards to it like the others.
	''' </summary>
	Public Shared Function pr_d_GetFDSchemeForRecknor(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetFDSchemeForRecknor(Nothing, return_value, [error], debug, Nothing)
	End Function
	Public Shared Function pr_d_GetFDSchemeForRecknor(ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean), connectionStringName As String) As DataSet
		Return pr_d_GetFDSchemeForRecknor(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	''' <summary>
	''' Runs inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Shared Function pr_d_GetFDSchemeForRecknor(transaction As DbTransaction, ByRef return_value As System.Nullable(Of System.Int32), ByRef [error] As String, debug As System.Nullable(Of System.Boolean)) As DataSet
		Return pr_d_GetFDSchemeForRecknor(transaction, return_value, [error], debug, Nothing)
	End Function
End Class
