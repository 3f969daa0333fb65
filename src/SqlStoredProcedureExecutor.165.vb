' Runs SQL Server stored procedures that return report data sets, one group of shared functions
' per procedure. Most procedures have short overloads that pass Nothing for the transaction and/or
' the connection string name and forward to one full overload that does the work. The full
' overload picks a Database from configuration and builds a stored-procedure command. It turns
' each Nullable argument into a typed parameter, or into DBNull when it has no value, and runs the
' command either on its own connection or inside the caller's transaction. Afterwards it copies
' the return value and any output strings back through ByRef arguments and closes only a
' connection it did not borrow from a transaction.
Imports System
Imports System.Diagnostics
Imports System.Security.Permissions
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary


Partial Public Class SqlStoredProcedureExecutor




#Region "pr_r_GetTrialBalanceTemplateReport"
	
	''' <summary>
	''' Runs pr_r_GetTrialBalanceTemplateReport and returns every result set it produces as one
	''' DataSet. The date range, template, org element and the two display flags are sent as typed
	''' inputs. return_value and [error] are ByRef, so after a successful call they hold what the
	''' procedure reported. Pass a transaction to run inside it, or Nothing to let the call open and
	''' close its own connection.
	''' </summary>
	Public Shared Function pr_r_GetTrialBalanceTemplateReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_userdefinedtemplateid As Nullable(Of Int32), ByVal  p_fromdate As Nullable(Of DateTime), ByVal  p_todate As Nullable(Of DateTime), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_displayallheads As Nullable(Of Boolean), ByVal  p_showclosingzerobalance As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
	
		Dim db As Database
	
		' A null or empty name falls back to the default name from ConfigManager. So Nothing and
		' "" behave the same, and any other string must match a configured connection string
		' entry.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		' The procedure name must match the database object exactly. Parameters are then added by
		' name, so their names, not their order, have to match the procedure's signature.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_r_GetTrialBalanceTemplateReport")
		
 
		' ReturnValue direction means the value of return_value is not sent. The parameter only
		' receives the procedure's integer RETURN value after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
  		' Each optional input follows the same rule. If p_userdefinedtemplateid is, say, 12, then
  		' 12 is sent; if it is Nothing, HasValue is False and DBNull.Value is sent, so the
  		' procedure receives SQL NULL rather than 0.
  		If p_userdefinedtemplateid.HasValue Then
			db.AddParameter(dbCommand, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userdefinedtemplateid)
		Else
			db.AddParameter(dbCommand, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
  		' The dates are sent as DbType.DateTime. A missing from or to date reaches the procedure
  		' as NULL, and the procedure decides what an open range means.
  		If p_fromdate.HasValue Then
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
  		If p_todate.HasValue Then
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
  		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
  		If p_displayallheads.HasValue Then
			db.AddParameter(dbCommand, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_displayallheads)
		Else
			db.AddParameter(dbCommand, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
  		If p_showclosingzerobalance.HasValue Then
			db.AddParameter(dbCommand, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showclosingzerobalance)
		Else
			db.AddParameter(dbCommand, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
 
		
		' InputOutput sends the caller's current [error] text in and lets the procedure overwrite
		' it. The value is read back only after execution succeeds.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The size must be set for a variable-length output parameter. Here it caps the returned
		' message at 4000 characters, and anything the procedure writes beyond that does not come
		' back.
		dbCommand.Parameters("@error").Size = 4000
		
	
        ' @Debug is always added. When debug has no value the procedure gets NULL, so its own
        ' default handling applies.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
	
		
        Dim dataSet As DataSet
		
		Try
			
			' The timeout comes from shared configuration, so every procedure in this class waits
			' the same configured time before the command is abandoned.
			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' With no transaction, the library opens and uses its own connection. With a
			' transaction, the command runs on that transaction's connection, so it must belong to
			' the same database the chosen connection string points to.
			If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
			Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Output values exist only after ExecuteDataSet has finished. If the procedure left
			' the return value NULL, return_value keeps whatever the caller passed in.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If
			
			' A NULL @error leaves the caller's [error] unchanged. A stale message passed in
			' therefore survives a run in which the procedure reports nothing.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If
			
			
			Return dataSet
		
		Catch ex As Exception
            
			' The exception goes on to the caller after the Finally block has run. return_value
			' and [error] are then not updated.
			Throw ex
		Finally
			
			' Only a connection this call owns is closed. When a transaction was given, its
			' connection belongs to the caller and must stay open so the transaction can still be
			' committed or rolled back.
			If (transaction Is Nothing) Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
			
		
		End Try
	End Function
	
#End Region
#Region "pr_r_GetUserBaseOrgElementType"
	
	''' <summary>
	''' The shortest form uses the default connection string and no transaction. It forwards to the
	''' full overload with Nothing for both.
	''' </summary>
	Public Shared Function pr_r_GetUserBaseOrgElementType(ByRef return_value As Nullable(Of Int32), ByVal  orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_r_GetUserBaseOrgElementType(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Uses the named connection string without a transaction. An empty name still falls back to
	''' the configured default in the full overload.
	''' </summary>
	Public Shared Function pr_r_GetUserBaseOrgElementType(ByRef return_value As Nullable(Of Int32), ByVal  orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_r_GetUserBaseOrgElementType(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction and passes Nothing for the connection string name, so
	''' the full overload uses the default name.
	''' </summary>
	Public Shared Function pr_r_GetUserBaseOrgElementType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_r_GetUserBaseOrgElementType(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)
	End Function

	Public Shared Function pr_r_GetUserBaseOrgElementType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_r_GetUserBaseOrgElementType")


		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' With orgelementid Nothing, the procedure is called with @OrgElementId NULL instead of
		' being given a zero id.
		If orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' @Return_Query works like @error. The caller's current text is sent in, and the
		' procedure's text, capped at 4000 characters, replaces it after execution.
		db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		dbCommand.Parameters("@Return_Query").Size = 4000

		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000


		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Dim dataSet As DataSet

		Try

			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' The transaction branch decides both which connection runs the command and whether
			' the Finally block closes it.
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' return_query is replaced only when the procedure set a non-NULL value. Otherwise the
			' string passed in is returned to the caller unchanged.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
				return_query = CStr(db.GetParameterValue(dbCommand, "@Return_Query"))
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If


			Return dataSet

		Catch ex As Exception

			' Nothing is copied back to the ByRef arguments on failure, because the read-back
			' steps above are skipped.
			Throw ex
		Finally

			' When the call owns its connection, a failed run still closes it here. The state
			' check avoids closing a connection that is not open.
			If (transaction Is Nothing) Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If


		End Try
	End Function

#End Region
#Region "pr_rbi_GetRBIStatement1"
	
	''' <summary>
	''' Runs pr_rbi_GetRBIStatement1 on the default connection without a transaction, by forwarding
	''' Nothing for both to the full overload.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement1(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement1(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Lets the caller pick a connection string by name while still running outside any
	''' transaction.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement1(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_rbi_GetRBIStatement1(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Joins an existing transaction and uses the default connection string name.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement1(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement1(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full implementation for statement 1. The financial year and org element pick the data, and
	''' p_amountinlacs is passed through as a flag for the procedure to apply to the amounts it
	''' returns.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement1(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement1")


		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_financialyearid.HasValue Then
			db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		Else
			db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A flag set to True or False is sent as a bit. Nothing sends NULL, which the procedure
		' may treat differently from False.
		If p_amountinlacs.HasValue Then
			db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
		Else
			db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000


		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Dim dataSet As DataSet

		Try

			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' The command timeout is set before this point, so it applies to both branches.
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' The value from the database is assigned into Nullable(Of Int32). A return of 0
			' becomes return_value = 0, and NULL leaves the caller's value as it was.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If


			Return dataSet

		Catch ex As Exception

			Throw ex
		Finally

			' This cleanup runs whether execution succeeded or threw, but only for calls that were
			' not given a transaction.
			If (transaction Is Nothing) Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If


		End Try
	End Function

#End Region
#Region "pr_rbi_GetRBIStatement10"
	
	''' <summary>
	''' Statement 10 takes the same arguments as statement 1. This overload uses the default
	''' connection and no transaction.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement10(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement10(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Runs statement 10 outside a transaction on the named connection string.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement10(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_rbi_GetRBIStatement10(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs statement 10 inside the caller's transaction and uses the default connection string
	''' name.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement10(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement10(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full implementation for pr_rbi_GetRBIStatement10. It builds the same parameter set as
	''' statement 1, so only the procedure name differs.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement10(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement10")


		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Financial year and org element are both optional here. Either one may reach the
		' procedure as NULL.
		If p_financialyearid.HasValue Then
			db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		Else
			db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_amountinlacs.HasValue Then
			db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
		Else
			db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000


		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Dim dataSet As DataSet

		Try

			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' With no transaction the library manages the connection itself. Any result sets are
			' loaded into the DataSet before the output parameters are read.
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			' @error is read after the result sets have been loaded, which is when an output value
			' becomes available.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If


			Return dataSet

		Catch ex As Exception

			Throw ex
		Finally

			' Calls that were given a transaction never close its connection. Ending the
			' transaction stays the caller's job.
			If (transaction Is Nothing) Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If


		End Try
	End Function

#End Region
#Region "pr_rbi_GetRBIStatement2"
	
	''' <summary>
	''' Statement 2 on the default connection with no transaction. All work is forwarded to the full
	''' overload.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement2(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement2(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Statement 2 outside a transaction on the named connection, or on the default one if the name
	''' is empty.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement2(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Return pr_rbi_GetRBIStatement2(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Statement 2 inside the caller's transaction, with the default connection string name.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement2(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement2(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full implementation for pr_rbi_GetRBIStatement2, with the same inputs and outputs as
	''' statements 1 and 10.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement2(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rbi_GetRBIStatement2")


		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_financialyearid.HasValue Then
			db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		Else
			db.AddParameter(dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_amountinlacs.HasValue Then
			db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
		Else
			db.AddParameter(dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000


		If debug.HasValue Then
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Dim dataSet As DataSet

		Try

			dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
			' The same command object is used in both branches, so the parameters added above are
			' sent either way.
			If (transaction Is Nothing) Then
				dataSet = db.ExecuteDataSet(dbCommand)
			Else
				dataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
			End If


			Return dataSet

		Catch ex As Exception

			Throw ex
		Finally

			' This close check is the same as in the other full overloads. Keep them in step if
			' the connection handling ever changes.
			If (transaction Is Nothing) Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If


		End Try
	End Function

#End Region
#Region "pr_rbi_GetRBIStatement3"
	
	''' <summary>
	''' Runs pr_rbi_GetRBIStatement3 on the default connection with no transaction, forwarding
	''' Nothing for both to the eight-argument overload of the same name.
	''' </summary>
	Public Shared Function pr_rbi_GetRBIStatement3(ByRef return_value As Nullable(Of Int32), ByVal  p_financialyearid As Nullable(Of Int32), ByVal  p_orgelementid As Nullable(Of Int32), ByVal  p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

		Return pr_rbi_GetRBIStatement3(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
	End Function

#End Region
End Class
