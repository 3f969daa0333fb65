' Wraps a set of stored procedures so that callers can run each one with typed, nullable arguments
' and get back a DataSet plus any output values. Most procedures have four public overloads that
' differ only in whether a DbTransaction and a connection string name are supplied. The shorter
' overloads fill the missing pieces with Nothing and forward to the fullest one. The full overload
' resolves a Database and builds the command one parameter at a time. It then executes the command
' inside or outside the given transaction, copies the return code and output parameters back into
' the caller's ByRef arguments, and closes the connection only when no caller transaction was
' involved.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	
	Public Shared Function Pr_x_SB_GetChequeBookList(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_isunpassedonly As Boolean?, ByVal p_userid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName as String) As DataSet
		Dim db As Database
		' A null or empty name falls back to ConfigManager.ConnectionStringName, so overloads that
		' pass Nothing for the name reach that configured database.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Parameters are matched to the procedure by name, so each name added below must match the
		' procedure's declaration exactly.
		Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_SB_GetChequeBookList")
		' The ReturnValue parameter receives the integer the procedure returns; the ByRef value
		' passed here only seeds the parameter object and is overwritten after execution unless
		' NULL comes back.
		db.AddParameter(command, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [Return_value])
	' An empty nullable is sent as DBNull rather than left out, so the parameter is always
	' present; for example, p_isunpassedonly = Nothing sends NULL, while False sends a false
	' boolean.
	If p_isunpassedonly.HasValue Then
		db.AddParameter(command , "@p_IsUnPassedOnly", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current , p_isunpassedonly)
       Else
		db.AddParameter(command, "@p_IsUnPassedOnly", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_userid.HasValue Then
		db.AddParameter(command , "@p_UserId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_userid)
       Else
		db.AddParameter(command, "@p_UserId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' @error is sent and read back, so whatever text the caller passes in is the procedure's
	' starting value, and after the call that text is replaced by the procedure's message unless
	' NULL comes back.
	db.AddParameter(command , "@error", DbType.AnsiString ,ParameterDirection.InputOutput , "", DataRowVersion.Current , [error]	)
	' A variable-length output parameter needs a size to hold the returned text; 4000 is the most
	' characters the message can carry back.
	command.Parameters("@error").size = 4000
	' The same empty-to-DBNull rule applies, so debug = Nothing sends NULL rather than a false
	' flag.
	If debug.HasValue Then
		db.AddParameter(command , "@debug", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current , debug)
       Else
		db.AddParameter(command, "@debug", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
       Try
               ' The timeout comes from configuration and is applied whether or not a transaction
               ' is used.
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim ds As DataSet
               ' Without a transaction, the Database object supplies its own connection; with one,
               ' the command runs on the transaction's connection, so its work commits or rolls
               ' back together with the caller's other statements.
               If transaction Is Nothing Then
                   ds = db.ExecuteDataSet(command)
               Else
                   ds = db.ExecuteDataSet(command, transaction)
               End If

               ' Output values are read only after ExecuteDataSet has finished; the DBNull check
               ' leaves the caller's ByRef value untouched when nothing is returned.
               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			[Return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		' GetParameterValue returns Object, hence the CType; a NULL message leaves [error] as the
		' caller passed it.
		If  Not IsDbNull(db.GetParameterValue(command, "@error")) Then 
			[error]=CType(db.GetParameterValue(command, "@error"), String)	
		End If

               Return ds

           Catch ex As Exception
               ' Any failure while executing or reading outputs reaches the caller, and the
               ' Finally block still runs first.
               Throw ex
           Finally
               ' Only the connection that this method opened itself is closed; a transaction's
               ' connection stays open so the caller can run further commands and then commit or
               ' roll back.
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing Then
                       If command.Connection.State = ConnectionState.Open Then
                           command.Connection.Close()
                       End If
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' The shortest overload passes Nothing for both the transaction and the connection string
       ''' name, so the call runs on its own connection against the default database.
       ''' </summary>
       Public Shared Function Pr_x_SB_GetNHFColDataFile(ByRef [return_value] As Integer?, ByVal p_employercode As String, ByVal p_employername As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet

	    Return Pr_x_SB_GetNHFColDataFile(Nothing, [return_value], p_employercode, p_employername, p_rowcount, p_out_totalrowcount, p_criteria, debug, nothing)

       End Function

	 ''' <summary>
	 ''' Uses a named connection string but no transaction; an empty name behaves like Nothing and
	 ''' selects the default.
	 ''' </summary>
	 Public Shared Function Pr_x_SB_GetNHFColDataFile(ByRef [return_value] As Integer?, ByVal p_employercode As String, ByVal p_employername As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName as String) As DataSet

	    Return Pr_x_SB_GetNHFColDataFile(Nothing, [return_value], p_employercode, p_employername, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)

       End Function

       ''' <summary>
       ''' Runs inside the caller's transaction, passing Nothing for the name so the default
       ''' connection string is chosen.
       ''' </summary>
       Public Shared Function Pr_x_SB_GetNHFColDataFile(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_employercode As String, ByVal p_employername As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet

           Return Pr_x_SB_GetNHFColDataFile(transaction, [return_value], p_employercode, p_employername, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing )

       End Function

        Public Shared Function Pr_x_SB_GetNHFColDataFile(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_employercode As String, ByVal p_employername As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName as String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_SB_GetNHFColDataFile")
		db.AddParameter(command, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [Return_value])
	' String inputs are tested with IsNot Nothing, so an empty string is sent as an empty string
	' and only Nothing becomes NULL.
	If p_employercode IsNot Nothing  Then
		db.AddParameter(command , "@p_employerCode", DbType.AnsiString , ParameterDirection.Input , "", DataRowVersion.Current , p_employercode	)
       Else
		db.AddParameter(command, "@p_employerCode", DbType.AnsiString , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' AddParameter, as called here, takes no size argument, so the declared length of 25
	' characters is set on the created parameter afterwards; it is looked up by the same name it
	' was added under.
	command.Parameters("@p_employerCode").size = 25
	If p_employername IsNot Nothing  Then
		db.AddParameter(command , "@p_employerName", DbType.AnsiString , ParameterDirection.Input , "", DataRowVersion.Current , p_employername	)
       Else
		db.AddParameter(command, "@p_employerName", DbType.AnsiString , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' The employer name is declared as up to 100 characters.
	command.Parameters("@p_employerName").size = 100
	If p_rowcount.HasValue Then
		db.AddParameter(command , "@p_rowCount", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_rowcount)
       Else
		db.AddParameter(command, "@p_rowCount", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' This parameter is sent in both directions: the caller's current count goes in, and after
	' execution the procedure's value replaces it unless NULL comes back.
	db.AddParameter(command , "@p_out_totalRowCount", DbType.Int32 ,ParameterDirection.InputOutput , "", DataRowVersion.Current , p_out_totalrowcount	)
	If p_criteria IsNot Nothing  Then
		db.AddParameter(command , "@p_criteria", DbType.AnsiString , ParameterDirection.Input , "", DataRowVersion.Current , p_criteria	)
       Else
		db.AddParameter(command, "@p_criteria", DbType.AnsiString , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' The criteria text is declared as up to 1000 characters, the largest of the string inputs in
	' this method.
	command.Parameters("@p_criteria").size = 1000
	' This procedure's flag is named @Debug, and the name passed here must match that declaration.
	If debug.HasValue Then
		db.AddParameter(command , "@Debug", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current , debug)
       Else
		db.AddParameter(command, "@Debug", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
       Try
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim ds As DataSet
               If transaction Is Nothing Then
                   ds = db.ExecuteDataSet(command)
               Else
                   ds = db.ExecuteDataSet(command, transaction)
               End If

               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			[Return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		' The count is read alongside the return code once execution has completed; a NULL result
		' keeps the caller's incoming value.
		If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
			p_out_totalrowcount = db.GetParameterValue(command, "@p_out_totalRowCount")
		End If

               Return ds

           Catch ex As Exception
               Throw ex
           Finally
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing Then
                       If command.Connection.State = ConnectionState.Open Then
                           command.Connection.Close()
                       End If
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' The shortest overload of Pr_x_SaveChequeBookDetails passes Nothing for both the
       ''' transaction and the connection string name; every other argument is forwarded unchanged,
       ''' including the ByRef [error].
       ''' </summary>
       Public Shared Function Pr_x_SaveChequeBookDetails(ByRef [return_value] As Integer?, ByVal p_accounttypeid As Integer?, ByVal p_accountid As Integer?, ByVal p_employeeid As Integer?, ByVal p_chequebooknumber As Integer?, ByVal p_startingnumber As Integer?, ByVal p_numberofleaves As Integer?, ByVal p_issuedate As Date?, ByVal p_amount As Decimal?, ByVal p_orgelementid As Integer?, ByVal p_enteredby As Integer?, ByVal p_createdon As Date?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet

	    Return Pr_x_SaveChequeBookDetails(Nothing, [return_value], p_accounttypeid, p_accountid, p_employeeid, p_chequebooknumber, p_startingnumber, p_numberofleaves, p_issuedate, p_amount, p_orgelementid, p_enteredby, p_createdon, [error], debug, nothing)

       End Function

	 ''' <summary>
	 ''' Chooses a connection string without a transaction; Nothing or an empty name ends up at the
	 ''' configured default.
	 ''' </summary>
	 Public Shared Function Pr_x_SaveChequeBookDetails(ByRef [return_value] As Integer?, ByVal p_accounttypeid As Integer?, ByVal p_accountid As Integer?, ByVal p_employeeid As Integer?, ByVal p_chequebooknumber As Integer?, ByVal p_startingnumber As Integer?, ByVal p_numberofleaves As Integer?, ByVal p_issuedate As Date?, ByVal p_amount As Decimal?, ByVal p_orgelementid As Integer?, ByVal p_enteredby As Integer?, ByVal p_createdon As Date?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName as String) As DataSet

	    Return Pr_x_SaveChequeBookDetails(Nothing, [return_value], p_accounttypeid, p_accountid, p_employeeid, p_chequebooknumber, p_startingnumber, p_numberofleaves, p_issuedate, p_amount, p_orgelementid, p_enteredby, p_createdon, [error], debug, connectionStringName)

       End Function

       ''' <summary>
       ''' Joins the caller's transaction, and Nothing for the name selects the default connection
       ''' string.
       ''' </summary>
       Public Shared Function Pr_x_SaveChequeBookDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_accounttypeid As Integer?, ByVal p_accountid As Integer?, ByVal p_employeeid As Integer?, ByVal p_chequebooknumber As Integer?, ByVal p_startingnumber As Integer?, ByVal p_numberofleaves As Integer?, ByVal p_issuedate As Date?, ByVal p_amount As Decimal?, ByVal p_orgelementid As Integer?, ByVal p_enteredby As Integer?, ByVal p_createdon As Date?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet

           Return Pr_x_SaveChequeBookDetails(transaction, [return_value], p_accounttypeid, p_accountid, p_employeeid, p_chequebooknumber, p_startingnumber, p_numberofleaves, p_issuedate, p_amount, p_orgelementid, p_enteredby, p_createdon, [error], debug, Nothing )

       End Function

        Public Shared Function Pr_x_SaveChequeBookDetails(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_accounttypeid As Integer?, ByVal p_accountid As Integer?, ByVal p_employeeid As Integer?, ByVal p_chequebooknumber As Integer?, ByVal p_startingnumber As Integer?, ByVal p_numberofleaves As Integer?, ByVal p_issuedate As Date?, ByVal p_amount As Decimal?, ByVal p_orgelementid As Integer?, ByVal p_enteredby As Integer?, ByVal p_createdon As Date?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName as String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_SaveChequeBookDetails")
		db.AddParameter(command, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [Return_value])
	If p_accounttypeid.HasValue Then
		db.AddParameter(command , "@p_accountTypeId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_accounttypeid)
       Else
		db.AddParameter(command, "@p_accountTypeId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_accountid.HasValue Then
		db.AddParameter(command , "@p_AccountId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_accountid)
       Else
		db.AddParameter(command, "@p_AccountId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_employeeid.HasValue Then
		db.AddParameter(command , "@p_EmployeeId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_employeeid)
       Else
		db.AddParameter(command, "@p_EmployeeId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_chequebooknumber.HasValue Then
		db.AddParameter(command , "@p_ChequeBookNumber", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_chequebooknumber)
       Else
		db.AddParameter(command, "@p_ChequeBookNumber", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_startingnumber.HasValue Then
		db.AddParameter(command , "@p_StartingNumber", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_startingnumber)
       Else
		db.AddParameter(command, "@p_StartingNumber", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_numberofleaves.HasValue Then
		db.AddParameter(command , "@p_NumberOfLeaves", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_numberofleaves)
       Else
		db.AddParameter(command, "@p_NumberOfLeaves", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' Dates are sent as DateTime; p_issuedate = Nothing sends NULL, not a placeholder date.
	If p_issuedate.HasValue Then
		db.AddParameter(command , "@p_IssueDate", DbType.DateTime , ParameterDirection.Input , "", DataRowVersion.Current , p_issuedate	)
       Else
		db.AddParameter(command, "@p_IssueDate", DbType.DateTime , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' The amount is typed as Currency rather than Decimal; for example, 1250.5 is sent as a
	' currency value, while Nothing sends NULL.
	If p_amount.HasValue Then
		db.AddParameter(command , "@p_Amount", DbType.Currency , ParameterDirection.Input , "", DataRowVersion.Current , p_amount	)
       Else
		db.AddParameter(command, "@p_Amount", DbType.Currency , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_orgelementid.HasValue Then
		db.AddParameter(command , "@p_OrgElementId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_orgelementid)
       Else
		db.AddParameter(command, "@p_OrgElementId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_enteredby.HasValue Then
		db.AddParameter(command , "@p_EnteredBy", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_enteredby)
       Else
		db.AddParameter(command, "@p_EnteredBy", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	If p_createdon.HasValue Then
		db.AddParameter(command , "@p_CreatedOn", DbType.DateTime , ParameterDirection.Input , "", DataRowVersion.Current , p_createdon	)
       Else
		db.AddParameter(command, "@p_CreatedOn", DbType.DateTime , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' As in the cheque book list call, @error is an in-out string with room for 4000 characters,
	' seeded from the caller's [error].
	db.AddParameter(command , "@error", DbType.AnsiString ,ParameterDirection.InputOutput , "", DataRowVersion.Current , [error]	)
	command.Parameters("@error").size = 4000
	If debug.HasValue Then
		db.AddParameter(command , "@debug", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current , debug)
       Else
		db.AddParameter(command, "@debug", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
       Try
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim ds As DataSet
               If transaction Is Nothing Then
                   ds = db.ExecuteDataSet(command)
               Else
                   ds = db.ExecuteDataSet(command, transaction)
               End If

               ' The return code and the error text are separate channels, and neither is turned
               ' into an exception here, so callers must inspect both after the call.
               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			[Return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
		End If
		If  Not IsDbNull(db.GetParameterValue(command, "@error")) Then 
			[error]=CType(db.GetParameterValue(command, "@error"), String)	
		End If

               Return ds

           Catch ex As Exception
               Throw ex
           Finally
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing Then
                       If command.Connection.State = ConnectionState.Open Then
                           command.Connection.Close()
                       End If
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' The shortest overload of Pr_x_UpdateDemandDraftPayable has no transaction and uses the
       ''' default connection string.
       ''' </summary>
       Public Shared Function Pr_x_UpdateDemandDraftPayable(ByRef [return_value] As Integer?, ByVal p_demanddraftpayableid As Integer?, ByVal p_isupdatecredit As Boolean?) As DataSet

	    Return Pr_x_UpdateDemandDraftPayable(Nothing, [return_value], p_demanddraftpayableid, p_isupdatecredit, nothing)

       End Function

	 ''' <summary>
	 ''' Uses the given connection string name outside any transaction.
	 ''' </summary>
	 Public Shared Function Pr_x_UpdateDemandDraftPayable(ByRef [return_value] As Integer?, ByVal p_demanddraftpayableid As Integer?, ByVal p_isupdatecredit As Boolean?, ByVal connectionStringName as String) As DataSet

	    Return Pr_x_UpdateDemandDraftPayable(Nothing, [return_value], p_demanddraftpayableid, p_isupdatecredit, connectionStringName)

       End Function

       ''' <summary>
       ''' Runs inside the caller's transaction against the default connection string.
       ''' </summary>
       Public Shared Function Pr_x_UpdateDemandDraftPayable(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_demanddraftpayableid As Integer?, ByVal p_isupdatecredit As Boolean?) As DataSet

           Return Pr_x_UpdateDemandDraftPayable(transaction, [return_value], p_demanddraftpayableid, p_isupdatecredit, Nothing )

       End Function

        Public Shared Function Pr_x_UpdateDemandDraftPayable(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_demanddraftpayableid As Integer?, ByVal p_isupdatecredit As Boolean?, ByVal connectionStringName as String) As DataSet
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_UpdateDemandDraftPayable")
		db.AddParameter(command, "@RETURN_VALUE", DbType.[Int32], ParameterDirection.ReturnValue, "", DataRowVersion.Current, [Return_value])
	If p_demanddraftpayableid.HasValue Then
		db.AddParameter(command , "@p_DemandDraftPayableId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current , p_demanddraftpayableid)
       Else
		db.AddParameter(command, "@p_DemandDraftPayableId", DbType.Int32 , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
	' p_isupdatecredit = Nothing sends NULL, while True and False are sent as boolean values.
	If p_isupdatecredit.HasValue Then
		db.AddParameter(command , "@p_isUpdateCredit", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current , p_isupdatecredit)
       Else
		db.AddParameter(command, "@p_isUpdateCredit", DbType.Boolean , ParameterDirection.Input , "", DataRowVersion.Current ,System.DBNull.Value)
       End If
       Try
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim ds As DataSet
               If transaction Is Nothing Then
                   ds = db.ExecuteDataSet(command)
               Else
                   ds = db.ExecuteDataSet(command, transaction)
               End If

               ' A NULL return code leaves the caller's [return_value] as it was before the call.
               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
			[Return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
		End If

               ' The DataSet is returned from inside the Try block, so the Finally block closes a
               ' self-opened connection after the result is already in hand.
               Return ds

           Catch ex As Exception
               Throw ex
           Finally
               If transaction Is Nothing Then
                   If command.Connection IsNot Nothing Then
                       If command.Connection.State = ConnectionState.Open Then
                           command.Connection.Close()
                       End If
                   End If
               End If
           End Try

       End Function

       ''' <summary>
       ''' The shortest overload of Pr_x_pmiBatchRemoveEDL forwards with Nothing for both the
       ''' transaction and the connection string name.
       ''' </summary>
       Public Shared Function Pr_x_pmiBatchRemoveEDL(ByRef [return_value] As Integer?, ByVal p_pmibatchid As Integer?, ByVal debug As Boolean?) As DataSet

	    Return Pr_x_pmiBatchRemoveEDL(Nothing, [return_value], p_pmibatchid, debug, nothing)

       End Function

	 ''' <summary>
	 ''' Forwards the given connection string name with no transaction.
	 ''' </summary>
	 Public Shared Function Pr_x_pmiBatchRemoveEDL(ByRef [return_value] As Integer?, ByVal p_pmibatchid As Integer?, ByVal debug As Boolean?, ByVal connectionStringName as String) As DataSet

	    Return Pr_x_pmiBatchRemoveEDL(Nothing, [return_value], p_pmibatchid, debug, connectionStringName)

       End Function

       ''' <summary>
       ''' Forwards the caller's transaction with Nothing as the connection string name.
       ''' </summary>
       Public Shared Function Pr_x_pmiBatchRemoveEDL(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_pmibatchid As Integer?, ByVal debug As Boolean?) As DataSet

           Return Pr_x_pmiBatchRemoveEDL(transaction, [return_value], p_pmibatchid, debug, Nothing )

       End Function

	
End Class
