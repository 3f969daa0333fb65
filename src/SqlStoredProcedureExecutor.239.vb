' Exposes stored procedures as shared functions that each return the procedure's result sets as a
' DataSet and hand the procedure's return code and error text back through ByRef arguments.
' Shorter overloads fill in Nothing for the transaction and, where omitted, the connection-string
' name, then forward to the fullest overload, which does all the work. That overload picks a
' Database from the given name or the ConfigManager default. It builds the command with a
' return-value parameter, one input per argument (NULL when the Nullable is empty), an InputOutput
' error string and a debug flag, then runs it inside or outside the caller's transaction.
' Afterwards it copies non-NULL output values back to the caller, and it closes the command's
' connection only when no transaction was supplied, leaving a transaction's connection open for
' the caller.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_GetSavingProductDetails"
	
	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSavingProductDetails.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSavingProductDetails(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_isdailybasis As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Forwards with Nothing as the connection-string name, so the full overload below falls
		' back to ConfigManager.ConnectionStringName; the transaction is passed through unchanged,
		' and the ByRef return_value and [error] are written by the callee straight into the
		' caller's variables.
		Return pr_x_GetSavingProductDetails(transaction,return_value,p_accountheadid,p_accountid,p_fromdate,p_todate,p_isdailybasis,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSavingProductDetails.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSavingProductDetails(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_isdailybasis As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Both Nothing and an empty connectionStringName select the configured default name; any
		' other string must name a connection entry known to DatabaseFactory.
		Dim db as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else	
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		
		' The command is built from the procedure name alone and parameters are added by name, so
		' each name and DbType below must match a parameter the procedure declares.
		Dim commandWrapper as DbCommand = db.GetStoredProcCommand("pr_x_GetSavingProductDetails")
		
' A ReturnValue parameter carries the procedure's RETURN code out; the value passed in from
' return_value is not sent to the server, and this name is reused after execution to read the code
' back.
db.AddParameter(commandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' Each Nullable argument is mapped the same way: a present value is sent as is, an empty
		' one as DBNull.Value so the procedure sees SQL NULL. For example, p_accountheadid =
		' Nothing with p_accountid = 17 sends @p_AccountHeadId as NULL and @p_AccountId as 17.
		If p_accountheadid.HasValue Then
			db.AddParameter(commandWrapper, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else	
			db.AddParameter(commandWrapper, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_accountid.HasValue Then
			db.AddParameter(commandWrapper, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else	
			db.AddParameter(commandWrapper, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' The date range is sent unchecked: a fromdate later than todate, or one end left NULL,
		' reaches the procedure exactly as given, and any handling of that is up to the procedure.
		If p_fromdate.HasValue Then
			db.AddParameter(commandWrapper, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else	
			db.AddParameter(commandWrapper, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_todate.HasValue Then
			db.AddParameter(commandWrapper, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else	
			db.AddParameter(commandWrapper, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_isdailybasis.HasValue Then
			db.AddParameter(commandWrapper, "@p_isDailyBasis", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isdailybasis)
		Else	
			db.AddParameter(commandWrapper, "@p_isDailyBasis", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
' InputOutput means the caller's current [error] goes in and whatever the procedure assigns comes
' back under the same name; AnsiString sends and reads it as non-Unicode character data.
db.AddParameter(commandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Size is set right after the add and before execution, giving the output a 4000-character
		' buffer for the text the procedure writes back.
		commandWrapper.Parameters("@error").Size = 4000
		' The debug flag follows the same Nullable rule: Nothing sends NULL rather than False, so
		' the procedure's own handling of NULL decides.
		If debug.HasValue Then
			db.AddParameter(commandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else	
			db.AddParameter(commandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			' The timeout is read from ConfigManager.CommandTimeOut on every call, so all wrappers
			' share one setting; it sits inside the Try so the Finally still runs if this or any
			' later step fails.
			commandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
			
			Dim _pr_x_GetSavingProductDetailsDataSet as DataSet
			' With no transaction the library runs the command on a connection of its own; with
			' one, the command runs on the transaction's connection, so the transaction must still
			' be active and belong to the same database.
			If transaction Is Nothing Then
				_pr_x_GetSavingProductDetailsDataSet = db.ExecuteDataSet(commandWrapper)
			Else
				_pr_x_GetSavingProductDetailsDataSet = db.ExecuteDataSet(commandWrapper, transaction)
			End If
			
			' Outputs are read only after ExecuteDataSet has returned. A NULL return code leaves
			' the caller's return_value as it was; otherwise the Int32 goes into the Nullable,
			' e.g. RETURN 0 gives return_value = 0.
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(commandWrapper, "@RETURN_VALUE"),Nullable(Of Int32))
			End If
			
			' Same guard for the text: if the procedure leaves @error NULL, the caller's [error]
			' keeps whatever it held before the call, so a reused variable should be cleared
			' first.
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@error")) Then
				[error] = CType(db.GetParameterValue(commandWrapper, "@error"),String)
			End If
			
			Return _pr_x_GetSavingProductDetailsDataSet
			
		Catch e As Exception
			' Failures from setting the timeout, executing or reading outputs reach the caller;
			' when execution itself fails, neither ByRef output is updated.
			Throw e
			
		Finally
			' Only a call without a transaction closes the connection; a transaction's connection
			' stays open because the caller still needs it for further commands and to commit or
			' roll back.
			If transaction Is Nothing Then
				' The Nothing and Open checks make this do nothing when no connection is attached
				' or it is already closed.
				If Not commandWrapper.Connection Is Nothing AndAlso commandWrapper.Connection.State = ConnectionState.Open Then
					commandWrapper.Connection.Close()
				End If
			End If
			
		End Try	
		
	End Function
	
#End Region
#Region "pr_x_GetSbCaRdAccCloTran"
	
	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSbCaRdAccCloTran.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSbCaRdAccCloTran(ByRef return_value As Nullable(Of Int32), ByVal p_scrollid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs outside any transaction on the default connection, since both the transaction and
		' the connection-string name are Nothing.
		Return pr_x_GetSbCaRdAccCloTran(Nothing,return_value,p_scrollid,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSbCaRdAccCloTran.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSbCaRdAccCloTran(ByRef return_value As Nullable(Of Int32), ByVal p_scrollid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Runs outside any transaction but on the named connection; an empty name still falls back
		' to the default in the full overload.
		Return pr_x_GetSbCaRdAccCloTran(Nothing,return_value,p_scrollid,[error],debug,connectionStringName)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSbCaRdAccCloTran.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSbCaRdAccCloTran(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_scrollid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Joins the caller's transaction on the default connection, so that transaction must have
		' been opened against the default database.
		Return pr_x_GetSbCaRdAccCloTran(transaction,return_value,p_scrollid,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSbCaRdAccCloTran.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSbCaRdAccCloTran(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_scrollid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Same connection selection as the other full overloads.
		Dim db as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else	
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		
		Dim commandWrapper as DbCommand = db.GetStoredProcCommand("pr_x_GetSbCaRdAccCloTran")
		
' As in every wrapper here, the return code is declared first and read back by the same literal
' name after execution.
db.AddParameter(commandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' @p_scrollId is this procedure's only argument besides the error and debug parameters; an
		' empty p_scrollid is sent as NULL.
		If p_scrollid.HasValue Then
			db.AddParameter(commandWrapper, "@p_scrollId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_scrollid)
		Else	
			db.AddParameter(commandWrapper, "@p_scrollId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
' @error is added, sized and read back under one literal name; changing the spelling in one place
' without the others breaks the Size assignment or the read after execution.
db.AddParameter(commandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		commandWrapper.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(commandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else	
			db.AddParameter(commandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			commandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
			
			Dim _pr_x_GetSbCaRdAccCloTranDataSet as DataSet
			' The transaction choice also decides connection ownership: the Finally closes only a
			' connection that was not supplied through a transaction.
			If transaction Is Nothing Then
				_pr_x_GetSbCaRdAccCloTranDataSet = db.ExecuteDataSet(commandWrapper)
			Else
				_pr_x_GetSbCaRdAccCloTranDataSet = db.ExecuteDataSet(commandWrapper, transaction)
			End If
			
			' A typical outcome: the procedure returns 0 and leaves @error NULL, so return_value
			' becomes 0 and [error] keeps its earlier value.
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(commandWrapper, "@RETURN_VALUE"),Nullable(Of Int32))
			End If
			
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@error")) Then
				[error] = CType(db.GetParameterValue(commandWrapper, "@error"),String)
			End If
			
			Return _pr_x_GetSbCaRdAccCloTranDataSet
			
		Catch e As Exception
			Throw e
			
		Finally
			' Without a transaction, the connection is closed here whether execution succeeded or
			' threw.
			If transaction Is Nothing Then
				If Not commandWrapper.Connection Is Nothing AndAlso commandWrapper.Connection.State = ConnectionState.Open Then
					commandWrapper.Connection.Close()
				End If
			End If
			
		End Try	
		
	End Function
	
#End Region
#Region "pr_x_GetServiceTaxAccountHeadMapping"
	
	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetServiceTaxAccountHeadMapping.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetServiceTaxAccountHeadMapping(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Both the transaction and the connection-string name are Nothing, so this runs outside
		' any transaction on the default connection.
		Return pr_x_GetServiceTaxAccountHeadMapping(Nothing,return_value,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetServiceTaxAccountHeadMapping.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetServiceTaxAccountHeadMapping(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Uses the named connection without a transaction; Nothing or an empty name falls back to
		' the default.
		Return pr_x_GetServiceTaxAccountHeadMapping(Nothing,return_value,[error],debug,connectionStringName)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetServiceTaxAccountHeadMapping.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetServiceTaxAccountHeadMapping(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs inside the caller's transaction on the default connection.
		Return pr_x_GetServiceTaxAccountHeadMapping(transaction,return_value,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetServiceTaxAccountHeadMapping.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetServiceTaxAccountHeadMapping(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' A new Database is created on every call from the chosen name; nothing is cached between
		' calls.
		Dim db as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else	
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		
		Dim commandWrapper as DbCommand = db.GetStoredProcCommand("pr_x_GetServiceTaxAccountHeadMapping")
		
' This procedure takes no inputs beyond the return code, error text and debug flag; everything
' else it produces arrives in the returned DataSet.
db.AddParameter(commandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
db.AddParameter(commandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The buffer size must be set before execution, since the returned text is held in this
		' parameter.
		commandWrapper.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(commandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else	
			db.AddParameter(commandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			commandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
			
			Dim _pr_x_GetServiceTaxAccountHeadMappingDataSet as DataSet
			' A supplied transaction makes the command run on that transaction's connection
			' instead of one the library manages.
			If transaction Is Nothing Then
				_pr_x_GetServiceTaxAccountHeadMappingDataSet = db.ExecuteDataSet(commandWrapper)
			Else
				_pr_x_GetServiceTaxAccountHeadMappingDataSet = db.ExecuteDataSet(commandWrapper, transaction)
			End If
			
			' A NULL return code leaves return_value unchanged rather than setting it to Nothing.
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(commandWrapper, "@RETURN_VALUE"),Nullable(Of Int32))
			End If
			
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@error")) Then
				[error] = CType(db.GetParameterValue(commandWrapper, "@error"),String)
			End If
			
			Return _pr_x_GetServiceTaxAccountHeadMappingDataSet
			
		Catch e As Exception
			Throw e
			
		Finally
			' The caller's transaction, if any, keeps its connection open after this returns.
			If transaction Is Nothing Then
				If Not commandWrapper.Connection Is Nothing AndAlso commandWrapper.Connection.State = ConnectionState.Open Then
					commandWrapper.Connection.Close()
				End If
			End If
			
		End Try	
		
	End Function
	
#End Region
#Region "pr_x_GetStandardAccount"
	
	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStandardAccount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStandardAccount(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs outside any transaction on the default connection.
		Return pr_x_GetStandardAccount(Nothing,return_value,p_accountheadid,p_accountnumber,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStandardAccount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStandardAccount(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Runs outside any transaction on the named connection.
		Return pr_x_GetStandardAccount(Nothing,return_value,p_accountheadid,p_accountnumber,[error],debug,connectionStringName)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStandardAccount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStandardAccount(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs inside the caller's transaction on the default connection.
		Return pr_x_GetStandardAccount(transaction,return_value,p_accountheadid,p_accountnumber,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStandardAccount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStandardAccount(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountnumber As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		Dim db as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else	
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		
		Dim commandWrapper as DbCommand = db.GetStoredProcCommand("pr_x_GetStandardAccount")
		
db.AddParameter(commandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' Both keys are independently nullable Int32 values: p_accountheadid = 3 with
		' p_accountnumber = Nothing sends 3 and NULL, and what NULL means is left to the
		' procedure.
		If p_accountheadid.HasValue Then
			db.AddParameter(commandWrapper, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else	
			db.AddParameter(commandWrapper, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_accountnumber.HasValue Then
			db.AddParameter(commandWrapper, "@p_accountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
		Else	
			db.AddParameter(commandWrapper, "@p_accountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
' This wrapper spells the error parameter @Error; the Size assignment and the read after execution
' use the same spelling and must stay in step with this add.
db.AddParameter(commandWrapper, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		commandWrapper.Parameters("@Error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(commandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else	
			db.AddParameter(commandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			commandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
			
			Dim _pr_x_GetStandardAccountDataSet as DataSet
			' Same split as the other wrappers: the library manages the connection without a
			' transaction, and the transaction's connection is used with one.
			If transaction Is Nothing Then
				_pr_x_GetStandardAccountDataSet = db.ExecuteDataSet(commandWrapper)
			Else
				_pr_x_GetStandardAccountDataSet = db.ExecuteDataSet(commandWrapper, transaction)
			End If
			
			' The return code is copied back only when it is not NULL.
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(commandWrapper, "@RETURN_VALUE"),Nullable(Of Int32))
			End If
			
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@Error")) Then
				[error] = CType(db.GetParameterValue(commandWrapper, "@Error"),String)
			End If
			
			Return _pr_x_GetStandardAccountDataSet
			
		Catch e As Exception
			Throw e
			
		Finally
			' Connection cleanup applies only to calls made without a transaction.
			If transaction Is Nothing Then
				If Not commandWrapper.Connection Is Nothing AndAlso commandWrapper.Connection.State = ConnectionState.Open Then
					commandWrapper.Connection.Close()
				End If
			End If
			
		End Try	
		
	End Function
	
#End Region
#Region "pr_x_GetStartDateofCurrentQuarter"
	
	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStartDateofCurrentQuarter.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStartDateofCurrentQuarter(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs outside any transaction on the default connection.
		Return pr_x_GetStartDateofCurrentQuarter(Nothing,return_value,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStartDateofCurrentQuarter.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStartDateofCurrentQuarter(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Runs outside any transaction on the named connection.
		Return pr_x_GetStartDateofCurrentQuarter(Nothing,return_value,[error],debug,connectionStringName)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStartDateofCurrentQuarter.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStartDateofCurrentQuarter(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs inside the caller's transaction on the default connection.
		Return pr_x_GetStartDateofCurrentQuarter(transaction,return_value,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetStartDateofCurrentQuarter.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetStartDateofCurrentQuarter(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		Dim db as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else	
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		
		' Any date the procedure produces arrives in the returned DataSet; return_value holds only
		' its integer RETURN code.
		Dim commandWrapper as DbCommand = db.GetStoredProcCommand("pr_x_GetStartDateofCurrentQuarter")
		
db.AddParameter(commandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
db.AddParameter(commandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		commandWrapper.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(commandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else	
			db.AddParameter(commandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			' Shares the configured timeout with every other wrapper here.
			commandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
			
			Dim _pr_x_GetStartDateofCurrentQuarterDataSet as DataSet
			If transaction Is Nothing Then
				_pr_x_GetStartDateofCurrentQuarterDataSet = db.ExecuteDataSet(commandWrapper)
			Else
				_pr_x_GetStartDateofCurrentQuarterDataSet = db.ExecuteDataSet(commandWrapper, transaction)
			End If
			
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(commandWrapper, "@RETURN_VALUE"),Nullable(Of Int32))
			End If
			
			' If the procedure leaves the error text NULL, the caller's [error] is left as it was
			' before the call.
			If Not IsDBNull(db.GetParameterValue(commandWrapper, "@error")) Then
				[error] = CType(db.GetParameterValue(commandWrapper, "@error"),String)
			End If
			
			Return _pr_x_GetStartDateofCurrentQuarterDataSet
			
		Catch e As Exception
			Throw e
			
		Finally
			' Only connections used without a transaction are closed here.
			If transaction Is Nothing Then
				If Not commandWrapper.Connection Is Nothing AndAlso commandWrapper.Connection.State = ConnectionState.Open Then
					commandWrapper.Connection.Close()
				End If
			End If
			
		End Try	
		
	End Function
	
#End Region
#Region "pr_x_GetSumEcsTypeAmount"
	
	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSumEcsTypeAmount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSumEcsTypeAmount(ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Runs outside any transaction: forwards Nothing for both the transaction and the
		' connection-string name.
		Return pr_x_GetSumEcsTypeAmount(Nothing,return_value,p_lotnumber,p_trdate,p_transactiontype,[error],debug,Nothing)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSumEcsTypeAmount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSumEcsTypeAmount(ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
		
		' Runs outside any transaction; the connection-string name is passed through as given.
		Return pr_x_GetSumEcsTypeAmount(Nothing,return_value,p_lotnumber,p_trdate,p_transactiontype,[error],debug,connectionStringName)
		
	End Function 

	''' <summary>
	''' This method wraps the stored procedure, pr_x_GetSumEcsTypeAmount.
	''' </summary>
	''' <returns>Returns a Data Set</returns>
	Public Shared Function pr_x_GetSumEcsTypeAmount(ByVal transaction as System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		
		' Passes the caller's transaction through with Nothing as the connection-string name;
		' p_lotnumber, p_trdate and p_transactiontype are forwarded unchanged, empty values
		' included.
		Return pr_x_GetSumEcsTypeAmount(transaction,return_value,p_lotnumber,p_trdate,p_transactiontype,[error],debug,Nothing)
		
	End Function 

#End Region
End Class
