Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

	#Region "pr_x_EcsTransactionExecuation"

	' Executes the pr_x_EcsTransactionExecuation stored procedure
	' Uses the connection named by the passed connectionStringName,
	' or the one in the static ConfigManager.ConnectionStringName
	' <param name="transaction">
	' </param>
	' <param name="return_value">
	' </param>
	' <param name="p_lotnumber">
	' </param>
	' <param name="p_orgelementid">
	' </param>
	' <param name="p_trdate">
	' </param>
	' <param name="p_transactiontype">
	' </param>
	' <param name="p_username">
	' </param>
	' <param name="warning">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	' <param name="connectionStringName">
	' </param>
	Public Overloads Shared Function pr_x_EcsTransactionExecuation(transaction As DbTransaction, _
	  ByRef return_value As System.Nullable(Of Integer), _
	  p_lotnumber As System.Nullable(Of Integer), _
	  p_orgelementid As System.Nullable(Of Integer), _
	  p_trdate As System.Nullable(Of Date), _
	  p_transactiontype As System.Nullable(Of Integer), _
	  p_username As System.Nullable(Of Integer), _
	  ByRef warning As String, _
	  ByRef [error] As String, _
	  debug As System.Nullable(Of Boolean), _
	  connectionStringName As String) As DataSet

		' If a connection string name was given, we'll use that name, otherwise we'll use the ConnectionStringName 
		' as defined in the ConfigManager
		Dim db As Database
		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so both
		' mean the configured default connection.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_EcsTransactionExecuation")
		' A ReturnValue parameter ignores the value sent with it. return_value changes only if
		' the procedure returns a non-NULL status.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable without a value is sent as DBNull, so the procedure receives SQL NULL
		' rather than zero or a default date. Each input below follows the same rule.
		If (p_lotnumber.HasValue) Then
			db.AddParameter(cmd, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lotnumber)
		Else
			db.AddParameter(cmd, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_orgelementid.HasValue) Then
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_trdate.HasValue) Then
			db.AddParameter(cmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
		Else
			db.AddParameter(cmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_transactiontype.HasValue) Then
			db.AddParameter(cmd, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
		Else
			db.AddParameter(cmd, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_username.HasValue) Then
			' The user name is sent as an Int32, matching its Integer type.
			db.AddParameter(cmd, "@p_userName", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_username)
		Else
			db.AddParameter(cmd, "@p_userName", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's current warning text is sent to the procedure as input, so a value left
		' over from an earlier call reaches the server.
		db.AddParameter(cmd, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
		' A string parameter that returns a value needs an explicit Size. Size 1000 is the
		' most characters of warning text that can come back.
		cmd.Parameters("@warning").Size = 1000
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Error text can come back at up to 4000 characters, four times the room given to the
		' warning.
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from ConfigManager for every call, and the caller cannot
			' override it per call.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, Enterprise Library opens a connection for this call. With
			' one, the procedure runs on the transaction's connection, and its work commits or
			' rolls back with the caller's other work.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' Output values are read only after ExecuteDataSet has returned. When the
			' procedure leaves one as NULL, the ByRef argument keeps whatever the caller
			' passed in. For example, a warning passed in as "old" stays "old" if the
			' procedure returns NULL for @warning.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@warning")) Then
				warning = CStr(db.GetParameterValue(cmd, "@warning"))
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If

			' The DataSet is returned only after all output parameters have been copied back
			' to the ByRef arguments.
			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when this method owns it. When a transaction
			' is passed, the connection belongs to the caller and must stay open so the caller
			' can still commit or roll back. Closing it would end the caller's transaction.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try

	End Function

	#End Region

	#Region "pr_x_ExternalTransactionAccept"

	' Executes the pr_x_ExternalTransactionAccept stored procedure
	' Uses the connection named in the static ConfigManager.ConnectionStringName
	' <param name="return_value">
	' </param>
	' <param name="p_xml">
	' </param>
	' <param name="p_remarks">
	' </param>
	' <param name="p_enteredby">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	Public Shared Function pr_x_ExternalTransactionAccept(ByRef return_value As System.Nullable(Of Integer), p_xml As String, p_remarks As String, p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Runs with no transaction on the default connection. The ByRef arguments pass
		' through, so the values set by the full overload reach this caller.
		Return pr_x_ExternalTransactionAccept(Nothing, return_value, p_xml, p_remarks, p_enteredby, [error], debug, Nothing)
	End Function

	' Executes the pr_x_ExternalTransactionAccept stored procedure
	' Uses the connection named by the passed connectionStringName
	' <param name="return_value">
	' </param>
	' <param name="p_xml">
	' </param>
	' <param name="p_remarks">
	' </param>
	' <param name="p_enteredby">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	' <param name="connectionStringName">
	' </param>
	Public Shared Function pr_x_ExternalTransactionAccept(ByRef return_value As System.Nullable(Of Integer), p_xml As String, p_remarks As String, p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Runs with no transaction on the named connection. Passing Nothing or an empty name
		' here behaves the same as the overload without a name.
		Return pr_x_ExternalTransactionAccept(Nothing, return_value, p_xml, p_remarks, p_enteredby, [error], debug, connectionStringName)
	End Function

	' Executes the pr_x_ExternalTransactionAccept stored procedure
	' Uses the connection named in the static ConfigManager.ConnectionStringName
	' <param name="transaction">
	' </param>
	' <param name="return_value">
	' </param>
	' <param name="p_xml">
	' </param>
	' <param name="p_remarks">
	' </param>
	' <param name="p_enteredby">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	Public Shared Function pr_x_ExternalTransactionAccept(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_xml As String, p_remarks As String, p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Joins the caller's transaction on the default connection. The transaction's own
		' connection is what the command runs on.
		Return pr_x_ExternalTransactionAccept(transaction, return_value, p_xml, p_remarks, p_enteredby, [error], debug, Nothing)
	End Function

	' Executes the pr_x_ExternalTransactionAccept stored procedure
	' Uses the connection named by the passed connectionStringName
	' <param name="transaction">
	' </param>
	' <param name="return_value">
	' </param>
	' <param name="p_xml">
	' </param>
	' <param name="p_remarks">
	' </param>
	' <param name="p_enteredby">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	' <param name="connectionStringName">
	' </param>
	Public Shared Function pr_x_ExternalTransactionAccept(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_xml As String, p_remarks As String, p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

		' If a connection string name was given, we'll use that name, 
		' otherwise we'll use the ConnectionStringName as defined in the config manager
		Dim db As Database
		' A Nothing or empty connectionStringName selects the connection named in
		' ConfigManager.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_ExternalTransactionAccept")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Only Nothing becomes NULL. An empty string is still sent as an empty string.
		If (p_xml IsNot Nothing) Then
			db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
		Else
			db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size is set after the If so it applies to both branches. At most 4000 characters of
		' the XML are sent, so a larger document does not reach the procedure whole.
		cmd.Parameters("@p_xml").Size = 4000
		If (p_remarks IsNot Nothing) Then
			db.AddParameter(cmd, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
		Else
			db.AddParameter(cmd, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Remarks are limited to 4000 characters sent, in the same way as the XML.
		cmd.Parameters("@p_remarks").Size = 4000
		If (p_enteredby.HasValue) Then
			db.AddParameter(cmd, "@p_enteredby", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
		Else
			db.AddParameter(cmd, "@p_enteredby", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' This procedure has no @warning parameter, so only the error text and return value
		' come back.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The error text must have an explicit Size to be returned. Here it holds up to 4000
		' characters.
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim ds As DataSet
			' Without a transaction, the call gets its own connection. With one, it runs
			' inside the caller's transaction, and only the caller decides whether the work is
			' kept.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd, transaction)
			End If
			' A NULL return value or NULL error leaves the caller's ByRef arguments unchanged.
			' Callers that test these values should clear them before calling.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CStr(db.GetParameterValue(cmd, "@error"))
			End If

			Return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed. A caller's
			' transaction keeps its connection open, because the caller still has to commit or
			' roll back on it.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try

	End Function

	#End Region

	#Region "pr_x_FDAutoTransfer"

	' Executes the pr_x_FDAutoTransfer stored procedure
	' Uses the connection named in the static ConfigManager.ConnectionStringName
	' <param name="return_value">
	' </param>
	' <param name="p_certificatenumber">
	' </param>
	' <param name="p_transactiondate">
	' </param>
	' <param name="p_fdaccountid">
	' </param>
	' <param name="p_fdaccountheadid">
	' </param>
	' <param name="p_transactionamount">
	' </param>
	' <param name="p_transactiontype">
	' </param>
	' <param name="p_debitcashamount">
	' </param>
	' <param name="p_cashtokennumber">
	' </param>
	' <param name="p_debittransferamount">
	' </param>
	' <param name="p_creditaccountheadidi">
	' </param>
	' <param name="p_creditaccountidi">
	' </param>
	' <param name="p_creditamounti">
	' </param>
	' <param name="p_creditaccountheadidii">
	' </param>
	' <param name="p_creditaccountidii">
	' </param>
	' <param name="p_creditamountii">
	' </param>
	' <param name="p_creditaccountheadidiii">
	' </param>
	' <param name="p_creditaccountidiii">
	' </param>
	' <param name="p_creditamountiii">
	' </param>
	' <param name="p_userid">
	' </param>
	' <param name="p_orgelementid">
	' </param>
	' <param name="p_isbeforematurity">
	' </param>
	' <param name="p_interestrate">
	' </param>
	' <param name="p_out_fdtransferid">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	Public Shared Function pr_x_FDAutoTransfer(ByRef return_value As System.Nullable(Of Integer), p_certificatenumber As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of Date), p_fdaccountid As System.Nullable(Of Integer), p_fdaccountheadid As System.Nullable(Of Integer), p_transactionamount As System.Nullable(Of Decimal), p_transactiontype As System.Nullable(Of Integer), p_debitcashamount As System.Nullable(Of Decimal), p_cashtokennumber As System.Nullable(Of Integer), p_debittransferamount As System.Nullable(Of Decimal), p_creditaccountheadidi As System.Nullable(Of Integer), p_creditaccountidi As System.Nullable(Of Integer), p_creditamounti As System.Nullable(Of Decimal), p_creditaccountheadidii As System.Nullable(Of Integer), p_creditaccountidii As System.Nullable(Of Integer), p_creditamountii As System.Nullable(Of Decimal), p_creditaccountheadidiii As System.Nullable(Of Integer), p_creditaccountidiii As System.Nullable(Of Integer), p_creditamountiii As System.Nullable(Of Decimal), p_userid As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), _
					p_isbeforematurity As System.Nullable(Of Boolean), p_interestrate As System.Nullable(Of Decimal), ByRef p_out_fdtransferid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards with no transaction and no connection name. p_out_fdtransferid,
		' return_value and error are passed ByRef so the values set by the called overload
		' reach this caller.
		Return pr_x_FDAutoTransfer(Nothing, return_value, p_certificatenumber, p_transactiondate, p_fdaccountid, p_fdaccountheadid, p_transactionamount, p_transactiontype, p_debitcashamount, p_cashtokennumber, p_debittransferamount, p_creditaccountheadidi, _
					p_creditaccountidi, p_creditamounti, p_creditaccountheadidii, p_creditaccountidii, p_creditamountii, p_creditaccountheadidiii, p_creditaccountidiii, p_creditamountiii, p_userid, p_orgelementid, p_isbeforematurity, p_interestrate, p_out_fdtransferid, [error], debug, Nothing)
	End Function

	' Executes the pr_x_FDAutoTransfer stored procedure
	' Uses the connection named by the passed connectionStringName
	' <param name="return_value">
	' </param>
	' <param name="p_certificatenumber">
	' </param>
	' <param name="p_transactiondate">
	' </param>
	' <param name="p_fdaccountid">
	' </param>
	' <param name="p_fdaccountheadid">
	' </param>
	' <param name="p_transactionamount">
	' </param>
	' <param name="p_transactiontype">
	' </param>
	' <param name="p_debitcashamount">
	' </param>
	' <param name="p_cashtokennumber">
	' </param>
	' <param name="p_debittransferamount">
	' </param>
	' <param name="p_creditaccountheadidi">
	' </param>
	' <param name="p_creditaccountidi">
	' </param>
	' <param name="p_creditamounti">
	' </param>
	' <param name="p_creditaccountheadidii">
	' </param>
	' <param name="p_creditaccountidii">
	' </param>
	' <param name="p_creditamountii">
	' </param>
	' <param name="p_creditaccountheadidiii">
	' </param>
	' <param name="p_creditaccountidiii">
	' </param>
	' <param name="p_creditamountiii">
	' </param>
	' <param name="p_userid">
	' </param>
	' <param name="p_orgelementid">
	' </param>
	' <param name="p_isbeforematurity">
	' </param>
	' <param name="p_interestrate">
	' </param>
	' <param name="p_out_fdtransferid">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	' <param name="connectionStringName">
	' </param>
	Public Shared Function pr_x_FDAutoTransfer(ByRef return_value As System.Nullable(Of Integer), p_certificatenumber As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of Date), p_fdaccountid As System.Nullable(Of Integer), p_fdaccountheadid As System.Nullable(Of Integer), p_transactionamount As System.Nullable(Of Decimal), p_transactiontype As System.Nullable(Of Integer), p_debitcashamount As System.Nullable(Of Decimal), p_cashtokennumber As System.Nullable(Of Integer), p_debittransferamount As System.Nullable(Of Decimal), p_creditaccountheadidi As System.Nullable(Of Integer), p_creditaccountidi As System.Nullable(Of Integer), p_creditamounti As System.Nullable(Of Decimal), p_creditaccountheadidii As System.Nullable(Of Integer), p_creditaccountidii As System.Nullable(Of Integer), p_creditamountii As System.Nullable(Of Decimal), p_creditaccountheadidiii As System.Nullable(Of Integer), p_creditaccountidiii As System.Nullable(Of Integer), p_creditamountiii As System.Nullable(Of Decimal), p_userid As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), _
					p_isbeforematurity As System.Nullable(Of Boolean), p_interestrate As System.Nullable(Of Decimal), ByRef p_out_fdtransferid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		' Forwards with no transaction and the given connection name. The ByRef arguments are
		' passed through unchanged.
		Return pr_x_FDAutoTransfer(Nothing, return_value, p_certificatenumber, p_transactiondate, p_fdaccountid, p_fdaccountheadid, p_transactionamount, p_transactiontype, p_debitcashamount, p_cashtokennumber, p_debittransferamount, p_creditaccountheadidi, _
					p_creditaccountidi, p_creditamounti, p_creditaccountheadidii, p_creditaccountidii, p_creditamountii, p_creditaccountheadidiii, p_creditaccountidiii, p_creditamountiii, p_userid, p_orgelementid, p_isbeforematurity, p_interestrate, p_out_fdtransferid, [error], debug, connectionStringName)
	End Function

	' Executes the pr_x_FDAutoTransfer stored procedure
	' Uses the connection named in the static ConfigManager.ConnectionStringName
	' <param name="transaction">
	' </param>
	' <param name="return_value">
	' </param>
	' <param name="p_certificatenumber">
	' </param>
	' <param name="p_transactiondate">
	' </param>
	' <param name="p_fdaccountid">
	' </param>
	' <param name="p_fdaccountheadid">
	' </param>
	' <param name="p_transactionamount">
	' </param>
	' <param name="p_transactiontype">
	' </param>
	' <param name="p_debitcashamount">
	' </param>
	' <param name="p_cashtokennumber">
	' </param>
	' <param name="p_debittransferamount">
	' </param>
	' <param name="p_creditaccountheadidi">
	' </param>
	' <param name="p_creditaccountidi">
	' </param>
	' <param name="p_creditamounti">
	' </param>
	' <param name="p_creditaccountheadidii">
	' </param>
	' <param name="p_creditaccountidii">
	' </param>
	' <param name="p_creditamountii">
	' </param>
	' <param name="p_creditaccountheadidiii">
	' </param>
	' <param name="p_creditaccountidiii">
	' </param>
	' <param name="p_creditamountiii">
	' </param>
	' <param name="p_userid">
	' </param>
	' <param name="p_orgelementid">
	' </param>
	' <param name="p_isbeforematurity">
	' </param>
	' <param name="p_interestrate">
	' </param>
	' <param name="p_out_fdtransferid">
	' </param>
	' <param name="error">
	' </param>
	' <param name="debug">
	' </param>
	Public Shared Function pr_x_FDAutoTransfer(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_certificatenumber As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of Date), p_fdaccountid As System.Nullable(Of Integer), p_fdaccountheadid As System.Nullable(Of Integer), p_transactionamount As System.Nullable(Of Decimal), p_transactiontype As System.Nullable(Of Integer), p_debitcashamount As System.Nullable(Of Decimal), p_cashtokennumber As System.Nullable(Of Integer), p_debittransferamount As System.Nullable(Of Decimal), p_creditaccountheadidi As System.Nullable(Of Integer), p_creditaccountidi As System.Nullable(Of Integer), p_creditamounti As System.Nullable(Of Decimal), p_creditaccountheadidii As System.Nullable(Of Integer), p_creditaccountidii As System.Nullable(Of Integer), p_creditamountii As System.Nullable(Of Decimal), p_creditaccountheadidiii As System.Nullable(Of Integer), p_creditaccountidiii As System.Nullable(Of Integer), p_creditamountiii As System.Nullable(Of Decimal), p_userid As System.Nullable(Of Integer), p_orgelementid As System.Nullable(Of Integer), _
					p_isbeforematurity As System.Nullable(Of Boolean), p_interestrate As System.Nullable(Of Decimal), ByRef p_out_fdtransferid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		' Forwards the caller's transaction with no connection name. The ByRef output
		' arguments reach the caller in the same way as in the other overloads.
		Return pr_x_FDAutoTransfer(transaction, return_value, p_certificatenumber, p_transactiondate, p_fdaccountid, p_fdaccountheadid, p_transactionamount, p_transactiontype, p_debitcashamount, p_cashtokennumber, p_debittransferamount, p_creditaccountheadidi, _
					p_creditaccountidi, p_creditamounti, p_creditaccountheadidii, p_creditaccountidii, p_creditamountii, p_creditaccountheadidiii, p_creditaccountidiii, p_creditamountiii, p_userid, p_orgelementid, p_isbeforematurity, p_interestrate, p_out_fdtransferid, [error], debug, Nothing)
	End Function


	#End Region

End Class
