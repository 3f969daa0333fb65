' Runs a family of stored procedures through the Enterprise Library data block and returns each
' procedure's result sets as a DataSet. A procedure has up to four public overloads: the shorter
' ones only fill in Nothing for the transaction, the connection-string name or both, and forward
' to the longest one. That longest form picks a Database from the named connection string or the
' ConfigManager default, adds a return-value parameter, one input parameter per argument (Nothing
' sent as NULL), an in/out @error text and a debug flag, then executes with
' ConfigManager.CommandTimeOut. Afterwards it copies the return value and @error back through the
' ByRef arguments, and it closes the connection itself only when no transaction was passed.
Imports System
Imports Microsoft.VisualBasic
#If Not NET_1_1 Then
#End If

Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_x_GetDormantTransferDetails "
	Public Overloads Shared Function pr_x_GetDormantTransferDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		Dim database As Database
		' A null name and an empty name both fall back to ConfigManager.ConnectionStringName, so a
		' caller passing "" gets the configured default rather than an error.
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' GetStoredProcCommand sets CommandType to StoredProcedure, so the name is sent as a
		' procedure call and the parameters below bind to the procedure by name, not by position.
		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetDormantTransferDetails")

		' A ReturnValue parameter ignores the value given here. The number the procedure RETURNs
		' is read back after execution, so the caller's return_value only matters on the way out.
		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Sent as non-Unicode text in both directions, so the caller can seed @error and receive
		' whatever the procedure writes to it.
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An in/out string needs an explicit size, or the provider sizes it from the input value;
		' passing Nothing or a short text could then cut the returned message short. Here up to
		' 4000 characters come back.
		command.Parameters("@error").Size = 4000
		' Nothing becomes DBNull, so the procedure receives SQL NULL; a value is boxed as a plain
		' Boolean. Every Nullable argument in this class follows this same HasValue rule.
		If debug.HasValue Then
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim retVal As DataSet

		Try
			' The same configured timeout applies to every call; under ADO.NET a value of zero
			' means the command waits without limit.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			' Without a transaction, the data block opens its own connection. With one, the
			' command runs on the transaction's connection, which must still be open and the
			' transaction not yet committed or rolled back.
			If transaction Is Nothing Then
				retVal = database.ExecuteDataSet(command)
			Else
				retVal = database.ExecuteDataSet(command, transaction)
			End If

			' Output values can be read only once ExecuteDataSet has consumed all result sets,
			' which is why this follows it. If the value is DBNull, return_value keeps what the
			' caller passed; otherwise the Object is implicitly converted. For example, a
			' procedure ending with RETURN 0 sets return_value to 0 even if the caller passed 5.
			If Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = database.GetParameterValue(command, "@RETURN_VALUE")
			End If

			' Because @error is in/out, a procedure that never assigns it echoes back the text
			' sent in. A caller reusing a variable will therefore see its old text again; a NULL
			' result leaves the variable untouched.
			If Not Information.IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = database.GetParameterValue(command, "@error")
			End If
		Catch ex As Exception
			' When ExecuteDataSet fails, neither ByRef argument has been updated yet, and the
			' exception reaches the caller after the Finally block runs.
			Throw ex
		Finally
			' Closes only a connection this call owns. With a transaction, the connection belongs
			' to the caller, who must commit or roll back and close it. The Nothing and State
			' checks stop the close from failing when no connection is attached or it is already
			' closed.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

		' Reached only after a successful run, so retVal is assigned here. The DataSet holds one
		' table per result set the procedure returned, and that may be zero tables.
		Return retVal
	End Function
#End Region

#Region " pr_x_GetEcsFirstDateDurationandAmount "
	''' <summary>
	''' Convenience form with no transaction and the default connection string. All four overloads
	''' end in the last one below, and only that one builds the command.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsFirstDateDurationandAmount(ByRef return_value As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_period As Nullable(Of Integer), p_execuationday As Nullable(Of Integer), p_installmentamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsFirstDateDurationandAmount(Nothing, return_value, p_fromdate, p_todate, p_period, p_execuationday, p_installmentamount, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Same as the form above but against a named connection string; Nothing or "" still means the
	''' configured default.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsFirstDateDurationandAmount(ByRef return_value As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_period As Nullable(Of Integer), p_execuationday As Nullable(Of Integer), p_installmentamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_GetEcsFirstDateDurationandAmount(Nothing, return_value, p_fromdate, p_todate, p_period, p_execuationday, p_installmentamount, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string; passing Nothing for
	''' the transaction behaves like the first overload.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsFirstDateDurationandAmount(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_period As Nullable(Of Integer), p_execuationday As Nullable(Of Integer), p_installmentamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsFirstDateDurationandAmount(transaction, return_value, p_fromdate, p_todate, p_period, p_execuationday, p_installmentamount, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsFirstDateDurationandAmount(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_period As Nullable(Of Integer), p_execuationday As Nullable(Of Integer), p_installmentamount As Nullable(Of Decimal), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetEcsFirstDateDurationandAmount")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Parameter names must match the procedure's declared names as written, for example
		' @p_execuationDay. Only the Visual Basic argument names can change without affecting the
		' call.
		If p_fromdate.HasValue Then
			database.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			database.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_todate.HasValue Then
			database.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			database.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_period.HasValue Then
			database.AddParameter(command, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
		Else
			database.AddParameter(command, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_execuationday.HasValue Then
			database.AddParameter(command, "@p_execuationDay", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_execuationday)
		Else
			database.AddParameter(command, "@p_execuationDay", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_installmentamount.HasValue Then
			' DbType.Currency sends the Decimal as a money value with four decimal places. For
			' example, 1250.5 goes over as 1250.5000 and 10.123456 is rounded to 10.1235.
			database.AddParameter(command, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
		Else
			database.AddParameter(command, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is added after the inputs, but since parameters bind by name, its place in the
		' collection does not matter to the procedure.
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim retVal As DataSet

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			If transaction Is Nothing Then
				' Filling the DataSet closes the reader, and only then do the output values read
				' below become available.
				retVal = database.ExecuteDataSet(command)
			Else
				retVal = database.ExecuteDataSet(command, transaction)
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = database.GetParameterValue(command, "@RETURN_VALUE")
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = database.GetParameterValue(command, "@error")
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

		Return retVal
	End Function
#End Region

#Region " pr_x_GetEcsMandateDetails "
	''' <summary>
	''' Shortest form for pr_x_GetEcsMandateDetails, with no transaction and the default connection
	''' string.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsMandateDetails(ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecsscheduleid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsMandateDetails(Nothing, return_value, p_isdebitcredit, p_date, p_ecsscheduleid, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsMandateDetails(ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecsscheduleid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_GetEcsMandateDetails(Nothing, return_value, p_isdebitcredit, p_date, p_ecsscheduleid, [error], debug, connectionStringName)
	End Function

	Public Overloads Shared Function pr_x_GetEcsMandateDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecsscheduleid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsMandateDetails(transaction, return_value, p_isdebitcredit, p_date, p_ecsscheduleid, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsMandateDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecsscheduleid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetEcsMandateDetails")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_isdebitcredit.HasValue Then
			database.AddParameter(command, "@p_isdebitcredit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_isdebitcredit)
		Else
			database.AddParameter(command, "@p_isdebitcredit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_date.HasValue Then
			' DbType.DateTime maps to SQL Server datetime, which keeps the time of day but rounds
			' fractions of a second to steps of about 3 ms.
			database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_ecsscheduleid.HasValue Then
			database.AddParameter(command, "@p_ecsScheduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecsscheduleid)
		Else
			database.AddParameter(command, "@p_ecsScheduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim retVal As DataSet

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			If transaction Is Nothing Then
				retVal = database.ExecuteDataSet(command)
			Else
				retVal = database.ExecuteDataSet(command, transaction)
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = database.GetParameterValue(command, "@RETURN_VALUE")
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = database.GetParameterValue(command, "@error")
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule as the other procedures: a caller-supplied transaction keeps its
			' connection open after this call.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

		Return retVal
	End Function
#End Region

#Region " pr_x_GetEcsScheduleChart "
	''' <summary>
	''' Takes a single optional mandate id, sent as NULL when it is Nothing.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsScheduleChart(ByRef return_value As Nullable(Of Integer), p_ecsmandateid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsScheduleChart(Nothing, return_value, p_ecsmandateid, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsScheduleChart(ByRef return_value As Nullable(Of Integer), p_ecsmandateid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_GetEcsScheduleChart(Nothing, return_value, p_ecsmandateid, [error], debug, connectionStringName)
	End Function

	Public Overloads Shared Function pr_x_GetEcsScheduleChart(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_ecsmandateid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsScheduleChart(transaction, return_value, p_ecsmandateid, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsScheduleChart(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_ecsmandateid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetEcsScheduleChart")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_ecsmandateid.HasValue Then
			database.AddParameter(command, "@p_ecsMandateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecsmandateid)
		Else
			database.AddParameter(command, "@p_ecsMandateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim retVal As DataSet

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			If transaction Is Nothing Then
				retVal = database.ExecuteDataSet(command)
			Else
				retVal = database.ExecuteDataSet(command, transaction)
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				' A NULL return leaves the caller's value unchanged, so a caller cannot tell "no
				' RETURN" apart from a value it passed in.
				return_value = database.GetParameterValue(command, "@RETURN_VALUE")
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = database.GetParameterValue(command, "@error")
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

		Return retVal
	End Function
#End Region

#Region " pr_x_GetEcsTransaction "
	''' <summary>
	''' Convenience form for pr_x_GetEcsTransaction, with no transaction and the default connection
	''' string.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsTransaction(ByRef return_value As Nullable(Of Integer), ecslotnumber As Nullable(Of Integer), ecstransactiondate As Nullable(Of DateTime), ecstype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsTransaction(Nothing, return_value, ecslotnumber, ecstransactiondate, ecstype, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsTransaction(ByRef return_value As Nullable(Of Integer), ecslotnumber As Nullable(Of Integer), ecstransactiondate As Nullable(Of DateTime), ecstype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_GetEcsTransaction(Nothing, return_value, ecslotnumber, ecstransactiondate, ecstype, [error], debug, connectionStringName)
	End Function

	Public Overloads Shared Function pr_x_GetEcsTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ecslotnumber As Nullable(Of Integer), ecstransactiondate As Nullable(Of DateTime), ecstype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsTransaction(transaction, return_value, ecslotnumber, ecstransactiondate, ecstype, [error], debug, Nothing)
	End Function

	Public Overloads Shared Function pr_x_GetEcsTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ecslotnumber As Nullable(Of Integer), ecstransactiondate As Nullable(Of DateTime), ecstype As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetEcsTransaction")

		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If ecslotnumber.HasValue Then
			database.AddParameter(command, "@ecsLotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ecslotnumber)
		Else
			database.AddParameter(command, "@ecsLotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If ecstransactiondate.HasValue Then
			database.AddParameter(command, "@ecsTransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, ecstransactiondate)
		Else
			database.AddParameter(command, "@ecsTransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' An integer type code is passed through unchanged; this code does not check its range
		' before sending it.
		If ecstype.HasValue Then
			database.AddParameter(command, "@ecsType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ecstype)
		Else
			database.AddParameter(command, "@ecsType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim retVal As DataSet

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			If transaction Is Nothing Then
				retVal = database.ExecuteDataSet(command)
			Else
				retVal = database.ExecuteDataSet(command, transaction)
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = database.GetParameterValue(command, "@RETURN_VALUE")
			End If

			If Not Information.IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = database.GetParameterValue(command, "@error")
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

		Return retVal
	End Function
#End Region

#Region " pr_x_GetEcsTransactionDetails "
	''' <summary>
	''' Short form for pr_x_GetEcsTransactionDetails with four optional filters, no transaction and
	''' the default connection string.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsTransactionDetails(ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecslotnumber As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsTransactionDetails(Nothing, return_value, p_isdebitcredit, p_date, p_ecslotnumber, p_ecstransactionid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Adds only a connection-string name and forwards with Nothing for the transaction, so the
	''' data block manages the connection.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsTransactionDetails(ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecslotnumber As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_GetEcsTransactionDetails(Nothing, return_value, p_isdebitcredit, p_date, p_ecslotnumber, p_ecstransactionid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Adds only a transaction and forwards with Nothing for the connection-string name, so the
	''' configured default is used.
	''' </summary>
	Public Overloads Shared Function pr_x_GetEcsTransactionDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_isdebitcredit As Nullable(Of Integer), p_date As Nullable(Of DateTime), p_ecslotnumber As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetEcsTransactionDetails(transaction, return_value, p_isdebitcredit, p_date, p_ecslotnumber, p_ecstransactionid, [error], debug, Nothing)
	End Function

#End Region

End Class
