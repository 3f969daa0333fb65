' Runs stored procedures and returns each one's result sets as a DataSet, with a family of
' overloads per procedure. The shorter overloads pass Nothing for the transaction, the
' connection-string name or both, and forward to the longest overload, which does the work. That
' overload resolves a Database from the named or configured connection string and builds the
' stored-procedure command. It then adds a return-value slot, the nullable inputs (a missing value
' becomes DBNull), an in/out @error text and a @debug flag, and executes. Afterwards it copies the
' return value and @error back into the caller's ByRef arguments when the procedure supplied them,
' and closes the connection only if it was not working inside a caller's transaction.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Full overload for pr_x_r_ClearanceCertificate and the pattern the other full overloads in
	''' this file repeat. transaction may be Nothing, and return_value and [error] are both read and
	''' written, so callers must pass variables rather than literals to see the results.
	''' </summary>
	Public Shared Function pr_x_r_ClearanceCertificate(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_accountid As Int32?, ByVal p_asondate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Dim executor As Database
		' A Nothing or empty name falls back to the configured default, so passing "" behaves
		' exactly like passing Nothing. The short overloads rely on this when they forward
		' Nothing.
		If String.IsNullOrEmpty(connectionStringName) Then
			executor = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			executor = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = executor.GetStoredProcCommand("pr_x_r_ClearanceCertificate")

        ' A ReturnValue parameter does not send the caller's return_value to the server; it only
        ' reserves the slot that receives the procedure's RETURN integer after execution.
        executor.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each nullable input is mapped the same way: with a value it is sent as given, and
		' without one it is sent as DBNull so the procedure sees SQL NULL. For example,
		' p_accountheadid = 42 sends 42, and Nothing sends NULL.
		If p_accountheadid.HasValue = True Then
			executor.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			executor.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_accountid.HasValue = True Then
			executor.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			executor.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_asondate.HasValue = True Then
			executor.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			executor.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If


		' InputOutput means the caller's current [error] text is sent in and may be replaced by
		' what the procedure writes back.
		executor.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' A variable-length parameter that returns a value needs an explicit Size, and 4000 sets
        ' how much @error text this call reserves room for.
        command.Parameters("@error").Size = 4000


			
		' The debug flag is optional in the same way as the other inputs. Nothing sends NULL and
		' leaves the choice of default to the procedure.
		If [debug].HasValue = True Then
			executor.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
		Else
			executor.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

			Try
                ' The configured timeout is set before either execution branch so it applies
                ' whether or not a transaction is used.
                command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dsProcedureResult As DataSet
				' Without a transaction, ExecuteDataSet supplies its own connection. With one, the
				' command runs on the transaction's connection, so its work commits or rolls back
				' with the caller's other work.
				If transaction Is Nothing Then
                    dsProcedureResult = executor.ExecuteDataSet(command)
				Else
                    dsProcedureResult = executor.ExecuteDataSet(command, transaction)
				End If


                ' Output and return values can be read only after execution, and filling the
                ' DataSet consumes every result set, so they are available here. The DBNull check
                ' means the caller's existing return_value is left unchanged when nothing came
                ' back.
                If (IsDBNull(executor.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                    return_value = CType(executor.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If

				' If the procedure leaves @error NULL, [error] keeps whatever text the caller sent
				' in rather than becoming Nothing.
				If IsDBNull(executor.GetParameterValue(command, "@error")) = False Then
					[error] = CType(executor.GetParameterValue(command, "@error"), System.String)
				End If

				Return dsProcedureResult
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method did not receive a transaction. A
				' caller's transaction still needs its connection open after this call, so the
				' caller keeps ownership of it. The state check avoids closing a connection that
				' is not open.
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
				' close connection
			End Try
	End Function

	''' <summary>
	''' Simplest form: no transaction and the default configured connection string.
	''' </summary>
	Public Shared Function pr_x_r_DayBookSummary(ByRef return_value As Int32?, ByVal p_fordate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_DayBookSummary(Nothing, return_value, p_fordate, [error], [debug], Nothing)
	End Function

	''' <summary>
	''' No transaction, but runs against the given connection-string name; Nothing or empty still
	''' means the default.
	''' </summary>
	Public Shared Function pr_x_r_DayBookSummary(ByRef return_value As Int32?, ByVal p_fordate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_r_DayBookSummary(Nothing, return_value, p_fordate, [error], [debug], connectionStringName)
	End Function

	''' <summary>
	''' Joins the caller's transaction using the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_DayBookSummary(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fordate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_DayBookSummary(transaction, return_value, p_fordate, [error], [debug], Nothing)
	End Function


	''' <summary>
	''' Full overload for pr_x_r_DayBookSummary. It takes a single optional date and otherwise
	''' follows the same parameter building, execution, write-back and cleanup as the
	''' clearance-certificate method.
	''' </summary>
	Public Shared Function pr_x_r_DayBookSummary(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fordate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Dim executor As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			executor = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			executor = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = executor.GetStoredProcCommand("pr_x_r_DayBookSummary")

        executor.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' p_fordate = Nothing is sent as NULL. How the procedure treats a NULL date is decided on
		' the server side.
		If p_fordate.HasValue = True Then
			executor.AddParameter(command, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fordate)
		Else
			executor.AddParameter(command, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If


		executor.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Same 4000 size as the clearance-certificate call, so both return the same maximum @error
        ' length.
        command.Parameters("@error").Size = 4000


			
		If [debug].HasValue = True Then
			executor.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
		Else
			executor.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

			Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dsProcedureResult As DataSet
				' Branching on transaction here also decides whether the Finally block below
				' closes the connection, so the two checks must stay in step.
				If transaction Is Nothing Then
                    dsProcedureResult = executor.ExecuteDataSet(command)
				Else
                    dsProcedureResult = executor.ExecuteDataSet(command, transaction)
				End If


                If (IsDBNull(executor.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                    return_value = CType(executor.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If

				If IsDBNull(executor.GetParameterValue(command, "@error")) = False Then
					[error] = CType(executor.GetParameterValue(command, "@error"), System.String)
				End If

				Return dsProcedureResult
			Catch ex As Exception
				Throw ex
			Finally
				' Closing happens after the output values have been read, so reordering it earlier
				' would lose the write-back.
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
				' close connection
			End Try
	End Function

	''' <summary>
	''' No transaction, default connection string. Both nullable inputs are passed through unchanged
	''' for the full overload to map.
	''' </summary>
	Public Shared Function pr_x_r_FortnightCallMoney(ByRef return_value As Int32?, ByVal p_asondate As DateTime?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_FortnightCallMoney(Nothing, return_value, p_asondate, p_orgelementid, [error], [debug], Nothing)
	End Function

	''' <summary>
	''' No transaction, explicit connection-string name.
	''' </summary>
	Public Shared Function pr_x_r_FortnightCallMoney(ByRef return_value As Int32?, ByVal p_asondate As DateTime?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_r_FortnightCallMoney(Nothing, return_value, p_asondate, p_orgelementid, [error], [debug], connectionStringName)
	End Function

	''' <summary>
	''' Inside the caller's transaction, default connection string.
	''' </summary>
	Public Shared Function pr_x_r_FortnightCallMoney(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_asondate As DateTime?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_FortnightCallMoney(transaction, return_value, p_asondate, p_orgelementid, [error], [debug], Nothing)
	End Function


	''' <summary>
	''' Full overload for pr_x_r_FortnightCallMoney. It takes an optional date and an optional
	''' integer identifier and runs through the same steps as the methods above.
	''' </summary>
	Public Shared Function pr_x_r_FortnightCallMoney(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_asondate As DateTime?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Dim executor As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			executor = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			executor = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = executor.GetStoredProcCommand("pr_x_r_FortnightCallMoney")

        executor.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' The date and the identifier are mapped independently. For example, a date with no
		' identifier sends the date and NULL for @p_OrgElementID.
		If p_asondate.HasValue = True Then
			executor.AddParameter(command, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			executor.AddParameter(command, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_orgelementid.HasValue = True Then
			executor.AddParameter(command, "@p_OrgElementID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			executor.AddParameter(command, "@p_OrgElementID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If


		executor.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Size is 100 here rather than the 4000 used by the other procedures in this file, so this
        ' call reserves room for only 100 characters of @error text.
        command.Parameters("@error").Size = 100


			
		If [debug].HasValue = True Then
			executor.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
		Else
			executor.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

			Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dsProcedureResult As DataSet
				If transaction Is Nothing Then
                    dsProcedureResult = executor.ExecuteDataSet(command)
				Else
                    dsProcedureResult = executor.ExecuteDataSet(command, transaction)
				End If


                ' The return value is read back exactly as in the other methods. Any non-DBNull
                ' integer the procedure returns, including 0, overwrites the caller's
                ' return_value.
                If (IsDBNull(executor.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                    return_value = CType(executor.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If

				If IsDBNull(executor.GetParameterValue(command, "@error")) = False Then
					[error] = CType(executor.GetParameterValue(command, "@error"), System.String)
				End If

				Return dsProcedureResult
			Catch ex As Exception
				Throw ex
			Finally
				' The same ownership rule applies: this method closes only a connection it
				' obtained for itself, never one tied to a caller's transaction.
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
				' close connection
			End Try
	End Function

	''' <summary>
	''' Date-range report with no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetAccountWiseTDSExemptionreport(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_GetAccountWiseTDSExemptionreport(Nothing, return_value, p_fromdate, p_todate, [error], [debug], Nothing)
	End Function

	''' <summary>
	''' No transaction, explicit connection-string name.
	''' </summary>
	Public Shared Function pr_x_r_GetAccountWiseTDSExemptionreport(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_r_GetAccountWiseTDSExemptionreport(Nothing, return_value, p_fromdate, p_todate, [error], [debug], connectionStringName)
	End Function

	''' <summary>
	''' Inside the caller's transaction, default connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetAccountWiseTDSExemptionreport(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_GetAccountWiseTDSExemptionreport(transaction, return_value, p_fromdate, p_todate, [error], [debug], Nothing)
	End Function


	''' <summary>
	''' Full overload for pr_x_r_GetAccountWiseTDSExemptionreport. It takes a from/to date pair and
	''' follows the shared execution and write-back steps.
	''' </summary>
	Public Shared Function pr_x_r_GetAccountWiseTDSExemptionreport(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Dim executor As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			executor = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			executor = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = executor.GetStoredProcCommand("pr_x_r_GetAccountWiseTDSExemptionreport")

        executor.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each end of the range is optional on its own. For example, a from date with p_todate =
		' Nothing sends the date and NULL, so the procedure decides what an open end means.
		If p_fromdate.HasValue = True Then
			executor.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			executor.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_todate.HasValue = True Then
			executor.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			executor.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If


		executor.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000


			
		If [debug].HasValue = True Then
			' The flag is sent under the name @Debug here, spelled as the procedure call expects
			' it for this command.
			executor.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
		Else
			executor.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

			Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dsProcedureResult As DataSet
				If transaction Is Nothing Then
                    dsProcedureResult = executor.ExecuteDataSet(command)
				Else
                    dsProcedureResult = executor.ExecuteDataSet(command, transaction)
				End If


                If (IsDBNull(executor.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                    return_value = CType(executor.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If

				' @error is read back after execution like the return value, so the caller's text
				' is replaced only when the procedure set a non-NULL value.
				If IsDBNull(executor.GetParameterValue(command, "@error")) = False Then
					[error] = CType(executor.GetParameterValue(command, "@error"), System.String)
				End If

				Return dsProcedureResult
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
				' close connection
			End Try
	End Function

	''' <summary>
	''' Commission query with no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentCommission(ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_commission As Decimal?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_GetAgentCommission(Nothing, return_value, p_agentid, p_fromdate, p_todate, p_commission, [error], [debug], Nothing)
	End Function

	''' <summary>
	''' No transaction, explicit connection-string name.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentCommission(ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_commission As Decimal?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_r_GetAgentCommission(Nothing, return_value, p_agentid, p_fromdate, p_todate, p_commission, [error], [debug], connectionStringName)
	End Function

	''' <summary>
	''' Inside the caller's transaction, default connection string.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentCommission(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_commission As Decimal?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_GetAgentCommission(transaction, return_value, p_agentid, p_fromdate, p_todate, p_commission, [error], [debug], Nothing)
	End Function


	''' <summary>
	''' Full overload for pr_x_r_GetAgentCommission. It takes an optional agent identifier, a date
	''' range and a decimal commission, the widest input set in this file, and otherwise follows the
	''' shared steps.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentCommission(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByVal p_commission As Decimal?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Dim executor As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			executor = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			executor = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = executor.GetStoredProcCommand("pr_x_r_GetAgentCommission")

        executor.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' The agent identifier, both dates and the commission each map Nothing to NULL on their
		' own, so any combination of them can be left out.
		If p_agentid.HasValue = True Then
			executor.AddParameter(command, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
		Else
			executor.AddParameter(command, "@p_AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_fromdate.HasValue = True Then
			executor.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			executor.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		If p_todate.HasValue = True Then
			executor.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			executor.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		' The commission is sent as DbType.Decimal. A Nothing commission is sent as NULL, just
		' like the other inputs.
		If p_commission.HasValue = True Then
			executor.AddParameter(command, "@p_Commission", DbType.[Decimal], ParameterDirection.Input, "", DataRowVersion.Current, p_commission)
		Else
			executor.AddParameter(command, "@p_Commission", DbType.[Decimal], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

        ' The parameter is reached through IDbDataParameter to set its Scale. Scale 2 declares two
        ' digits after the decimal point for the commission sent, and Precision is left as the
        ' provider sets it.
        CType(command.Parameters("@p_Commission"), System.Data.IDbDataParameter).Scale = 2

        executor.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The @error slot is again sized at 4000, matching the other report procedures rather than
        ' the 100 used for the fortnight call-money procedure.
        command.Parameters("@error").Size = 4000


			
		If [debug].HasValue = True Then
			executor.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
		Else
			executor.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

			Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dsProcedureResult As DataSet
				If transaction Is Nothing Then
                    ' Without a transaction the DataSet is filled on a connection this method
                    ' obtains, which the Finally block then closes if it is still open.
                    dsProcedureResult = executor.ExecuteDataSet(command)
				Else
                    dsProcedureResult = executor.ExecuteDataSet(command, transaction)
				End If


                If (IsDBNull(executor.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                    return_value = CType(executor.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If

				If IsDBNull(executor.GetParameterValue(command, "@error")) = False Then
					[error] = CType(executor.GetParameterValue(command, "@error"), System.String)
				End If

				Return dsProcedureResult
			Catch ex As Exception
				Throw ex
			Finally
				' As in the other methods, skipping the close when a transaction is present leaves
				' commit or rollback and connection disposal to the caller.
				If transaction Is Nothing Then
					If Not command.Connection Is Nothing Then
						If command.Connection.State = ConnectionState.Open Then
							command.Connection.Close()
						End If
					End If
				End If
				' close connection
			End Try
	End Function

	''' <summary>
	''' Unposted-chart query for one optional agent identifier, with no transaction and the default
	''' connection string. It forwards Nothing for both so the full overload applies its defaults.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentTransactionChartUnPosted(ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_GetAgentTransactionChartUnPosted(Nothing, return_value, p_agentid, [error], [debug], Nothing)
	End Function

	''' <summary>
	''' No transaction, with the given connection-string name passed straight through to the full
	''' overload.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentTransactionChartUnPosted(ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_x_r_GetAgentTransactionChartUnPosted(Nothing, return_value, p_agentid, [error], [debug], connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction and passes Nothing as the connection-string name, which
	''' the full overload treats as the configured default.
	''' </summary>
	Public Shared Function pr_x_r_GetAgentTransactionChartUnPosted(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_agentid As Int32?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
		Return pr_x_r_GetAgentTransactionChartUnPosted(transaction, return_value, p_agentid, [error], [debug], Nothing)
	End Function

End Class
