' Exposes several SQL Server stored procedures as shared functions on a partial class, each
' returning the procedure's result sets as a DataSet. Most procedures get a family of overloads:
' the shorter ones fill in Nothing for the transaction and/or the connection string name and
' forward to the overload that takes both. That full overload picks a Database from configuration,
' builds a stored-procedure command, and binds every argument, turning unset values into DBNull.
' It then runs the command with or without the caller's transaction and copies output values back
' into the ByRef arguments. It closes the connection only when it ran without a transaction, so a
' caller's transaction connection is left open for further work.
#Region " Imports "

Imports System
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports AD.DataAccess

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "Methods"

#Region "pr_x_GetSBQTransactionSearch.prc"

	''' <summary>
	''' Full worker for pr_x_GetSBQTransactionSearch: callers supply both transaction and
	''' connectionStringName, and Nothing for either selects the non-transactional path or the
	''' configured default connection. The result is whatever result sets the procedure selects;
	''' return_value, return_query and error are updated in place only when the procedure sets them
	''' to non-NULL values.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransactionSearch( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet

		' Create the database object, using the default database service. The
		' default database service is determined through configuration.
		Dim db As Database

		' IsNullOrEmpty sends both Nothing and "" to the configured default name, so an empty name
		' never reaches CreateDatabase.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Parameters below are bound by name, so each name must match what the procedure declares;
		' the order they are added in does not carry meaning for a stored-procedure command.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQTransactionSearch")
		' ReturnValue direction means the incoming return_value is not sent to the server; it only
		' reserves the slot that is read back after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value is bound as DBNull.Value rather than Nothing, because a
		' parameter whose Value is Nothing counts as not supplied, while DBNull sends an explicit
		' SQL NULL.
		If p_userselfauth.HasValue Then
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
		Else
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_passcheck.HasValue Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid.HasValue Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Only Nothing becomes NULL here; an empty string "" is sent as an empty varchar, so the
		' procedure sees a different value for the two cases.
		If Not p_transactiondesc Is Nothing Then
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
		Else
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size is set after the parameter exists and caps the varchar length; a longer input is
		' cut to this size, e.g. a 250-character description is sent as its first 200 characters.
		command.Parameters("@p_TransactionDesc").Size = 200
		If Not p_transactionsourceid Is Nothing Then
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_TransactionSourceId").Size = 500
		If Not p_source Is Nothing Then
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_Source").Size = 100
		' InputOutput sends the caller's current return_query into the procedure and reads the
		' procedure's value back after the call; the 4000 Size is what bounds the returned text,
		' since an output varchar needs an explicit length.
		db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		command.Parameters("@return_Query").Size = 4000
		' Same in/out pattern as return_query, capped at 4000 characters; a Nothing error is bound
		' as-is rather than converted to DBNull, unlike the input-only strings above.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		' An unset debug is sent as SQL NULL, leaving the procedure to decide what NULL means for
		' it.
		If debug.HasValue Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout comes from configuration on every call, so all procedures in this class
			' share one limit and a single setting change affects them all.
			command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' Execute the command and return the results.
			Dim returnValue As DataSet
			' With no transaction the library opens a connection for this call; with one, the
			' command is run on the transaction's own connection so it sees and joins that
			' transaction's uncommitted work.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' Output values can only be read after execution; a DBNull result leaves the caller's
			' variable untouched, so e.g. a return_value of 5 passed in stays 5 if none comes
			' back. The assignment from Object relies on implicit conversion, which compiles only
			' with Option Strict Off.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			' The procedure's text in @return_Query replaces the caller's string only when
			' non-NULL, so a NULL output keeps whatever the caller sent in.
			If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
				return_query = db.GetParameterValue(command, "@return_Query")
			End If
			' Same rule for @error: a NULL keeps the caller's original text, so callers should
			' clear it before the call if they test it afterwards.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = db.GetParameterValue(command, "@error")
			End If

			' The DataSet is returned only after all three ByRef values are copied, so on success
			' the caller sees outputs and result sets together.
			Return returnValue
		Catch ex As Exception
			' Just throw it up to the caller.
			Throw ex
		Finally
			' Closing is skipped whenever a transaction was passed, because that connection
			' belongs to the caller and must stay open to run further commands and to commit or
			' roll back.
			If transaction Is Nothing Then
				' When the library managed its own connection, command.Connection may be Nothing
				' or already closed by the time this runs; these checks make the close a no-op in
				' those cases instead of throwing.
				If Not command.Connection Is Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_GetSBQTransferHeadOfficeSearch.prc"

	''' <summary>
	''' Shortest overload: no transaction and the configured default connection, forwarding Nothing
	''' for both.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferHeadOfficeSearch( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		' The leading Nothing is the transaction and the trailing Nothing the connection string
		' name; both select the defaults in the full overload.
		Return pr_x_GetSBQTransferHeadOfficeSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Runs against the named connection string without a transaction; Nothing or "" for the name
	''' still falls back to the configured default.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferHeadOfficeSearch( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_x_GetSBQTransferHeadOfficeSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' Runs inside the caller's transaction using the configured default connection name.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferHeadOfficeSearch( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		' Passing Nothing here as the transaction gives the same result as the first overload.
		Return pr_x_GetSBQTransferHeadOfficeSearch(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Full worker for pr_x_GetSBQTransferHeadOfficeSearch; it takes the same arguments and follows
	''' the same binding, execution and output rules as the transaction search above, with only the
	''' procedure name differing.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferHeadOfficeSearch( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet

		' Create the database object, using the default database service. The
		' default database service is determined through configuration.
		Dim db As Database

		' Nothing or "" falls back to the configured connection string name.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Only the procedure name changes between these search workers; any parameter edit must be
		' repeated in each copy to keep them in step.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQTransferHeadOfficeSearch")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_userselfauth.HasValue Then
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
		Else
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_passcheck.HasValue Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid.HasValue Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Nothing becomes SQL NULL, while "" is passed through as an empty string.
		If Not p_transactiondesc Is Nothing Then
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
		Else
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_TransactionDesc").Size = 200
		If Not p_transactionsourceid Is Nothing Then
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_TransactionSourceId").Size = 500
		If Not p_source Is Nothing Then
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_Source").Size = 100
		' InputOutput with a 4000 cap; the caller's return_query goes in and is replaced only by a
		' non-NULL result.
		db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		command.Parameters("@return_Query").Size = 4000
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' Execute the command and return the results.
			Dim returnValue As DataSet
			' The caller's transaction decides which connection is used, as in the transaction
			' search.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' A DBNull output leaves the caller's ByRef value as it was passed in.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
				return_query = db.GetParameterValue(command, "@return_Query")
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = db.GetParameterValue(command, "@error")
			End If

			Return returnValue
		Catch ex As Exception
			' Just throw it up to the caller.
			Throw ex
		Finally
			' The connection is closed only on the non-transactional path; a caller's transaction
			' connection stays open.
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_GetSBQTransferSearch.prc"

	''' <summary>
	''' Default-connection, no-transaction overload of pr_x_GetSBQTransferSearch.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferSearch( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetSBQTransferSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Named-connection overload without a transaction.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferSearch( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_x_GetSBQTransferSearch(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' Transactional overload on the default connection name.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferSearch( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetSBQTransferSearch(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, return_query, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Full worker for pr_x_GetSBQTransferSearch, built the same way as the other two search
	''' workers: unset inputs go as NULL, strings are capped at 200/500/100, and the two in/out
	''' texts are capped at 4000.
	''' </summary>
	Public Shared Function pr_x_GetSBQTransferSearch( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_userselfauth As Nullable(Of Boolean), _
		ByVal p_passcheck As Nullable(Of Boolean), _
		ByVal p_userid As Nullable(Of Int32), _
		ByVal p_transactiondesc As String, _
		ByVal p_transactionsourceid As String, _
		ByVal p_source As String, _
		ByRef return_query As String, _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet

		' Create the database object, using the default database service. The
		' default database service is determined through configuration.
		Dim db As Database

		' Nothing or "" both select the configured default name.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSBQTransferSearch")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_userselfauth.HasValue Then
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
		Else
			db.AddParameter(command, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_passcheck.HasValue Then
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
		Else
			db.AddParameter(command, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid.HasValue Then
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Strings longer than the sizes set after each binding are cut to that size before being
		' sent.
		If Not p_transactiondesc Is Nothing Then
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
		Else
			db.AddParameter(command, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_TransactionDesc").Size = 200
		If Not p_transactionsourceid Is Nothing Then
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
		Else
			db.AddParameter(command, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_TransactionSourceId").Size = 500
		If Not p_source Is Nothing Then
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		Else
			db.AddParameter(command, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		command.Parameters("@p_Source").Size = 100
		' The caller's value is sent in and overwritten only when the procedure returns non-NULL.
		db.AddParameter(command, "@return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		command.Parameters("@return_Query").Size = 4000
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' Execute the command and return the results.
			Dim returnValue As DataSet
			' With no transaction, the library opens a connection for this call only.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' The output is copied only when non-NULL; otherwise the caller keeps its original
			' value.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@return_Query")) Then
				return_query = db.GetParameterValue(command, "@return_Query")
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = db.GetParameterValue(command, "@error")
			End If

			Return returnValue
		Catch ex As Exception
			' Just throw it up to the caller.
			Throw ex
		Finally
			' The connection is left open whenever a transaction was supplied, since the caller
			' still owns it.
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_GetSavingProduct.prc"

	''' <summary>
	''' Default-connection, no-transaction overload of pr_x_GetSavingProduct, which takes two
	''' optional IDs and no search text.
	''' </summary>
	Public Shared Function pr_x_GetSavingProduct( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_accountheadid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetSavingProduct(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Named-connection overload without a transaction.
	''' </summary>
	Public Shared Function pr_x_GetSavingProduct( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_accountheadid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		Return pr_x_GetSavingProduct(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, connectionStringName)
	End Function


	''' <summary>
	''' Transactional overload on the default connection name.
	''' </summary>
	Public Shared Function pr_x_GetSavingProduct( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_accountheadid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_GetSavingProduct(transaction, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Full worker for pr_x_GetSavingProduct; it has no return_query output, so only return_value
	''' and error come back besides the DataSet.
	''' </summary>
	Public Shared Function pr_x_GetSavingProduct( _
		ByVal transaction As DbTransaction, _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_accountheadid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet

		' Create the database object, using the default database service. The
		' default database service is determined through configuration.
		Dim db As Database

		' Nothing or "" falls back to the configured connection string name.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSavingProduct")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Either ID may be left unset and is then sent as SQL NULL; with both unset, the procedure
		' receives NULL for both.
		If p_accountheadid.HasValue Then
			db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountid.HasValue Then
			db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The error text is passed in and read back, capped at 4000 characters.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			' This procedure's parameter is bound as @Debug with a capital D, unlike the searches;
			' bind by the name this procedure declares.
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' Execute the command and return the results.
			Dim returnValue As DataSet
			' The caller's transaction, when given, determines which connection runs the command.
			If transaction Is Nothing Then
				returnValue = db.ExecuteDataSet(command)
			Else
				returnValue = db.ExecuteDataSet(command, transaction)
			End If

			' Only non-NULL outputs overwrite the caller's return_value and error.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(command, "@RETURN_VALUE")
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = db.GetParameterValue(command, "@error")
			End If

			Return returnValue
		Catch ex As Exception
			' Just throw it up to the caller.
			Throw ex
		Finally
			' The connection is closed only when this call ran without a transaction.
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing Then
					If command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function

#End Region
#Region "pr_x_GetSavingProductDetails.prc"

	''' <summary>
	''' Default-connection, no-transaction overload of pr_x_GetSavingProductDetails, adding an
	''' optional date range and a daily-basis flag to the two IDs; each unset Nullable is forwarded
	''' as is.
	''' </summary>
	Public Shared Function pr_x_GetSavingProductDetails( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_accountheadid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByVal p_fromdate As Nullable(Of DateTime), _
		ByVal p_todate As Nullable(Of DateTime), _
		ByVal p_isdailybasis As Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean)) As DataSet
		' Forwards with Nothing for both the transaction and the connection string name, so the
		' configured default is used outside any transaction.
		Return pr_x_GetSavingProductDetails(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_isdailybasis, [error], debug, Nothing)
	End Function


	''' <summary>
	''' Named-connection overload; it forwards Nothing as the transaction, so the call never joins a
	''' caller's transaction.
	''' </summary>
	Public Shared Function pr_x_GetSavingProductDetails( _
		ByRef return_value As Nullable(Of Int32), _
		ByVal p_accountheadid As Nullable(Of Int32), _
		ByVal p_accountid As Nullable(Of Int32), _
		ByVal p_fromdate As Nullable(Of DateTime), _
		ByVal p_todate As Nullable(Of DateTime), _
		ByVal p_isdailybasis As Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal debug As Nullable(Of Boolean), _
		ByVal connectionStringName As String) As DataSet
		' The name is forwarded unchanged, leaving the choice between the named and default
		' connection to the overload that takes both.
		Return pr_x_GetSavingProductDetails(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_isdailybasis, [error], debug, connectionStringName)
	End Function

#End Region
#End Region

End Class
