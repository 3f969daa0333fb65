' Wraps stored procedures behind static functions of the partial SqlStoredProcedureExecutor class,
' each returning the procedure's result sets as a DataSet. Convenience overloads fill a missing
' transaction or connection-string name with Nothing and forward to a fuller overload. That
' overload resolves a Database through the Enterprise Library factory and builds the
' stored-procedure command. It binds each plain input as a parameter, sending Nothing as DBNull,
' and runs either inside the given transaction or on its own connection. It then copies the return
' status, total row count and error text back into the caller's ByRef variables. ConfigManager
' supplies the default connection-string name and the command timeout used by every call, and the
' connection is closed afterwards only when no transaction was passed.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

	#Region "pr_x_SB_GetSbCaRdAccClosing"


	''' <summary>
	''' Runs pr_x_SB_GetSbCaRdAccClosing and has no shorter overloads here, so callers pass
	''' transaction and connectionStringName themselves; Nothing for either selects standalone
	''' execution or the default database. return_value, p_out_totalrowcount and error are ByRef:
	''' after a successful call they hold the procedure's outputs, but each keeps the caller's value
	''' when the procedure returns DBNull for it.
	''' </summary>
	Public Shared Function pr_x_SB_GetSbCaRdAccClosing(transaction As DbTransaction, ByRef return_value As Int32?, p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_source As [String], p_workingdate As DateTime?, p_criteria As [String], p_scrollno As Int32?, p_accountheadcode As [String], p_accountno As [String], p_accountname As [String], p_enteredby As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Dim db As Database
		' Both Nothing and an empty name fall back to ConfigManager.ConnectionStringName; any
		' other name goes to the factory as given and must exist in the application's
		' configuration.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Parameters are added to this command one by one and later looked up by name, so each
		' name read back after execution must match the name it was added under exactly.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_SB_GetSbCaRdAccClosing")

		' With ReturnValue direction the value passed in is not sent; the parameter only brings
		' back the procedure's integer RETURN status, which is read after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", _
		DataRowVersion.Current, return_value)

		' Each nullable input follows this pattern: Nothing is replaced by DBNull.Value, so the
		' procedure receives SQL NULL for that parameter.
		If Not (p_rowcount Is Nothing) Then
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		' InputOutput: the caller's current count is the input side, and the procedure may
		' overwrite it. Unlike the plain inputs, it is passed without the DBNull substitution.
		db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", _
		DataRowVersion.Current, p_out_totalrowcount)

		If Not (p_source Is Nothing) Then
			db.AddParameter(command, "@p_source", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_source", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		' Size is set after AddParameter because this AddParameter overload takes no length. It
		' fixes the declared AnsiString length of @p_source at 100 instead of leaving it to the
		' value.
		command.Parameters("@p_source").Size = 100

		If Not (p_workingdate Is Nothing) Then
			db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_workingdate)
		Else
			db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		If Not (p_criteria Is Nothing) Then
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		' Same fixed-length rule: 1000 for @p_criteria, then 10, 20 and 100 for the account head
		' code, number and name below.
		command.Parameters("@p_criteria").Size = 1000

		If Not (p_scrollno Is Nothing) Then
			db.AddParameter(command, "@p_scrollNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_scrollno)
		Else
			db.AddParameter(command, "@p_scrollNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		If Not (p_accountheadcode Is Nothing) Then
			db.AddParameter(command, "@p_accountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_accountheadcode)
		Else
			db.AddParameter(command, "@p_accountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_accountHeadCode").Size = 10

		If Not (p_accountno Is Nothing) Then
			db.AddParameter(command, "@p_accountNo", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_accountno)
		Else
			db.AddParameter(command, "@p_accountNo", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_accountNo").Size = 20

		If Not (p_accountname Is Nothing) Then
			db.AddParameter(command, "@p_accountName", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_accountname)
		Else
			db.AddParameter(command, "@p_accountName", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_accountName").Size = 100

		If Not (p_enteredby Is Nothing) Then
			db.AddParameter(command, "@p_enteredby", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_enteredby)
		Else
			db.AddParameter(command, "@p_enteredby", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		' @error goes in with the caller's current text and comes back with whatever message the
		' procedure writes to it.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", _
		DataRowVersion.Current, [error])
		' An output string needs an explicit size. 4000 gives the returned message room regardless
		' of how short the text sent in was.
		command.Parameters("@error").Size = 4000

		If Not (debug Is Nothing) Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
			DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' Every call takes the same configured timeout from ConfigManager rather than the
			' provider default.
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim ds As DataSet
			' Without a transaction the library supplies its own connection for this call. With
			' one, the command runs on the transaction's connection, so its work commits or rolls
			' back with the rest of that transaction.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If

			' Outputs are read only after ExecuteDataSet returns. Each ByRef output is assigned
			' only when it is not DBNull; for example, if the procedure leaves
			' @p_out_totalRowCount NULL and the caller passed 0, p_out_totalrowcount stays 0.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
				p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), Int32?)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CStr(db.GetParameterValue(command, "@error"))
			End If
			Return ds
		Catch ex As Exception
			Throw (ex)
		Finally
			' Only a standalone call closes the connection. A transaction's connection stays open
			' because the transaction still uses it, and its owner is responsible for closing it.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function


	#End Region


	#Region "pr_x_SB_getAgentDepositTransaction"


	''' <summary>
	''' Shortest overload: passes Nothing for both transaction and connection-string name, giving a
	''' standalone call on the default database. Here p_accountno is Int32?, whereas
	''' pr_x_SB_GetSbCaRdAccClosing takes its account number as a String.
	''' </summary>
	Public Shared Function pr_x_SB_getAgentDepositTransaction(ByRef return_value As Int32?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_x_SB_getAgentDepositTransaction(Nothing, _
			return_value, _
			p_passcheck, _
			p_userid, _
			p_transactiondesc, _
			p_transactionsourceid, _
			p_transactionno, _
			p_tokenno, _
			p_accountno, _
			p_rowcount, _
			p_out_totalrowcount, _
			p_criteria, _
			[error], _
			debug, _
			Nothing)
	End Function

	''' <summary>
	''' Standalone call against the named connection string; a Nothing or empty name still falls
	''' back to the default in the full overload.
	''' </summary>
	Public Shared Function pr_x_SB_getAgentDepositTransaction(ByRef return_value As Int32?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_x_SB_getAgentDepositTransaction(Nothing, _
			return_value, _
			p_passcheck, _
			p_userid, _
			p_transactiondesc, _
			p_transactionsourceid, _
			p_transactionno, _
			p_tokenno, _
			p_accountno, _
			p_rowcount, _
			p_out_totalrowcount, _
			p_criteria, _
			[error], _
			debug, _
			connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string. The caller keeps
	''' ownership of the transaction and its connection.
	''' </summary>
	Public Shared Function pr_x_SB_getAgentDepositTransaction(transaction As DbTransaction, ByRef return_value As Int32?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_x_SB_getAgentDepositTransaction(transaction, _
			return_value, _
			p_passcheck, _
			p_userid, _
			p_transactiondesc, _
			p_transactionsourceid, _
			p_transactionno, _
			p_tokenno, _
			p_accountno, _
			p_rowcount, _
			p_out_totalrowcount, _
			p_criteria, _
			[error], _
			debug, _
			Nothing)
	End Function

	Public Shared Function pr_x_SB_getAgentDepositTransaction(transaction As DbTransaction, ByRef return_value As Int32?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_SB_getAgentDepositTransaction")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", _
		DataRowVersion.Current, return_value)

		' A Nothing flag is sent as NULL, not False, so the procedure receives no value rather
		' than an explicit False.
		If Not (p_passcheck Is Nothing) Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		If Not (p_userid Is Nothing) Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		If Not (p_transactiondesc Is Nothing) Then
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_transactiondesc)
		Else
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		' Descriptions are declared at 200 characters; the transaction source id below is declared
		' at 500.
		command.Parameters("@p_TransactionDesc").Size = 200

		If Not (p_transactionsourceid Is Nothing) Then
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_TransactionSourceId").Size = 500

		If Not (p_transactionno Is Nothing) Then
			db.AddParameter(command, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_transactionno)
		Else
			db.AddParameter(command, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		If Not (p_tokenno Is Nothing) Then
			db.AddParameter(command, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_tokenno)
		Else
			db.AddParameter(command, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		' Bound as DbType.Int32, matching the Int32? argument; a String account number would not
		' fit this parameter.
		If Not (p_accountno Is Nothing) Then
			db.AddParameter(command, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_accountno)
		Else
			db.AddParameter(command, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		If Not (p_rowcount Is Nothing) Then
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_rowcount)
		Else
			db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		' Same InputOutput treatment as in the first procedure: the caller's count is the input
		' side, and the procedure's value replaces it only if it is not NULL.
		db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", _
		DataRowVersion.Current, p_out_totalrowcount)

		If Not (p_criteria Is Nothing) Then
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, p_criteria)
		Else
			db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If
		command.Parameters("@p_criteria").Size = 1000

		' Error text travels both ways, as in the first procedure.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", _
		DataRowVersion.Current, [error])
		' Sized explicitly so the returned message has up to 4000 characters of room.
		command.Parameters("@error").Size = 4000

		If Not (debug Is Nothing) Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
			DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
			DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(command)
			Else
				ds = db.ExecuteDataSet(command, transaction)
			End If

			' Outputs are copied back as before: return status, total row count and error text,
			' each skipped when it is DBNull.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
				p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), Int32?)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CStr(db.GetParameterValue(command, "@error"))
			End If
			Return ds
		Catch ex As Exception
			Throw (ex)
		Finally
			' Only a standalone call closes the connection; inside a transaction the connection is
			' left to the transaction's owner.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function


	#End Region


	#Region "pr_x_SB_getAgentDepositTransfer"


	''' <summary>
	''' Forwarding overload for pr_x_SB_getAgentDepositTransfer that passes Nothing for both
	''' transaction and connection-string name. Its argument list adds p_userselfauth, p_source and
	''' p_chartofaccount to those of the deposit-transaction procedure. All arguments are forwarded
	''' positionally, so their order must stay aligned with the target signature.
	''' </summary>
	Public Shared Function pr_x_SB_getAgentDepositTransfer(ByRef return_value As Int32?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_source As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_chartofaccount As [String], p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_x_SB_getAgentDepositTransfer(Nothing, _
			return_value, _
			p_userselfauth, _
			p_passcheck, _
			p_userid, _
			p_transactiondesc, _
			p_transactionsourceid, _
			p_source, _
			p_transactionno, _
			p_tokenno, _
			p_accountno, _
			p_chartofaccount, _
			p_rowcount, _
			p_out_totalrowcount, _
			p_criteria, _
			[error], _
			debug, _
			Nothing)
	End Function

	''' <summary>
	''' Standalone call against the named connection string; transaction is forwarded as Nothing.
	''' </summary>
	Public Shared Function pr_x_SB_getAgentDepositTransfer(ByRef return_value As Int32?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_source As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_chartofaccount As [String], p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
		Return pr_x_SB_getAgentDepositTransfer(Nothing, _
			return_value, _
			p_userselfauth, _
			p_passcheck, _
			p_userid, _
			p_transactiondesc, _
			p_transactionsourceid, _
			p_source, _
			p_transactionno, _
			p_tokenno, _
			p_accountno, _
			p_chartofaccount, _
			p_rowcount, _
			p_out_totalrowcount, _
			p_criteria, _
			[error], _
			debug, _
			connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string, forwarding Nothing as
	''' the name.
	''' </summary>
	Public Shared Function pr_x_SB_getAgentDepositTransfer(transaction As DbTransaction, ByRef return_value As Int32?, p_userselfauth As Boolean?, p_passcheck As Boolean?, p_userid As Int32?, p_transactiondesc As [String], p_transactionsourceid As [String], p_source As [String], p_transactionno As Int32?, p_tokenno As Int32?, p_accountno As Int32?, p_chartofaccount As [String], p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, p_criteria As [String], ByRef [error] As String, debug As Boolean?) As DataSet
		Return pr_x_SB_getAgentDepositTransfer(transaction, _
			return_value, _
			p_userselfauth, _
			p_passcheck, _
			p_userid, _
			p_transactiondesc, _
			p_transactionsourceid, _
			p_source, _
			p_transactionno, _
			p_tokenno, _
			p_accountno, _
			p_chartofaccount, _
			p_rowcount, _
			p_out_totalrowcount, _
			p_criteria, _
			[error], _
			debug, _
			Nothing)
	End Function

	#End Region

End Class
