' Wraps report stored procedures in shared functions that each return the DataSet the procedure
' produces. Each full overload picks a database from the given connection string name or the
' configured default, and builds a stored-procedure command. The command gets a return-value slot,
' the procedure's own inputs, an in/out @error string and a @debug flag. It then runs either on
' its own or inside the caller's transaction, and copies the return code and @error text back
' through ByRef arguments. Shorter overloads forward to a longer one, passing Nothing for a
' missing transaction or connection string name.
Option Strict Off

Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_scheduleOfLoanRepayment"

		''' <summary>
		''' Runs the loan repayment schedule procedure for an optional account head and account, and
		''' returns every result set the procedure selects as one DataSet. return_value and [error]
		''' are both read and written: they go in as parameter values and come back updated only
		''' when the procedure hands back a non-null value, so the caller's old values survive a
		''' null result. With a non-null transaction the command joins it and its connection is left
		''' open; with Nothing, the Finally block closes the connection if it is still open.
		''' </summary>
		Public Shared Function pr_x_r_scheduleOfLoanRepayment(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			' A null or empty name falls back to ConfigManager.ConnectionStringName, so "" and
			' Nothing behave the same and never reach CreateDatabase.
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			' The procedure name must match the database object exactly, because parameters are
			' bound by name to that procedure.
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_scheduleOfLoanRepayment")
			' A ReturnValue parameter is filled by the server after execution. The value passed in
			' here is only a starting placeholder, and the procedure never reads it.
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' On a Nullable, Is Nothing tests for no value, so an empty Nullable is sent as DBNull
			' rather than as zero. Example: p_accountheadid = Nothing and p_accountid = 42 send
			' @p_accountHeadId as NULL and @p_accountId as 42.
			If (Not (p_accountheadid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
			Else
				db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			If (Not (p_accountid) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
			Else
				db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			' @error is InputOutput, so the caller's current text is sent in and the procedure may
			' overwrite it.
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			' The size has to be set before execution, because without it an output string has no
			' room reserved. Text the procedure writes past 4000 characters does not come back.
			dbCommand.Parameters("@error").Size = 4000
			' A missing debug flag is sent as NULL, which leaves the choice of default to the
			' procedure.
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			Try
				' The timeout comes from configuration and covers this one execution; a report
				' that runs longer fails with an exception that is rethrown below.
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

				Dim returnValue As DataSet

				' Without a transaction, the library opens and uses its own connection. With one,
				' the command runs on the transaction's connection so that it sees the caller's
				' uncommitted work.
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteDataSet(dbCommand)
				Else
					returnValue = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' Output values can only be read once execution has finished. The DBNull check
				' keeps the caller's previous return_value when the server hands back nothing.
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
				End If
				' The same null guard applies to @error, so a procedure that leaves it NULL does
				' not wipe the caller's message.
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If

				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed. Closing a
				' transaction's connection would end the caller's unit of work before it commits
				' or rolls back.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "pr_x_r_scheduleOfRemittances"

		''' <summary>
		''' Shortest overload: it passes Nothing for the transaction and the connection string name,
		''' so the call runs on its own against the configured default database.
		''' </summary>
		Public Shared Function pr_x_r_scheduleOfRemittances(ByRef return_value As System.Nullable(Of Integer), ByVal p_ibcobcnumbers As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_scheduleOfRemittances(Nothing, return_value, p_ibcobcnumbers, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Lets a caller name a connection string while still running outside any transaction.
		''' </summary>
		Public Shared Function pr_x_r_scheduleOfRemittances(ByRef return_value As System.Nullable(Of Integer), ByVal p_ibcobcnumbers As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Return pr_x_r_scheduleOfRemittances(Nothing, return_value, p_ibcobcnumbers, [error], debug, connectionStringName)

		End Function

		''' <summary>
		''' Runs inside the caller's transaction on the default connection string name; the caller
		''' keeps ownership of the transaction and must commit or roll it back.
		''' </summary>
		Public Shared Function pr_x_r_scheduleOfRemittances(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_ibcobcnumbers As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_scheduleOfRemittances(transaction, return_value, p_ibcobcnumbers, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Runs the remittance schedule procedure for a string of IBC/OBC numbers. Its call flow,
		''' output copying and connection handling follow the same steps as
		''' pr_x_r_scheduleOfLoanRepayment.
		''' </summary>
		Public Shared Function pr_x_r_scheduleOfRemittances(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_ibcobcnumbers As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_scheduleOfRemittances")
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' For a String parameter, Is Nothing tests for a null reference, so Nothing is sent as
			' DBNull while an empty string is sent as an empty value.
			If (Not (p_ibcobcnumbers) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_IBCOBCNumbers", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ibcobcnumbers)
			Else
				db.AddParameter(dbCommand, "@p_IBCOBCNumbers", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			' Fixing the size at 500 bounds the parameter; a longer input is truncated to 500
			' characters when sent, so a long list of numbers can silently lose its tail.
			dbCommand.Parameters("@p_IBCOBCNumbers").Size = 500
			' As in the other procedures, the caller's current error text goes in and may be
			' replaced on return.
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

				Dim returnValue As DataSet

				' The choice between the two ExecuteDataSet overloads decides who owns the
				' connection and, in turn, whether the Finally block below closes it.
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteDataSet(dbCommand)
				Else
					returnValue = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' The return code is copied back only after all result sets have been read into
				' the DataSet.
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
				End If
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If

				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' When a transaction was supplied, its connection is left untouched so the caller
				' can go on issuing commands in it.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "pr_x_r_signatureScanUnScan"

		''' <summary>
		''' Convenience overload with no transaction and the default connection string name.
		''' </summary>
		Public Shared Function pr_x_r_signatureScanUnScan(ByRef return_value As System.Nullable(Of Integer), ByVal p_scanunscan As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_signatureScanUnScan(Nothing, return_value, p_scanunscan, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Overload that takes a connection string name; a null or empty name still falls back to
		''' the configured default in the full overload.
		''' </summary>
		Public Shared Function pr_x_r_signatureScanUnScan(ByRef return_value As System.Nullable(Of Integer), ByVal p_scanunscan As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Return pr_x_r_signatureScanUnScan(Nothing, return_value, p_scanunscan, [error], debug, connectionStringName)

		End Function

		''' <summary>
		''' Overload that joins the caller's transaction on the default connection string name.
		''' </summary>
		Public Shared Function pr_x_r_signatureScanUnScan(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_scanunscan As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_signatureScanUnScan(transaction, return_value, p_scanunscan, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Runs the signature scan/unscan report, filtered by an optional Boolean. An empty
		''' Nullable sends NULL, which is distinct from sending False, so the procedure can tell
		''' "not given" from "unscanned".
		''' </summary>
		Public Shared Function pr_x_r_signatureScanUnScan(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_scanunscan As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_signatureScanUnScan")
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' Example: p_scanunscan = True sends 1, False sends 0, and Nothing sends NULL.
			If (Not (p_scanunscan) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_scanUnScan", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_scanunscan)
			Else
				db.AddParameter(dbCommand, "@p_scanUnScan", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

				Dim returnValue As DataSet

				' Both branches return the same DataSet shape. Only the connection's lifetime
				' differs, and the Finally block depends on that.
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteDataSet(dbCommand)
				Else
					returnValue = db.ExecuteDataSet(dbCommand, transaction)
				End If

				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
				End If
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If

				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' The State check avoids calling Close on a connection that is already closed.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "pr_x_r_situationReport"

		''' <summary>
		''' Convenience overload for the situation report with no transaction and the default
		''' connection string name.
		''' </summary>
		Public Shared Function pr_x_r_situationReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_situationReport(Nothing, return_value, p_asondate, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Adds an explicit connection string name but still runs outside any transaction.
		''' </summary>
		Public Shared Function pr_x_r_situationReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Return pr_x_r_situationReport(Nothing, return_value, p_asondate, [error], debug, connectionStringName)

		End Function

		''' <summary>
		''' Runs the situation report inside the caller's transaction.
		''' </summary>
		Public Shared Function pr_x_r_situationReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_situationReport(transaction, return_value, p_asondate, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Runs the situation report as of an optional date. An empty Nullable(Of DateTime) sends
		''' NULL, and any given date is passed with its time part intact, since DbType.DateTime
		''' keeps the time.
		''' </summary>
		Public Shared Function pr_x_r_situationReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_situationReport")
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			' Example: p_asondate = Nothing sends @p_asOnDate as NULL, leaving the procedure to
			' decide which date applies.
			If (Not (p_asondate) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
			Else
				db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

				Dim returnValue As DataSet

				' In a transaction, the command must use that transaction's connection, or
				' execution fails.
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteDataSet(dbCommand)
				Else
					returnValue = db.ExecuteDataSet(dbCommand, transaction)
				End If

				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
				End If
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If

				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' Connection cleanup runs whether execution succeeded or threw.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "pr_x_r_specialInstructionRegister"

		''' <summary>
		''' Convenience overload for the special instruction register with no transaction and the
		''' default connection string name.
		''' </summary>
		Public Shared Function pr_x_r_specialInstructionRegister(ByRef return_value As System.Nullable(Of Integer), ByVal p_instructiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_specialInstructionRegister(Nothing, return_value, p_instructiondate, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Overload with an explicit connection string name and no transaction.
		''' </summary>
		Public Shared Function pr_x_r_specialInstructionRegister(ByRef return_value As System.Nullable(Of Integer), ByVal p_instructiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Return pr_x_r_specialInstructionRegister(Nothing, return_value, p_instructiondate, [error], debug, connectionStringName)

		End Function

		''' <summary>
		''' Overload that joins the caller's transaction.
		''' </summary>
		Public Shared Function pr_x_r_specialInstructionRegister(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_instructiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_specialInstructionRegister(transaction, return_value, p_instructiondate, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Runs the special instruction register for an optional instruction date, and sends NULL
		''' when the date has no value.
		''' </summary>
		Public Shared Function pr_x_r_specialInstructionRegister(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_instructiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_specialInstructionRegister")
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			If (Not (p_instructiondate) Is Nothing) Then
				db.AddParameter(dbCommand, "@p_instructionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instructiondate)
			Else
				db.AddParameter(dbCommand, "@p_instructionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

				Dim returnValue As DataSet

				If (transaction Is Nothing) Then
					returnValue = db.ExecuteDataSet(dbCommand)
				Else
					returnValue = db.ExecuteDataSet(dbCommand, transaction)
				End If

				' return_value changes only when the server actually supplies a code.
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
				End If
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If

				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' A transaction's connection is left open for the caller to commit or roll back.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "pr_x_r_standingInstructionMaster"

		Public Shared Function pr_x_r_standingInstructionMaster(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_standingInstructionMaster(Nothing, return_value, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Overload with an explicit connection string name and no transaction.
		''' </summary>
		Public Shared Function pr_x_r_standingInstructionMaster(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Return pr_x_r_standingInstructionMaster(Nothing, return_value, [error], debug, connectionStringName)

		End Function

		''' <summary>
		''' Overload that runs inside the caller's transaction.
		''' </summary>
		Public Shared Function pr_x_r_standingInstructionMaster(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_standingInstructionMaster(transaction, return_value, [error], debug, Nothing)

		End Function

		Public Shared Function pr_x_r_standingInstructionMaster(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_standingInstructionMaster")
			' Parameters are added in the same order as in the other procedures: return value
			' first, then @error and @debug.
			db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			dbCommand.Parameters("@error").Size = 4000
			If (Not (debug) Is Nothing) Then
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
			Else
				db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
			End If
			Try
				dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

				Dim returnValue As DataSet

				' The same ownership rule applies: with no transaction, this method owns the
				' connection it runs on.
				If (transaction Is Nothing) Then
					returnValue = db.ExecuteDataSet(dbCommand)
				Else
					returnValue = db.ExecuteDataSet(dbCommand, transaction)
				End If

				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
				End If
				If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
					[error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
				End If

				Return returnValue
			Catch ex As Exception
				Throw ex
			Finally
				' Only a connection that this call itself used, outside a transaction, gets
				' closed.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Function

#End Region

#Region "pr_x_r_standingInstructionSchedule"

		''' <summary>
		''' Forwards with Nothing for both the transaction and the connection string name.
		''' </summary>
		Public Shared Function pr_x_r_standingInstructionSchedule(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_standingInstructionSchedule(Nothing, return_value, [error], debug, Nothing)

		End Function

		''' <summary>
		''' Forwards the caller's connection string name and passes Nothing for the transaction.
		''' </summary>
		Public Shared Function pr_x_r_standingInstructionSchedule(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

			Return pr_x_r_standingInstructionSchedule(Nothing, return_value, [error], debug, connectionStringName)

		End Function

		''' <summary>
		''' Forwards the caller's transaction and passes Nothing for the connection string name;
		''' return_value and [error] are passed ByRef, so updates from the callee reach the caller.
		''' </summary>
		Public Shared Function pr_x_r_standingInstructionSchedule(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

			Return pr_x_r_standingInstructionSchedule(transaction, return_value, [error], debug, Nothing)

		End Function

#End Region

	End Class
