' Wraps five SQL Server stored procedures in shared functions of a partial class, each returning
' the procedure's result sets as a DataSet. Each procedure has a chain of overloads that supply
' Nothing for a missing transaction and String.Empty for a missing connection-string name, ending
' in one full overload that does the work. The full overload picks a Database, builds a
' stored-procedure command, sends each empty Nullable or Nothing string as DBNull, runs it with or
' without the caller's transaction, and copies the return value and the @error output back through
' ByRef arguments. It closes the connection afterwards only when no transaction was passed.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Partial Public Class SqlStoredProcedureExecutor
	''' <summary>
	''' Passes String.Empty as the connection-string name, so the full overload below falls back to
	''' ConfigManager.ConnectionStringName; the ByRef return_value and [error] are forwarded by
	''' reference, so the caller sees what the full overload writes.
	''' </summary>
	Public Shared Function pr_i_BudgetEstimateReportCategoryWise(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal issupplementary As Nullable(Of Boolean), ByVal createddate As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_BudgetEstimateReportCategoryWise(transaction, return_value,amounttype,financialyearid,parentbudgetcategoryid,issupplementary,createddate,orgelementid,[error],debug,String.Empty)
	End Function	
	Public Shared Function pr_i_BudgetEstimateReportCategoryWise(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal issupplementary As Nullable(Of Boolean), ByVal createddate As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet

		Dim db As Database
		' Both Nothing and "" select the configured default connection, so any caller wanting a
		' specific database must pass a non-empty name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else 
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Only the procedure name goes into the command; the ADO.NET provider builds the call and
		' parameters are attached one by one below.
		Dim pr_i_BudgetEstimateReportCategoryWiseCmd As DbCommand = db.GetStoredProcCommand( "pr_i_BudgetEstimateReportCategoryWise")
		
		
		' A ReturnValue parameter receives the procedure's RETURN status; the return_value passed
		' in is not sent to the server, it only seeds the parameter object before execution.
		db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		
		
		' A Nothing string becomes DBNull so the procedure receives an explicit NULL; note that an
		' explicit NULL overrides any default the procedure declares for the parameter.
		If amounttype IsNot Nothing Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@amountType", DbType.AnsiString, ParameterDirection.Input,  "", DataRowVersion.Current, amounttype)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@amountType", DbType.AnsiString, ParameterDirection.Input,  "", DataRowVersion.Current, DBNull.Value)
		End If
		' Caps @amountType at 100 characters; a longer string is cut to that length when sent, so
		' a 120-character value reaches the procedure as its first 100 characters.
		pr_i_BudgetEstimateReportCategoryWiseCmd.Parameters("@amountType").Size = 100

		
		' Same rule as the other nullable inputs: HasValue sends the integer, otherwise DBNull; an
		' id of 0 is a real value and is sent as 0, not as NULL.
		If financialyearid.HasValue Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If parentbudgetcategoryid.HasValue Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, parentbudgetcategoryid)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If issupplementary.HasValue Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@IsSupplementary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, issupplementary)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@IsSupplementary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If createddate.HasValue Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@CreatedDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, createddate)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@CreatedDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If orgelementid.HasValue Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error travels both ways: the caller's current text is sent in, and whatever the
		' procedure leaves in it is copied back into [error] after execution.
		db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput,  "", DataRowVersion.Current, [error])
		' Size 4000 sets the largest text ADO.NET will return for the output; anything the
		' procedure writes beyond 4000 characters is lost.
		pr_i_BudgetEstimateReportCategoryWiseCmd.Parameters("@error").Size = 4000

		
		' An unset debug flag is sent as NULL rather than False, so the procedure sees three
		' possible states for it.
		If debug.HasValue Then
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(pr_i_BudgetEstimateReportCategoryWiseCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			
				' The timeout is set before either execution path below, so it applies whether or
				' not a transaction is used.
				pr_i_BudgetEstimateReportCategoryWiseCmd.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dataSetRecords As DataSet
				' Without a transaction the Enterprise Library call manages its own connection;
				' with one, the command runs on the transaction's connection so it sees and joins
				' the caller's uncommitted work.
				If transaction is Nothing Then			
					dataSetRecords = db.ExecuteDataSet(pr_i_BudgetEstimateReportCategoryWiseCmd)
				Else
					dataSetRecords = db.ExecuteDataSet(pr_i_BudgetEstimateReportCategoryWiseCmd, transaction)
				End If

				' Output values are read only after ExecuteDataSet has filled every result set,
				' because ADO.NET fills ReturnValue and output parameters only once the result
				' reader is closed. If the value is DBNull the caller's return_value is left as it
				' was; if the procedure returns 0, return_value becomes 0.
				If Not IsDBNull(db.GetParameterValue(pr_i_BudgetEstimateReportCategoryWiseCmd, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(pr_i_BudgetEstimateReportCategoryWiseCmd, "@RETURN_VALUE")
				End If
		
				' When the procedure leaves @error NULL, [error] keeps the value the caller passed
				' in rather than becoming Nothing.
				If Not IsDBNull(db.GetParameterValue(pr_i_BudgetEstimateReportCategoryWiseCmd, "@error")) Then
					[error] = db.GetParameterValue(pr_i_BudgetEstimateReportCategoryWiseCmd, "@error")
				End If
				Return dataSetRecords
				
		Catch commandException As Exception
            Throw commandException
		Finally
			' A caller-supplied transaction owns its connection and must be able to commit or roll
			' back later, so the connection is closed only on the no-transaction path.
			If transaction Is Nothing Then
				If (Not (pr_i_BudgetEstimateReportCategoryWiseCmd.Connection) Is Nothing) AndAlso (pr_i_BudgetEstimateReportCategoryWiseCmd.Connection.State = ConnectionState.Open) Then
					pr_i_BudgetEstimateReportCategoryWiseCmd.Connection.Close
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' Simplest entry point: no transaction and the default connection, both filled in before
	''' delegating down the overload chain.
	''' </summary>
	Public Shared Function pr_i_CategorywiseStock( ByRef return_value As Nullable(Of Integer),  ByVal p_itemtype As Nullable(Of Boolean), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_CategorywiseStock(nothing,return_value,p_itemtype,p_branchid,p_fromdate,p_todate,p_depriciationmonths,[error],debug,String.Empty)
	End Function
	''' <summary>
	''' Same as the overload above but lets the caller name a configured connection string; still
	''' runs outside any transaction.
	''' </summary>
	Public Shared Function pr_i_CategorywiseStock( ByRef return_value As Nullable(Of Integer),  ByVal p_itemtype As Nullable(Of Boolean), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet
		return pr_i_CategorywiseStock(nothing,return_value,p_itemtype,p_branchid,p_fromdate,p_todate,p_depriciationmonths,[error],debug,connectionStringName)
	End Function
	''' <summary>
	''' Runs inside the caller's transaction against the default connection; the transaction's
	''' connection is left open afterwards.
	''' </summary>
	Public Shared Function pr_i_CategorywiseStock(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal p_itemtype As Nullable(Of Boolean), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_CategorywiseStock(transaction,return_value,p_itemtype,p_branchid,p_fromdate,p_todate,p_depriciationmonths,[error],debug,String.Empty)
	End Function	
	''' <summary>
	''' Full overload for the category-wise stock procedure; it follows the same build, execute and
	''' read-back sequence as the category-wise budget report above, with its own set of inputs.
	''' </summary>
	Public Shared Function pr_i_CategorywiseStock(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal p_itemtype As Nullable(Of Boolean), ByVal p_branchid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_depriciationmonths As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else 
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim pr_i_CategorywiseStockCmd As DbCommand = db.GetStoredProcCommand( "pr_i_CategorywiseStock")
		
		
		' Seeds the RETURN status parameter; its outgoing value is read back into return_value
		' after execution.
		db.AddParameter(pr_i_CategorywiseStockCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		
		' A Boolean item-type filter; Nothing is sent as NULL, giving the procedure a third state
		' besides True and False.
		If p_itemtype.HasValue Then
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_ItemType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_itemtype)
		Else
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_ItemType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_branchid.HasValue Then
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
		Else
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' The from and to dates are sent independently, so either end of the range may be NULL
		' while the other has a value; no check here that the from date is earlier than the to
		' date.
		If p_fromdate.HasValue Then
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_todate.HasValue Then
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' Months are passed through as given; a zero or negative count is sent unchanged, since no
		' range check happens in this method.
		If p_depriciationmonths.HasValue Then
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_DepriciationMonths", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depriciationmonths)
		Else
			db.AddParameter(pr_i_CategorywiseStockCmd, "@p_DepriciationMonths", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Same two-way @error channel as the other procedures, capped at 4000 characters on the
		' way back.
		db.AddParameter(pr_i_CategorywiseStockCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput,  "", DataRowVersion.Current, [error])
		pr_i_CategorywiseStockCmd.Parameters("@error").Size = 4000

		
		If debug.HasValue Then
			db.AddParameter(pr_i_CategorywiseStockCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(pr_i_CategorywiseStockCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' Timeout, execution and read-back all sit inside the Try so the Finally can close the
		' connection on any failure.
		Try
			
				pr_i_CategorywiseStockCmd.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dataSetRecords As DataSet
				' With transaction Nothing the overload without a transaction is used; otherwise
				' the command runs on the transaction's connection.
				If transaction is Nothing Then			
					dataSetRecords = db.ExecuteDataSet(pr_i_CategorywiseStockCmd)
				Else
					dataSetRecords = db.ExecuteDataSet(pr_i_CategorywiseStockCmd, transaction)
				End If

				' The return status is copied back only when it is not DBNull, so a caller can
				' preset return_value to detect that no status arrived.
				If Not IsDBNull(db.GetParameterValue(pr_i_CategorywiseStockCmd, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(pr_i_CategorywiseStockCmd, "@RETURN_VALUE")
				End If
		
				' A NULL @error leaves the caller's [error] text unchanged.
				If Not IsDBNull(db.GetParameterValue(pr_i_CategorywiseStockCmd, "@error")) Then
					[error] = db.GetParameterValue(pr_i_CategorywiseStockCmd, "@error")
				End If
				Return dataSetRecords
				
		Catch commandException As Exception
            Throw commandException
		Finally
			' Only the connection this method opened itself is closed; one tied to a transaction
			' stays open for the caller.
			If transaction Is Nothing Then
				If (Not (pr_i_CategorywiseStockCmd.Connection) Is Nothing) AndAlso (pr_i_CategorywiseStockCmd.Connection.State = ConnectionState.Open) Then
					pr_i_CategorywiseStockCmd.Connection.Close
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' No transaction and the default connection; delegates to the full overload for the complete
	''' budget estimate report procedure.
	''' </summary>
	Public Shared Function pr_i_CompleteBudgetEstimateReport( ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_CompleteBudgetEstimateReport(nothing,return_value,amounttype,financialyearid,parentbudgetcategoryid,orgelementid,[error],debug,String.Empty)
	End Function
	''' <summary>
	''' Lets the caller pick a named connection while still running outside a transaction.
	''' </summary>
	Public Shared Function pr_i_CompleteBudgetEstimateReport( ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet
		return pr_i_CompleteBudgetEstimateReport(nothing,return_value,amounttype,financialyearid,parentbudgetcategoryid,orgelementid,[error],debug,connectionStringName)
	End Function
	''' <summary>
	''' Runs on the caller's transaction with the default connection; String.Empty triggers the
	''' fallback to ConfigManager.ConnectionStringName.
	''' </summary>
	Public Shared Function pr_i_CompleteBudgetEstimateReport(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_CompleteBudgetEstimateReport(transaction,return_value,amounttype,financialyearid,parentbudgetcategoryid,orgelementid,[error],debug,String.Empty)
	End Function	
	Public Shared Function pr_i_CompleteBudgetEstimateReport(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else 
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim pr_i_CompleteBudgetEstimateReportCmd As DbCommand = db.GetStoredProcCommand( "pr_i_CompleteBudgetEstimateReport")
		
		
		' The ReturnValue parameter is added first; parameter lookups later in the method go by
		' name, such as "@RETURN_VALUE" and "@error".
		db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		
		
		' Nothing becomes DBNull, while an empty string "" is not Nothing and is sent as an empty
		' string.
		If amounttype IsNot Nothing Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@amountType", DbType.AnsiString, ParameterDirection.Input,  "", DataRowVersion.Current, amounttype)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@amountType", DbType.AnsiString, ParameterDirection.Input,  "", DataRowVersion.Current, DBNull.Value)
		End If
		' As in the other report methods, an amount type longer than 100 characters is truncated
		' when sent.
		pr_i_CompleteBudgetEstimateReportCmd.Parameters("@amountType").Size = 100

		
		If financialyearid.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If parentbudgetcategoryid.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, parentbudgetcategoryid)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If orgelementid.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The caller's [error] goes in as the starting value of @error and is overwritten only if
		' the procedure returns a non-NULL text.
		db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput,  "", DataRowVersion.Current, [error])
		pr_i_CompleteBudgetEstimateReportCmd.Parameters("@error").Size = 4000

		
		If debug.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			
				pr_i_CompleteBudgetEstimateReportCmd.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dataSetRecords As DataSet
				If transaction is Nothing Then			
					dataSetRecords = db.ExecuteDataSet(pr_i_CompleteBudgetEstimateReportCmd)
				Else
					dataSetRecords = db.ExecuteDataSet(pr_i_CompleteBudgetEstimateReportCmd, transaction)
				End If

				' Reading after ExecuteDataSet is required; before execution the parameter still
				' holds only the seeded value.
				If Not IsDBNull(db.GetParameterValue(pr_i_CompleteBudgetEstimateReportCmd, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(pr_i_CompleteBudgetEstimateReportCmd, "@RETURN_VALUE")
				End If
		
				If Not IsDBNull(db.GetParameterValue(pr_i_CompleteBudgetEstimateReportCmd, "@error")) Then
					[error] = db.GetParameterValue(pr_i_CompleteBudgetEstimateReportCmd, "@error")
				End If
				Return dataSetRecords
				
		Catch commandException As Exception
            Throw commandException
		Finally
			' Skipping the close when a transaction exists keeps the caller's transaction usable
			' for later commands and for commit or rollback.
			If transaction Is Nothing Then
				If (Not (pr_i_CompleteBudgetEstimateReportCmd.Connection) Is Nothing) AndAlso (pr_i_CompleteBudgetEstimateReportCmd.Connection.State = ConnectionState.Open) Then
					pr_i_CompleteBudgetEstimateReportCmd.Connection.Close
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' Entry point without transaction or connection name for the zone-wise complete budget
	''' estimate report; both are filled in before delegating.
	''' </summary>
	Public Shared Function pr_i_CompleteBudgetEstimateReportZoneWise( ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_CompleteBudgetEstimateReportZoneWise(nothing,return_value,amounttype,financialyearid,parentbudgetcategoryid,orgelementid,[error],debug,String.Empty)
	End Function
	Public Shared Function pr_i_CompleteBudgetEstimateReportZoneWise( ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet
		return pr_i_CompleteBudgetEstimateReportZoneWise(nothing,return_value,amounttype,financialyearid,parentbudgetcategoryid,orgelementid,[error],debug,connectionStringName)
	End Function
	Public Shared Function pr_i_CompleteBudgetEstimateReportZoneWise(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_CompleteBudgetEstimateReportZoneWise(transaction,return_value,amounttype,financialyearid,parentbudgetcategoryid,orgelementid,[error],debug,String.Empty)
	End Function	
	''' <summary>
	''' Full overload for the zone-wise report; its parameter list and handling match the complete
	''' budget estimate report, differing only in the procedure called.
	''' </summary>
	Public Shared Function pr_i_CompleteBudgetEstimateReportZoneWise(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal amounttype As string, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else 
            db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Only this procedure name separates the method from the complete budget estimate report
		' above, so a change to shared parameters must be made in both.
		Dim pr_i_CompleteBudgetEstimateReportZoneWiseCmd As DbCommand = db.GetStoredProcCommand( "pr_i_CompleteBudgetEstimateReportZoneWise")
		
		
		' The same ReturnValue seeding as elsewhere; the incoming return_value is not sent to the
		' server.
		db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		
		
		' An absent amount type is sent as NULL; an empty string is sent as a real empty string.
		If amounttype IsNot Nothing Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@amountType", DbType.AnsiString, ParameterDirection.Input,  "", DataRowVersion.Current, amounttype)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@amountType", DbType.AnsiString, ParameterDirection.Input,  "", DataRowVersion.Current, DBNull.Value)
		End If
		pr_i_CompleteBudgetEstimateReportZoneWiseCmd.Parameters("@amountType").Size = 100

		
		If financialyearid.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If parentbudgetcategoryid.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, parentbudgetcategoryid)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If orgelementid.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Two-way @error, limited to 4000 characters on return.
		db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput,  "", DataRowVersion.Current, [error])
		pr_i_CompleteBudgetEstimateReportZoneWiseCmd.Parameters("@error").Size = 4000

		
		If debug.HasValue Then
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			
				pr_i_CompleteBudgetEstimateReportZoneWiseCmd.CommandTimeout = ConfigManager.CommandTimeOut
				Dim dataSetRecords As DataSet
				If transaction is Nothing Then			
					dataSetRecords = db.ExecuteDataSet(pr_i_CompleteBudgetEstimateReportZoneWiseCmd)
				Else
					dataSetRecords = db.ExecuteDataSet(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, transaction)
				End If

				' return_value is updated only when the procedure produced a non-NULL status;
				' otherwise the caller's earlier value remains.
				If Not IsDBNull(db.GetParameterValue(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@RETURN_VALUE")) Then
					return_value = db.GetParameterValue(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@RETURN_VALUE")
				End If
		
				' [error] takes the procedure's message when one is returned; otherwise it keeps
				' whatever the caller passed in.
				If Not IsDBNull(db.GetParameterValue(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@error")) Then
					[error] = db.GetParameterValue(pr_i_CompleteBudgetEstimateReportZoneWiseCmd, "@error")
				End If
				Return dataSetRecords
				
		Catch commandException As Exception
            Throw commandException
		Finally
			' Closing happens only on the no-transaction path; the caller keeps ownership of a
			' transaction's connection.
			If transaction Is Nothing Then
				If (Not (pr_i_CompleteBudgetEstimateReportZoneWiseCmd.Connection) Is Nothing) AndAlso (pr_i_CompleteBudgetEstimateReportZoneWiseCmd.Connection.State = ConnectionState.Open) Then
					pr_i_CompleteBudgetEstimateReportZoneWiseCmd.Connection.Close
				End If
			End If
		End Try
	End Function
	''' <summary>
	''' Runs pr_i_DepriciationCalculation as on a date for an inventory category and branch, with the
	''' given method and type.
	''' </summary>
	Public Shared Function pr_i_DepriciationCalculation(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal p_asondate As Nullable(Of DateTime), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_method As Nullable(Of Integer), ByVal p_type As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet

		' The database choice happens before any parameter is added, because the Database object
		' also builds the command and adds every parameter.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim pr_i_DepriciationCalculationCmd As DbCommand = db.GetStoredProcCommand( "pr_i_DepriciationCalculation")

		' The RETURN status slot is added first, like the other procedures, and read back after
		' execution.
		db.AddParameter(pr_i_DepriciationCalculationCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' An empty as-on date is sent as NULL rather than a default date, so the procedure decides
		' what a missing date means.
		If p_asondate.HasValue Then
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
		Else
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_inventorycategoryid.HasValue Then
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_InventoryCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inventorycategoryid)
		Else
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_InventoryCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_branchid.HasValue Then
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
		Else
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Method and type are plain integers passed through without validation; their meaning lies
		' with the procedure.
		If p_method.HasValue Then
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_method", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_method)
		Else
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_method", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If p_type.HasValue Then
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_type", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_type)
		Else
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@p_type", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @error is InputOutput so the procedure can both read the caller's text and replace it;
		' replies longer than 4000 characters are cut.
		db.AddParameter(pr_i_DepriciationCalculationCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput,  "", DataRowVersion.Current, [error])
		pr_i_DepriciationCalculationCmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(pr_i_DepriciationCalculationCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The configured timeout applies to this call in both the transaction and
			' no-transaction paths.
			pr_i_DepriciationCalculationCmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetRecords As DataSet
			' With no transaction the call runs on its own connection; with one, on the
			' transaction's connection so it joins that unit of work.
			If transaction is Nothing Then
				dataSetRecords = db.ExecuteDataSet(pr_i_DepriciationCalculationCmd)
			Else
				dataSetRecords = db.ExecuteDataSet(pr_i_DepriciationCalculationCmd, transaction)
			End If

			' A DBNull status leaves return_value untouched, so a preset value shows that no
			' status came back.
			If Not IsDBNull(db.GetParameterValue(pr_i_DepriciationCalculationCmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(pr_i_DepriciationCalculationCmd, "@RETURN_VALUE")
			End If

			' A NULL @error keeps the caller's [error]; a non-NULL one replaces it.
			If Not IsDBNull(db.GetParameterValue(pr_i_DepriciationCalculationCmd, "@error")) Then
				[error] = db.GetParameterValue(pr_i_DepriciationCalculationCmd, "@error")
			End If
			Return dataSetRecords

		Catch commandException As Exception
			Throw commandException
		Finally
			' Leaves a transaction's connection open for the caller and closes only a connection
			' still open on the no-transaction path.
			If transaction Is Nothing Then
				If (Not (pr_i_DepriciationCalculationCmd.Connection) Is Nothing) AndAlso (pr_i_DepriciationCalculationCmd.Connection.State = ConnectionState.Open) Then
					pr_i_DepriciationCalculationCmd.Connection.Close
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' No transaction and the default connection; fills both in and delegates to the full overload
	''' above.
	''' </summary>
	Public Shared Function pr_i_DepriciationCalculation( ByRef return_value As Nullable(Of Integer),  ByVal p_asondate As Nullable(Of DateTime), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_method As Nullable(Of Integer), ByVal p_type As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_DepriciationCalculation(nothing,return_value,p_asondate,p_inventorycategoryid,p_branchid,p_method,p_type,[error],debug,String.Empty)
	End Function
	''' <summary>
	''' Uses the named connection string but no transaction, passing Nothing so the full overload
	''' closes its connection afterwards.
	''' </summary>
	Public Shared Function pr_i_DepriciationCalculation( ByRef return_value As Nullable(Of Integer),  ByVal p_asondate As Nullable(Of DateTime), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_method As Nullable(Of Integer), ByVal p_type As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean), connectionStringName as string) As DataSet
		return pr_i_DepriciationCalculation(nothing,return_value,p_asondate,p_inventorycategoryid,p_branchid,p_method,p_type,[error],debug,connectionStringName)
	End Function
	''' <summary>
	''' Uses the caller's transaction and the default connection; the transaction's connection is
	''' not closed by the full overload.
	''' </summary>
	Public Shared Function pr_i_DepriciationCalculation(ByVal transaction as DbTransaction, ByRef return_value As Nullable(Of Integer),  ByVal p_asondate As Nullable(Of DateTime), ByVal p_inventorycategoryid As Nullable(Of Integer), ByVal p_branchid As Nullable(Of Integer), ByVal p_method As Nullable(Of Integer), ByVal p_type As Nullable(Of Integer), ByRef [error] As string,  ByVal debug As Nullable(Of Boolean)) As DataSet
		return pr_i_DepriciationCalculation(transaction,return_value,p_asondate,p_inventorycategoryid,p_branchid,p_method,p_type,[error],debug,String.Empty)
	End Function	
End Class
