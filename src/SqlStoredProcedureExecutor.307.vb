' Wraps a set of reporting stored procedures in shared functions that build a DbCommand through
' the Enterprise Library Data block, run it and return the rows as a DataSet. Most procedures have
' four overloads, and the three shorter ones only forward to the longest, passing Nothing for the
' transaction, the connection string name, or both. The longest overload picks a Database, adds
' the return code, the inputs, an @error string and a @debug flag as named parameters, and runs
' the command either on its own connection or inside the caller's transaction. Afterwards it
' copies the return code, and the error text where @error is InputOutput, back into ByRef
' arguments. It closes the connection only when no transaction was supplied.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Partial Public Class SqlStoredProcedureExecutor

		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_checkLedger</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="p_asondate">Database type <i>DATETIME</i></param>
		'''<param name="p_accountheadid">Database type <i>INT</i></param>
		'''<param name="p_accountid">Database type <i>INT</i></param>
		'''<param name="p_method">Database type <i>DECIMAL</i></param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public Shared Function pr_x_r_checkLedger(transaction As DbTransaction,ByRef return_value As Nullable(Of Integer), p_asondate As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_method As Nullable(Of Decimal), [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	' pr_x_r_checkLedger has only this overload, so callers pass every argument, including
	' transaction and connectionStringName. Here [error] is taken ByVal and added as an Input
	' parameter, so the procedure's error text is never copied back; only return_value is written
	' after execution.
	Dim db As Database

	' A Nothing or empty connectionStringName falls back to the name held by ConfigManager, so the
	' Nothing passed by the shorter overloads selects the configured default database.
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	' GetStoredProcCommand sets CommandType to StoredProcedure, so each parameter below is matched
	' to the procedure by its @name rather than by its position.
	Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_checkLedger")
	' With the ReturnValue direction, the provider fills this parameter with the procedure's
	' RETURN code during execution, and the incoming return_value is not sent as input.
	db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' Each nullable input goes through the same If/Else: a value is sent as is, and Nothing is
	' replaced by DBNull.Value so the procedure receives SQL NULL for that argument.
	If p_asondate IsNot Nothing Then
		db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
	Else
		db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_accountheadid IsNot Nothing Then
		db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	Else
		db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_accountid IsNot Nothing Then
		db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	Else
		db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_method isnot Nothing Then
		db.AddParameter(command, "@p_method", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_method)
	Else
		db.AddParameter(command, "@p_method", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' A Nothing string becomes DBNull like the nullable values, while any other string is sent
	' unchanged. The Size of 4000 set just after this caps the ANSI text, so a longer input
	' reaches the procedure cut to its first 4000 characters.
	If [error] IsNot Nothing Then
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, [error])
	Else
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
		' Stored Procedure Parameter Character length 
		command.Parameters("@error").Size = 4000
	' The BIT flag follows the same rule: True or False is sent as 1 or 0, and Nothing is sent as
	' NULL, leaving the procedure to apply its own handling.
	If debug IsNot Nothing Then
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The timeout is assigned inside the Try, so the Finally cleanup still runs if reading
	' ConfigManager.CommandTimeOut throws.
	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim resultSet As DataSet
		' Without a transaction, ExecuteDataSet manages its own connection. With a transaction,
		' the command runs on that transaction's connection, so its effects commit or roll back
		' together with the caller's other work.
		If transaction Is Nothing Then
			resultSet = db.ExecuteDataSet(command)
		Else
			resultSet = db.ExecuteDataSet(command, transaction)
		End If
		' Output values are read only after ExecuteDataSet has filled every result set, which is
		' when the provider makes them available. The IsDBNull guard leaves return_value untouched
		' when no code came back, so a caller that passed 5 would still hold 5.
		If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then _
			return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)


		' The DataSet holds one DataTable for each result set the procedure produced, in the order
		' the procedure produced them.
		Return resultSet
	Catch ex As Exception
		Throw ex
	Finally
		' Finally runs on both success and failure. Closing is skipped when a transaction was
		' supplied, because that connection belongs to the caller and its transaction is still
		' pending. The Connection and State checks avoid touching a command that never got an open
		' connection.
		If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
			command.Connection.Close()
		End If
	End Try
End Function


		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_checkLedgerSummary</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public shared Function pr_x_r_checkLedgerSummary (ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    ' Shortest form: the procedure runs outside any transaction against the configured default
    ' database, because both transaction and connection string name are forwarded as Nothing.
    return pr_x_r_checkLedgerSummary(nothing, return_value, [error],debug,Nothing)
End Function

''' <summary>
''' Forwards with no transaction, so the caller can choose the database by connection string name
''' while the call still runs on its own connection.
''' </summary>
Public shared Function pr_x_r_checkLedgerSummary (ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    return pr_x_r_checkLedgerSummary(nothing, return_value, [error],debug, connectionStringName)
End Function

''' <summary>
''' Forwards the caller's transaction and leaves the connection string name as Nothing, so the
''' Database object is built from ConfigManager's name while execution uses the transaction's
''' connection.
''' </summary>
Public shared Function pr_x_r_checkLedgerSummary (transaction as DbTransaction,ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    return pr_x_r_checkLedgerSummary(transaction, return_value, [error],debug,Nothing)
End Function

Public shared Function pr_x_r_checkLedgerSummary (transaction as DbTransaction,ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    Dim db as Database 
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
    	
    Dim command as DbCommand = db.GetStoredProcCommand("pr_x_r_checkLedgerSummary")
    db.AddParameter(command,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)
    ' Unlike the nullable inputs, [error] is passed without a DBNull substitution, so whatever the
    ' caller holds is used directly as the InputOutput value.
    db.AddParameter(command,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
' Stored Procedure Parameter Character length 
command.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
	db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    Try
	    command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultSet As DataSet
        If transaction Is Nothing Then
            resultSet = db.ExecuteDataSet(command)
        Else
            resultSet = db.ExecuteDataSet(command, transaction)
        End If
        ' The return code is read first and @error second; both reads work only after execution
        ' has finished.
        if not isdbnull(db.GetParameterValue(command,"@RETURN_VALUE")) then _
                return_value = ctype(db.GetParameterValue(command,"@RETURN_VALUE"),Nullable(Of Integer))
        ' [error] is overwritten only when the procedure leaves a non-NULL value, so a NULL output
        ' keeps the caller's original string. For example, a caller that passed "x" still holds
        ' "x".
        if not isdbnull(db.GetParameterValue(command,"@error")) then _
                [error] = ctype(db.GetParameterValue(command,"@error"),String)


        return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' Reaching this point without a transaction means the command's connection was not
        ' supplied by the caller, so closing it here cannot end another unit of work.
        If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try
End Function

		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_chequeBookIssue</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="p_fromissuedate">Database type <i>DATETIME</i></param>
		'''<param name="p_toissuedate">Database type <i>DATETIME</i></param>
		'''<param name="p_accounttype">Database type <i>VARCHAR</i></param>
		'''<param name="p_filtercriteria">Database type <i>TINYINT</i></param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public Shared Function pr_x_r_chequeBookIssue (ByRef return_value as nullable(of integer), p_fromissuedate As Nullable(Of DateTime), p_toissuedate As Nullable(Of DateTime), p_accounttype As String, p_filtercriteria As Nullable(Of Byte), ByRef [error] As string, debug As Nullable(Of Boolean)) As DataSet
    ' Runs pr_x_r_chequeBookIssue on the default database with no transaction by forwarding
    ' Nothing for both trailing arguments.
    return pr_x_r_chequeBookIssue(nothing, return_value,p_fromissuedate,p_toissuedate,p_accounttype,p_filtercriteria,[error],debug,Nothing)
End Function

''' <summary>
''' Same forwarding, but with the caller choosing the database by connection string name.
''' </summary>
Public Shared Function pr_x_r_chequeBookIssue (ByRef return_value as nullable(of integer), p_fromissuedate As Nullable(Of DateTime), p_toissuedate As Nullable(Of DateTime), p_accounttype As String, p_filtercriteria As Nullable(Of Byte), ByRef [error] As string, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
    return pr_x_r_chequeBookIssue(nothing, return_value,p_fromissuedate,p_toissuedate,p_accounttype,p_filtercriteria,[error],debug, connectionStringName)
End Function

''' <summary>
''' Joins the caller's transaction. The connection string name is Nothing, so the Database is built
''' from the configured default name.
''' </summary>
Public Shared Function pr_x_r_chequeBookIssue (transaction As DbTransaction,ByRef return_value as nullable(of integer), p_fromissuedate As Nullable(Of DateTime), p_toissuedate As Nullable(Of DateTime), p_accounttype As String, p_filtercriteria As Nullable(Of Byte), ByRef [error] As string, debug As Nullable(Of Boolean)) As DataSet
    return pr_x_r_chequeBookIssue(transaction, return_value,p_fromissuedate,p_toissuedate,p_accounttype,p_filtercriteria,[error],debug,Nothing)
End Function

Public Shared Function pr_x_r_chequeBookIssue (transaction As DbTransaction,ByRef return_value as nullable(of integer), p_fromissuedate As Nullable(Of DateTime), p_toissuedate As Nullable(Of DateTime), p_accounttype As String, p_filtercriteria As Nullable(Of Byte), ByRef [error] As string, debug As Nullable(Of Boolean), connectionStringName as string) As DataSet
    Dim db as Database 
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
    	
    Dim command as DbCommand = db.GetStoredProcCommand("pr_x_r_chequeBookIssue")
    db.AddParameter(command,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)
	' The from and to dates are sent independently, so either bound can be NULL while the other
	' carries a value. No ordering between them is checked here.
	If p_fromissuedate IsNot Nothing Then
		db.AddParameter(command, "@p_fromIssueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromissuedate)
		Else
		db.AddParameter(command, "@p_fromIssueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_toissuedate IsNot Nothing Then
		db.AddParameter(command, "@p_toIssueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_toissuedate)
		Else
		db.AddParameter(command, "@p_toIssueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The Size of 2 set right after this parameter caps the account type at two ANSI characters,
	' so an input of "ABC" would reach the procedure as "AB".
	If p_accounttype IsNot Nothing Then
		db.AddParameter(command, "@p_accountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype)
		Else
		db.AddParameter(command, "@p_accountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
' Stored Procedure Parameter Character length 
command.Parameters("@p_accountType").Size = 2
	' A Byte holds 0 to 255, matching the TINYINT range, so any value the caller can pass fits the
	' parameter. Nothing is sent as NULL.
	If p_filtercriteria IsNot Nothing Then
		db.AddParameter(command, "@p_filterCriteria", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_filtercriteria)
		Else
		db.AddParameter(command, "@p_filterCriteria", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    ' [error] is sent without the DBNull check used for the inputs above and becomes an in-and-out
    ' buffer capped at 4000 characters by the Size line that follows.
    db.AddParameter(command,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
' Stored Procedure Parameter Character length 
command.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
	db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    Try
	    command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultSet As DataSet
        ' The transaction decides which ExecuteDataSet overload runs. The same transaction check
        ' later decides whether Finally closes the connection, so the two stay consistent.
        If transaction Is Nothing Then
            resultSet = db.ExecuteDataSet(command)
        Else
            resultSet = db.ExecuteDataSet(command, transaction)
        End If
        if not isdbnull(db.GetParameterValue(command,"@RETURN_VALUE")) then _
                return_value = ctype(db.GetParameterValue(command,"@RETURN_VALUE"),Nullable(Of Integer))
        ' A NULL @error from the procedure keeps the caller's original [error], while any returned
        ' text replaces it.
        if not isdbnull(db.GetParameterValue(command,"@error")) then _
                [error] = ctype(db.GetParameterValue(command,"@error"),String)


        return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' Cleanup runs whether the call returned or threw, but leaves a caller-owned transaction
        ' connection open.
        If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try
End Function

		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_chestScrollReceipt</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="p_transactiondate">Database type <i>DATETIME</i></param>
		'''<param name="p_transactiontype">Database type <i>CHAR</i></param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public shared Function pr_x_r_chestScrollReceipt (ByRef return_value as nullable(of integer),p_transactiondate As Nullable(Of DateTime),p_transactiontype As String,ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    ' Runs pr_x_r_chestScrollReceipt outside any transaction on the configured default database.
    return pr_x_r_chestScrollReceipt(nothing, return_value,p_transactiondate,p_transactiontype,[error],debug,Nothing)
End Function

''' <summary>
''' Forwards with no transaction and the caller's connection string name.
''' </summary>
Public shared Function pr_x_r_chestScrollReceipt (ByRef return_value as nullable(of integer),p_transactiondate As Nullable(Of DateTime),p_transactiontype As String,ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    return pr_x_r_chestScrollReceipt(nothing, return_value,p_transactiondate,p_transactiontype,[error],debug, connectionStringName)
End Function

''' <summary>
''' Forwards the caller's transaction, with the Database chosen from the configured default name.
''' </summary>
Public shared Function pr_x_r_chestScrollReceipt (transaction as DbTransaction,ByRef return_value as nullable(of integer),p_transactiondate As Nullable(Of DateTime),p_transactiontype As String,ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    return pr_x_r_chestScrollReceipt(transaction, return_value,p_transactiondate,p_transactiontype,[error],debug,Nothing)
End Function

Public shared Function pr_x_r_chestScrollReceipt (transaction as DbTransaction,ByRef return_value as nullable(of integer),p_transactiondate As Nullable(Of DateTime),p_transactiontype As String,ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    Dim db as Database 
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
    	
    Dim command as DbCommand = db.GetStoredProcCommand("pr_x_r_chestScrollReceipt")
    db.AddParameter(command,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)
	' A Nothing date is sent as NULL; a value is sent as a DATETIME.
	If p_transactiondate IsNot Nothing Then
		db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
		Else
		db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The Size of 1 set after this parameter means only the first character of p_transactiontype
	' reaches the procedure, so "AB" would be sent as "A". A Nothing string is sent as NULL.
	If p_transactiontype IsNot Nothing Then
		db.AddParameter(command, "@p_transactionType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
		Else
		db.AddParameter(command, "@p_transactionType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
' Stored Procedure Parameter Character length 
command.Parameters("@p_transactionType").Size = 1
    ' @error is InputOutput with a 4000-character buffer, so the procedure can read the caller's
    ' text and replace it.
    db.AddParameter(command,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
' Stored Procedure Parameter Character length 
command.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
	db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    Try
	    command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultSet As DataSet
        If transaction Is Nothing Then
            ' This branch runs on a connection the data block opens for this call alone.
            resultSet = db.ExecuteDataSet(command)
        Else
            resultSet = db.ExecuteDataSet(command, transaction)
        End If
        if not isdbnull(db.GetParameterValue(command,"@RETURN_VALUE")) then _
                return_value = ctype(db.GetParameterValue(command,"@RETURN_VALUE"),Nullable(Of Integer))
        ' The return code and error text are copied back only when not NULL, so the ByRef
        ' arguments keep their incoming values otherwise.
        if not isdbnull(db.GetParameterValue(command,"@error")) then _
                [error] = ctype(db.GetParameterValue(command,"@error"),String)


        return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' A supplied transaction's connection stays open for the caller, who must finish the
        ' transaction.
        If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try
End Function

		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_clientWiseList</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public shared Function pr_x_r_clientWiseList (ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    ' Runs pr_x_r_clientWiseList with no transaction on the configured default database.
    return pr_x_r_clientWiseList(nothing, return_value,[error],debug,Nothing)
End Function

''' <summary>
''' Forwards with no transaction and the caller's connection string name.
''' </summary>
Public shared Function pr_x_r_clientWiseList (ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    return pr_x_r_clientWiseList(nothing, return_value,[error],debug, connectionStringName)
End Function

''' <summary>
''' Joins the caller's transaction, with the Database built from the configured default name.
''' </summary>
Public shared Function pr_x_r_clientWiseList (transaction as DbTransaction,ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    return pr_x_r_clientWiseList(transaction, return_value,[error],debug,Nothing)
End Function

Public shared Function pr_x_r_clientWiseList (transaction as DbTransaction,ByRef return_value as nullable(of integer),ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    Dim db as Database 
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
    	
    Dim command as DbCommand = db.GetStoredProcCommand("pr_x_r_clientWiseList")
    db.AddParameter(command,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)
    ' [error] goes in unchanged as the InputOutput value, and its 4000 Size bounds both what is
    ' sent and what can come back.
    db.AddParameter(command,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
' Stored Procedure Parameter Character length 
command.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
	db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    Try
	    command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultSet As DataSet
        If transaction Is Nothing Then
            resultSet = db.ExecuteDataSet(command)
        Else
            resultSet = db.ExecuteDataSet(command, transaction)
        End If
        ' Both outputs are read after the DataSet is filled, and a NULL leaves the corresponding
        ' ByRef argument as the caller passed it.
        if not isdbnull(db.GetParameterValue(command,"@RETURN_VALUE")) then _
                return_value = ctype(db.GetParameterValue(command,"@RETURN_VALUE"),Nullable(Of Integer))
        if not isdbnull(db.GetParameterValue(command,"@error")) then _
                [error] = ctype(db.GetParameterValue(command,"@error"),String)


        return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' The connection is closed only for calls made without a transaction.
        If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try
End Function

		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_collaterisedTermDeposit</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="p_date">Database type <i>DATETIME</i></param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public shared Function pr_x_r_collaterisedTermDeposit (ByRef return_value as nullable(of integer),p_date As Nullable(Of DateTime),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    ' Runs pr_x_r_collaterisedTermDeposit with no transaction on the configured default database.
    return pr_x_r_collaterisedTermDeposit(nothing, return_value,p_date,[error],debug,Nothing)
End Function

''' <summary>
''' Forwards with no transaction and the caller's connection string name.
''' </summary>
Public shared Function pr_x_r_collaterisedTermDeposit (ByRef return_value as nullable(of integer),p_date As Nullable(Of DateTime),ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    return pr_x_r_collaterisedTermDeposit(nothing, return_value,p_date,[error],debug, connectionStringName)
End Function

''' <summary>
''' Joins the caller's transaction, with the Database built from the configured default name.
''' </summary>
Public shared Function pr_x_r_collaterisedTermDeposit (transaction as DbTransaction,ByRef return_value as nullable(of integer),p_date As Nullable(Of DateTime),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    return pr_x_r_collaterisedTermDeposit(transaction, return_value,p_date,[error],debug,Nothing)
End Function

Public shared Function pr_x_r_collaterisedTermDeposit (transaction as DbTransaction,ByRef return_value as nullable(of integer),p_date As Nullable(Of DateTime),ByRef [error] As string,debug As Nullable(Of Boolean),connectionStringName as string) As DataSet
    Dim db as Database 
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
    	
    Dim command as DbCommand = db.GetStoredProcCommand("pr_x_r_collaterisedTermDeposit")
    db.AddParameter(command,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)
	' A Nothing date is sent as SQL NULL rather than omitted, so the procedure always receives
	' @p_date.
	If p_date IsNot Nothing Then
		db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
		db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    db.AddParameter(command,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
' Stored Procedure Parameter Character length 
command.Parameters("@error").Size = 4000

    If debug IsNot Nothing Then
	db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
		db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    Try
	    command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultSet As DataSet
        If transaction Is Nothing Then
            resultSet = db.ExecuteDataSet(command)
        Else
            ' Inside a transaction, the rows are read on the caller's connection, so they reflect
            ' that transaction's uncommitted work.
            resultSet = db.ExecuteDataSet(command, transaction)
        End If
        if not isdbnull(db.GetParameterValue(command,"@RETURN_VALUE")) then _
                return_value = ctype(db.GetParameterValue(command,"@RETURN_VALUE"),Nullable(Of Integer))
        ' [error] changes only when the procedure returns non-NULL text.
        if not isdbnull(db.GetParameterValue(command,"@error")) then _
                [error] = ctype(db.GetParameterValue(command,"@error"),String)


        return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' Cleanup runs on both paths and leaves a transaction's connection open for the caller.
        If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If
    End Try
End Function

		'''<summary>
		'''This method calls a stored procedure <i>pr_x_r_dailyBalancingJournal</i>.
		'''</summary>
		'''<param name="transaction">Transaction to operate with</param>
		'''<param name="p_asondate">Database type <i>DATETIME</i></param>
		'''<param name="error">Database type <i>VARCHAR</i></param>
		'''<param name="debug">Database type <i>BIT</i></param>
Public shared Function pr_x_r_dailyBalancingJournal (ByRef return_value as nullable(of integer),p_asondate As Nullable(Of DateTime),ByRef [error] As string,debug As Nullable(Of Boolean)) As DataSet
    ' Forwards to the overload that adds a transaction and a connection string name, passing
    ' Nothing for both, so the call is made outside any caller transaction.
    return pr_x_r_dailyBalancingJournal(nothing, return_value,p_asondate,[error],debug,Nothing)
End Function

End Class
