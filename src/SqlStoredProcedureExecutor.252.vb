' Wraps stored procedures as shared functions. The full form for a procedure builds an Enterprise
' Library command, binds the caller's arguments, runs the command into a DataSet and copies output
' values back through ByRef arguments. That full form picks the named connection string or falls
' back to ConfigManager.ConnectionStringName. It also sends DBNull for missing nullable inputs,
' sets string sizes and applies ConfigManager.CommandTimeOut. The shorter overloads only supply
' Nothing for the transaction, the connection-string name or both, and then forward to a fuller
' form. Option Strict Off lets the Object returned by GetParameterValue be assigned directly to
' the ByRef String arguments.
Option Strict Off

Imports System
Imports System.Diagnostics
Imports System.Data
Imports System.Data.Common

Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor

	#Region "Code pr_x_SB_getDailyTransferEntry"
	''' <summary>
	''' Returns every result set of pr_x_SB_getDailyTransferEntry in one DataSet and writes the
	''' return code, total row count and error text back through the ByRef arguments. Passing
	''' Nothing for Transaction runs the command on its own connection. Passing Nothing or an empty
	''' connectionStringName uses the configured default database.
	''' </summary>
	Public Shared Function pr_x_SB_getDailyTransferEntry(Transaction As DbTransaction,ByRef return_value As Nullable(Of Integer), p_transactionno As Nullable(Of Integer), p_date As Nullable(Of Date), p_clientacno As Nullable(Of Integer), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Dim db As Database
		' String.IsNullOrEmpty treats Nothing and an empty name alike, so both the overloads and
		' direct callers can use either to select the ConfigManager default.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If
    ' GetStoredProcCommand sets the command type to StoredProcedure, so SqlClient matches the
    ' parameters added below by name. Each name must therefore equal the procedure's own parameter
    ' name, while the order of the AddParameter calls does not matter for binding.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getDailyTransferEntry")
		' A ReturnValue parameter ignores whatever value is passed in. return_value only fills the
		' value slot here and is overwritten after execution when the procedure reports a code.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value is replaced by DBNull.Value, which the provider sends as SQL
		' NULL. A plain Nothing value would leave the parameter without a value instead of an
		' explicit NULL. Each remaining optional input in this method follows the same rule.
		If p_transactionno Is Nothing Then
			db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionno)
		End If
		If p_date Is Nothing Then
			db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		End If
		If p_clientacno Is Nothing Then
			db.AddParameter(dbCommand, "@p_clientAcNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_clientAcNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clientacno)
		End If
		If p_rowcount Is Nothing Then
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		End If
		' @p_out_totalRowCount is InputOutput, so the caller's current value is sent in and the
		' procedure's value comes back in the same parameter.
		db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If p_criteria Is Nothing Then
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		End If
		' Size is set after AddParameter by looking the parameter up by name. It fixes the
		' declared length of the criteria text at 1000 characters, and a longer string is cut to
		' that length before it is sent.
		dbCommand.Parameters("@p_criteria").Size = 1000
		' @error is InputOutput, so any text the caller already holds in [error] also goes to the
		' procedure.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' SqlClient needs a non-zero Size on a variable-length output parameter to hold the
		' returned text. Without this line the call would fail when the parameter is prepared, and
		' a message longer than 4000 characters comes back cut at that length.
		dbCommand.Parameters("@error").Size = 4000
		If debug Is Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		Try
			' The timeout is read from ConfigManager on every call and affects only this command.
			' It is set inside the Try, so the Finally cleanup still runs if reading it throws.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction, Enterprise Library opens and manages a connection for the
			' call. With one, the command runs on the transaction's connection, which is why the
			' Finally leaves that connection alone.
			If Transaction Is Nothing Then
				' Return and output values are read only after ExecuteDataSet has consumed every
				' result set. SqlClient fills output parameters only once the data reader is
				' closed.
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand)
				' The IsDBNull guard is needed because CType cannot turn DBNull into Nullable(Of
				' Integer). When the guard is false, return_value keeps the value it had before
				' the call.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				' Worked case: if the caller passes p_out_totalrowcount = 5 and the procedure
				' leaves the parameter NULL, the caller still sees 5 afterwards. If the procedure
				' sets it to 120, the caller sees 120.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
					p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					' With Option Strict Off, the Object returned by GetParameterValue narrows to
					' String implicitly. No CType is written here, unlike for the Integer values
					' above.
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			Else
				' This branch mirrors the one above, except that the command joins the caller's
				' transaction. The procedure's work therefore commits or rolls back together with
				' the caller's other commands.
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand, Transaction)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
					p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			End If
		Catch ex As Exception
			Throw ex
			Finally
				' The connection is closed only for calls made without a transaction. A
				' caller-supplied transaction owns its connection, and closing it here would break
				' later commands in that transaction.
				If Transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
		End Try
	End Function

	#End Region

	#Region "Code pr_x_SB_getDailyTransferPassing"
	''' <summary>
	''' Same flow as the daily transfer entry function, but for pr_x_SB_getDailyTransferPassing. It
	''' filters by a Decimal transaction number and date, and takes no client account number.
	''' </summary>
	Public Shared Function pr_x_SB_getDailyTransferPassing(Transaction As DbTransaction,ByRef return_value As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_date As Nullable(Of Date), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getDailyTransferPassing")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_transactionnumber Is Nothing Then
			' The Decimal transaction number is bound as DbType.Currency, which SqlClient maps to
			' money with four decimal places. Values must fit that type's range and scale.
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
		End If
		If p_date Is Nothing Then
			db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		End If
		If p_rowcount Is Nothing Then
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		End If
		' As in the entry function, this output goes in as InputOutput and does not get the DBNull
		' substitution used for the pure inputs.
		db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If p_criteria Is Nothing Then
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		End If
		dbCommand.Parameters("@p_criteria").Size = 1000
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug Is Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If Transaction Is Nothing Then
				' All result sets the procedure emits are loaded as separate tables of retVal, in
				' the order the procedure returns them.
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
					p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			Else
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand, Transaction)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
					p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
				End If 
				' The error text is copied back only when the procedure leaves @error non-NULL.
				' Callers that reuse one [error] variable across calls may therefore still see
				' text from an earlier call.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			End If
		Catch ex As Exception
			Throw ex
			Finally
				' The Nothing check covers a failure that happens before any connection was
				' attached to the command. In that case there is nothing to close.
				If Transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
		End Try
	End Function

    ''' <summary>
    ''' Convenience overload using the default connection and no transaction. Because the ByRef
    ''' arguments are passed straight through, the return code, row count and error text still reach
    ''' this caller.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyTransferPassing(ByRef return_value As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_date As Nullable(Of Date), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getDailyTransferPassing(Nothing, return_value, p_transactionnumber, p_date, p_rowcount,
            p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Named-connection overload without a transaction. The full form closes any connection it left
    ''' open once the call ends.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyTransferPassing(ByRef return_value As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_date As Nullable(Of Date), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getDailyTransferPassing(Nothing, return_value, p_transactionnumber, p_date, p_rowcount,
            p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction against the default connection string. The command
    ''' executes on the transaction's connection, so that transaction should belong to the same
    ''' database the procedure lives in.
    ''' </summary>
    Public Shared Function pr_x_SB_getDailyTransferPassing(Transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_date As Nullable(Of Date), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getDailyTransferPassing(Transaction, return_value, p_transactionnumber, p_date, p_rowcount,
            p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return retDataSet
    End Function

	#End Region

	#Region "Code pr_x_SB_getFDRAutoTransferTransaction"
	''' <summary>
	''' Full form for pr_x_SB_getFDRAutoTransferTransaction. It adds a source string and a user id
	''' to the filters, while outputs, the timeout and connection cleanup follow the same rules as
	''' the functions above.
	''' </summary>
	Public Shared Function pr_x_SB_getFDRAutoTransferTransaction(Transaction As DbTransaction,ByRef return_value As Nullable(Of Integer), p_source As String, p_userid As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getFDRAutoTransferTransaction")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' String inputs use a plain Is Nothing test, so only Nothing becomes SQL NULL. An empty
		' p_source is still sent as a zero-length string.
		If p_source Is Nothing Then
			db.AddParameter(dbCommand, "@p_source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
		End If
	' @p_source is declared 20 characters long. For example, a 25-character source is cut to its
	' first 20 characters before the procedure sees it.
	dbCommand.Parameters("@p_source").Size = 20
		If p_userid Is Nothing Then
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		End If
		If p_transactionnumber Is Nothing Then
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_transactionNumber", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
		End If
		If p_rowcount Is Nothing Then
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
		End If
		db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
		If p_criteria Is Nothing Then
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
		End If
		dbCommand.Parameters("@p_criteria").Size = 1000
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug Is Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		Try
			' CommandTimeout is in seconds. If ConfigManager returns 0, the command waits without
			' any limit.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If Transaction Is Nothing Then
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
					p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			Else
				' The transaction must still be active and its connection open here; Enterprise
				' Library assigns that connection to the command before executing.
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand, Transaction)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
					p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			End If
		Catch ex As Exception
			' Any failure from execution or from reading the outputs propagates to the caller.
			' Because of that, the ByRef outputs are only updated when the whole call succeeds.
			Throw ex
			Finally
				If Transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
		End Try
	End Function

    ''' <summary>
    ''' Default-connection, non-transactional overload. Every argument after return_value is
    ''' forwarded in the same order.
    ''' </summary>
    Public Shared Function pr_x_SB_getFDRAutoTransferTransaction(ByRef return_value As Nullable(Of Integer), p_source As String, p_userid As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getFDRAutoTransferTransaction(Nothing, return_value, p_source, p_userid, p_transactionnumber,
            p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Named-connection overload without a transaction. An empty name still falls back to the
    ''' configured default in the full form.
    ''' </summary>
    Public Shared Function pr_x_SB_getFDRAutoTransferTransaction(ByRef return_value As Nullable(Of Integer), p_source As String, p_userid As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getFDRAutoTransferTransaction(Nothing, return_value, p_source, p_userid, p_transactionnumber,
            p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Transactional overload on the default connection. The Finally in the full form does not
    ''' close the transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_SB_getFDRAutoTransferTransaction(Transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_source As String, p_userid As Nullable(Of Integer), p_transactionnumber As Nullable(Of Decimal), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getFDRAutoTransferTransaction(Transaction, return_value, p_source, p_userid, p_transactionnumber,
            p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return retDataSet
    End Function

	#End Region

	#Region "Code pr_x_SB_getIbtAccount"
	''' <summary>
	''' pr_x_SB_getIbtAccount takes no filter inputs. Besides the DataSet, it returns a query string
	''' through return_query, along with the return code and error text.
	''' </summary>
	Public Shared Function pr_x_SB_getIbtAccount(Transaction As DbTransaction,ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SB_getIbtAccount")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' @Return_Query is InputOutput, so whatever return_query holds on entry is also sent to
		' the procedure. Its 4000-character Size bounds the text in both directions.
		db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		dbCommand.Parameters("@Return_Query").Size = 4000
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000
		If debug Is Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If Transaction Is Nothing Then
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				' If the procedure sets @Return_Query to NULL, return_query keeps its incoming
				' value rather than becoming Nothing.
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
					return_query = db.GetParameterValue(dbCommand, "@Return_Query")
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			Else
				Dim retVal As DataSet = db.ExecuteDataSet(dbCommand, Transaction)
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
					return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
					return_query = db.GetParameterValue(dbCommand, "@Return_Query")
				End If 
				If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
					[error] = db.GetParameterValue(dbCommand, "@error")
				End If 
			Return retVal
			End If
		Catch ex As Exception
			Throw ex
			Finally
				' Only connections that the command itself opened outside a transaction are closed
				' here.
				If Transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
		End Try
	End Function

    ''' <summary>
    ''' Simplest form: default connection, no transaction, with all three outputs returned through
    ''' the ByRef arguments.
    ''' </summary>
    Public Shared Function pr_x_SB_getIbtAccount(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getIbtAccount(Nothing, return_value, return_query, [error], debug, Nothing)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Uses the given connection string name, or the default when it is Nothing or empty, without a
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_x_SB_getIbtAccount(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getIbtAccount(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default connection, leaving the transaction's
    ''' connection open afterwards.
    ''' </summary>
    Public Shared Function pr_x_SB_getIbtAccount(Transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getIbtAccount(Transaction, return_value, return_query, [error], debug, Nothing)
        Return retDataSet
    End Function

	#End Region

	#Region "Code pr_x_SB_getManyToManyTransaction"
    ''' <summary>
    ''' These pr_x_SB_getManyToManyTransaction overloads forward to the form that takes both a
    ''' Transaction and a connectionStringName. This one passes Nothing for both, so the call runs
    ''' on the configured default connection outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_SB_getManyToManyTransaction(ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, p_batchno As Nullable(Of Integer), p_batchdate As Nullable(Of Date), p_userlevelid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getManyToManyTransaction(Nothing, return_value, p_userselfauth, p_passcheck, p_userid,
            p_source, p_batchno, p_batchdate, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error],
            debug, Nothing)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Same as the overload above, but with the given connection string name. An empty or Nothing
    ''' name still selects the default.
    ''' </summary>
    Public Shared Function pr_x_SB_getManyToManyTransaction(ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, p_batchno As Nullable(Of Integer), p_batchdate As Nullable(Of Date), p_userlevelid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getManyToManyTransaction(Nothing, return_value, p_userselfauth, p_passcheck, p_userid,
            p_source, p_batchno, p_batchdate, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error],
            debug, connectionStringName)
        Return retDataSet
    End Function

    ''' <summary>
    ''' Passes the caller's transaction with Nothing for the connection name. The ByRef row count
    ''' and error text flow back through the forwarded arguments.
    ''' </summary>
    Public Shared Function pr_x_SB_getManyToManyTransaction(Transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_userselfauth As Nullable(Of Boolean), p_passcheck As Nullable(Of Boolean), p_userid As Nullable(Of Integer), p_source As String, p_batchno As Nullable(Of Integer), p_batchdate As Nullable(Of Date), p_userlevelid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim retDataSet As DataSet = pr_x_SB_getManyToManyTransaction(Transaction, return_value, p_userselfauth, p_passcheck, p_userid,
            p_source, p_batchno, p_batchdate, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error],
            debug, Nothing)
        Return retDataSet
    End Function

	#End Region

End Class
