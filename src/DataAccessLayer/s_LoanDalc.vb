#Region "Directives"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access routines for the s_Loan table: insert, update, delete and query through
	''' Enterprise Library Database objects, plus reflection-based conversion between s_Loan lists
	''' and DataTables. Every database operation picks its connection string the same way: the given
	''' name, or ConfigManager.ConnectionStringName when the name is null or empty.
	''' </summary>
	Public Class s_LoanDalc
		#Region "Insert"

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan)
        	' Overloads without a LoanID argument pass a local placeholder, so the identity value
        	' produced by the main Insert is discarded. Overloads without a transaction pass
        	' Nothing, so the command runs on a connection of its own.
        	Dim LoanID As Integer = 0
	    	' String.Empty makes the main overload fall back to the configured default connection
	    	' string name.
	    	Insert(s_loan, Nothing, String.Empty, LoanID)
		End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByVal connectionStringName As String)
        	Dim LoanID As Integer = 0
	    	Insert(s_loan, Nothing, connectionStringName, LoanID)
		End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="LoanID">The primary Key.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByRef LoanID As Integer)
    		' The caller's variable is passed by reference all the way through, so after the call
    		' it holds the new row's LoanID.
    		Insert(s_loan, Nothing, String.Empty, LoanID)
		End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		''' <param name="LoanID">The primary Key.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByVal connectionStringName As String, ByRef LoanID As Integer)
    	Insert(s_loan, Nothing, connectionStringName, LoanID)
    	End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="LoanID">The primary Key.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction, ByRef LoanID As Integer)
        ' The connection string name still selects the Database object here, but the command
        ' executes inside the caller's transaction.
        Insert(s_loan, transaction, String.Empty, LoanID)
		End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        	Dim LoanID As Integer = 0
	    	Insert(s_loan, transaction, connectionStringName, LoanID)
		End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction)
        	Dim LoanID As Integer = 0
			Insert(s_loan, transaction, String.Empty,LoanID)
    	End Sub

		''' <summary>
		''' Inserts the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="LoanID">The primary Key.</param>
		Public Shared Sub Insert(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanID As Integer)
			Dim database As Database
			' Null and empty names are treated alike, so both use the configured default
			' connection.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder()
			' LoanID is not in the column list, so the database generates it. The column list and
			' the placeholder list below must stay in the same order, because values are matched
			' by position.
			sqlQuery.Append("insert into s_Loan(")
	sqlQuery.Append("[LoanDescription], [AllowanceDeductionId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, for SQL Server giving
            ' "@LoanDescription". The same calls are repeated when parameters are added, so each
            ' placeholder name matches its parameter exactly.
            sqlQuery.AppendFormat("{0}", database.BuildParameterName("LoanDescription"))
			sqlQuery.AppendFormat(", {0}", database.BuildParameterName("AllowanceDeductionId"))
			sqlQuery.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", database.BuildParameterName("LastModifyBy"))
			sqlQuery.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
	' This second statement in the same batch returns the identity value generated in this scope.
	' ExecuteScalar reads it as the first column of the first row, which is how LoanID is filled
	' in.
	sqlQuery.Append(" select scope_identity()")
            
            ' Parameters are attached only after the full text exists, because GetSqlStringCommand
            ' takes the finished SQL.
            dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())
			Dim dbParamValue As Object
			' For Insert, a property that is Nothing becomes DBNull.Value, so the column is stored
			' as NULL. dbParamValue is reused for every parameter and reassigned each time before
			' use.
			If Not s_loan.LoanDescription Is Nothing Then
				dbParamValue = s_loan.LoanDescription
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LoanDescription"), DbType.String, dbParamValue)

			If Not s_loan.AllowanceDeductionId Is Nothing Then
				dbParamValue = s_loan.AllowanceDeductionId
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AllowanceDeductionId"), DbType.Int32, dbParamValue)

			If Not s_loan.CreatedBy Is Nothing Then
				dbParamValue = s_loan.CreatedBy
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, dbParamValue)

			' Dates also treat DateTime.MinValue as unset and store NULL. Integer columns get no
			' Int32.MinValue check here, unlike Update, so that value is inserted unchanged.
			If Not s_loan.CreatedOn Is Nothing AndAlso s_loan.CreatedOn.Value <> DateTime.MinValue Then
				dbParamValue = s_loan.CreatedOn
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, dbParamValue)

			If Not s_loan.LastModifyBy Is Nothing Then
				dbParamValue = s_loan.LastModifyBy
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, dbParamValue)

			If Not s_loan.LastModifiedOn Is Nothing AndAlso s_loan.LastModifiedOn.Value <> DateTime.MinValue Then
				dbParamValue = s_loan.LastModifiedOn
			Else
				dbParamValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParamValue)

			Try
	    	if transaction Is Nothing then 
			' scope_identity yields a decimal, and CInt converts it to Integer for the ByRef
			' LoanID.
			LoanID = Cint(database.ExecuteScalar(dbCommand))
    		else
			LoanID = Cint(database.ExecuteScalar(dbCommand, transaction))
    		end if
		Catch ex As Exception
			 ' The exception propagates to the caller, and the Finally block runs in either case.
			 Throw ex
		Finally
			' The connection is closed only when no caller transaction was supplied. A
			' transaction's connection must stay open until the caller commits or rolls back.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
		End Sub
		#End Region		

		#Region "Update"		

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan) As Integer
			' Update overloads default criteria to Nothing, which means the row is matched by
			' s_loan.LoanID. They default transaction to Nothing, which runs the update on its
			' own. Each returns the count of affected rows.
			Return Update(s_loan, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction) As Integer
			Return Update(s_loan, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(s_loan, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="criteria">The criteria.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan, ByVal criteria As String) As Integer
			Return Update(s_loan, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="criteria">The criteria.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(s_loan, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="criteria">The criteria.</param>
		''' <param name="transaction">The transaction.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(s_loan, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="criteria">The criteria.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal s_loan As s_Loan, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlQuery As New StringBuilder()

            ' The SET clause lists only properties that are not Nothing, so in Update, Nothing
            ' means "leave this column unchanged". In Insert, Nothing means NULL. A comma is added
            ' only when the builder already holds an assignment. For example, with only
            ' LoanDescription and LastModifiedOn set, the result is "LoanDescription =
            ' @LoanDescription, LastModifiedOn = @LastModifiedOn".
            If s_loan.LoanDescription IsNot Nothing Then
            
	    if(String.IsNullOrEmpty(sqlQuery.ToString()) = False )then
            sqlQuery.Append(", ")
            end if    
	
		sqlQuery.AppendFormat("LoanDescription = {0}", database.BuildParameterName("LoanDescription"))
	End If
	If s_loan.AllowanceDeductionId IsNot Nothing Then
            
	    if(String.IsNullOrEmpty(sqlQuery.ToString()) = False )then
            sqlQuery.Append(", ")
            end if    
	
		sqlQuery.AppendFormat("AllowanceDeductionId = {0}", database.BuildParameterName("AllowanceDeductionId"))
	End If
	If s_loan.CreatedBy IsNot Nothing Then
            
	    if(String.IsNullOrEmpty(sqlQuery.ToString()) = False)then
            sqlQuery.Append(", ")
            end if
	
		sqlQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
	End If
	If s_loan.CreatedOn IsNot Nothing Then
            
	    if(String.IsNullOrEmpty(sqlQuery.ToString()) = False)then
            sqlQuery.Append(", ")
            end if
	
		sqlQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
	End If
	If s_loan.LastModifyBy IsNot Nothing Then
            
	    if(String.IsNullOrEmpty(sqlQuery.ToString()) = False)then
            sqlQuery.Append(", ")
            end if
	
		sqlQuery.AppendFormat("LastModifyBy = {0}", database.BuildParameterName("LastModifyBy"))
	End If
	If s_loan.LastModifiedOn IsNot Nothing Then
            
	    if(String.IsNullOrEmpty(sqlQuery.ToString()) = False)then
            sqlQuery.Append(", ")
            end if
	
		sqlQuery.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
	End If
	

			' When every property is Nothing there is nothing to set, so the method returns 0
			' without touching the database.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' With empty criteria the WHERE clause matches on the LoanID parameter. Otherwise the
			' criteria text is appended verbatim as the WHERE condition, and s_loan.LoanID is not
			' used.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  LoanID = {0}", database.BuildParameterName("LoanID"))
			Else
				 sqlQuery.AppendFormat(" where {0}", criteria)
			End If

		' The "update s_Loan set" prefix is inserted at position 0 only at this point. The comma
		' logic and the Length check above depend on the builder holding nothing but SET
		' assignments until now.
		sqlQuery.Insert(0, "update s_Loan set ")

		dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

        ' Parameters are added under exactly the same conditions as their SET assignments, so each
        ' placeholder gets one matching parameter. LoanDescription has no sentinel value, so it
        ' can be changed but never set to NULL here.
        If s_loan.LoanDescription IsNot Nothing Then
		database.AddInParameter(dbCommand, database.BuildParameterName("LoanDescription"), DbType.String, s_loan.LoanDescription)
	End If
	If s_loan.AllowanceDeductionId IsNot Nothing Then
			' Int32.MinValue is a sentinel that writes NULL. Because Nothing leaves the column
			' untouched, this is how a caller clears an integer column. For example,
			' AllowanceDeductionId = Int32.MinValue keeps "AllowanceDeductionId =
			' @AllowanceDeductionId" in the SQL but binds DBNull.
			If(s_loan.AllowanceDeductionId = Int32.MinValue) Then 
				database.AddInParameter(dbCommand, database.BuildParameterName("AllowanceDeductionId"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("AllowanceDeductionId"), DbType.Int32, s_loan.AllowanceDeductionId)
			End If
	End If
	If s_loan.CreatedBy IsNot Nothing Then
			If(s_loan.CreatedBy = Int32.MinValue) Then 
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, s_loan.CreatedBy)
			End If
	End If
	If s_loan.CreatedOn IsNot Nothing Then
			' DateTime.MinValue plays the same sentinel role for date columns, writing NULL
			' instead of the minimum date.
			If(s_loan.CreatedOn = DateTime.MinValue) Then 
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, s_loan.CreatedOn)
			End If
	End If
	If s_loan.LastModifyBy IsNot Nothing Then
			If(s_loan.LastModifyBy = Int32.MinValue) Then 
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, s_loan.LastModifyBy)
			End If
	End If
	If s_loan.LastModifiedOn IsNot Nothing Then
			If(s_loan.LastModifiedOn = DateTime.MinValue) Then 
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_loan.LastModifiedOn)
			End If
	End If
	

			' The LoanID parameter is added only when the WHERE clause built above refers to it.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LoanID"), DbType.Int32, s_loan.LoanID)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of affected rows. With the key form that
					' is 1 when a row has that LoanID and 0 when none does.
					Return database.ExecuteNonQuery(dbCommand)
				Else
					Return database.ExecuteNonQuery(dbCommand, transaction)
				End If
		Catch ex As Exception
			 Throw ex
		Finally
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
		End Function
		#End Region		

		#Region "Delete"		

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		Public Shared Function Delete(ByVal s_loan As s_Loan) As Integer
			' Deleting by entity passes Nothing as criteria, so the main Delete matches on
			' s_loan.LoanID.
			Return Delete(s_loan, Nothing, Nothing,  String.Empty)
		End Function

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		Public Shared Function Delete(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction) As Integer
			Return Delete(s_loan, Nothing, transaction,  String.Empty)
		End Function

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="s_loan">The s_loan.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Delete(ByVal s_loan As s_Loan, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(s_loan, Nothing, transaction,  connectionStringName)
		End Function

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="criteria">The criteria.</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
      		' Criteria-only overloads pass Nothing as the entity, so criteria must be non-empty.
      		' With empty criteria, the main Delete reads LoanID from the entity, which is Nothing
      		' here.
      		Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="criteria">The criteria.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
    	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
      		Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="criteria">The criteria.</param>
		''' <param name="transaction">The transaction.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes the specified s_loan.
		''' </summary>
		''' <param name="criteria">The criteria.</param>
		''' <param name="transaction">The transaction.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Delete(ByVal s_loan As s_Loan, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

    	Dim sqlQuery As New StringBuilder()

		' With empty criteria this produces "delete from s_Loan where LoanID = @LoanID". Otherwise
		' the criteria text follows " where " verbatim.
		sqlQuery.AppendFormat("delete from s_Loan")

		If String.IsNullOrEmpty( criteria ) Then
			sqlQuery.AppendFormat(" where LoanID =  {0}", database.BuildParameterName("LoanID"))
		Else
			 sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

		' The key parameter is bound only in the key form, mirroring the WHERE clause choice
		' above.
		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("LoanID"), DbType.Int32, s_loan.LoanID)
		End If

		Try
      		If transaction Is Nothing Then
				' Returns the number of deleted rows, which is 0 when nothing matched.
				Return database.ExecuteNonQuery(dbCommand)
      		Else
				Return database.ExecuteNonQuery(dbCommand, transaction)
      		End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
		End Function
		#End Region		

		#Region "Retrieve"		

		''' <summary>
		''' Retrieves the specified criteria.
		''' </summary>
		''' <param name="criteria">The criteria.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_Loan)
    		' The criteria text is appended verbatim after " where ". For example,
    		' "AllowanceDeductionId = 3" gives "select * from s_Loan where AllowanceDeductionId =
    		' 3". Empty criteria returns every row.
    		Dim query As String = "select * from s_Loan"

			If Not String.IsNullOrEmpty(criteria) Then
				query &= " where " & criteria
			End If

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dataReader As DbDataReader = Nothing

			Try
				' The query runs as plain text with no parameters. The reader is cast to
				' DbDataReader because BuildList takes that type.
				dataReader = DirectCast(database.ExecuteReader(CommandType.Text, query),DbDataReader)
				' BuildList reads every row before returning, so the Finally block can close the
				' reader safely afterwards.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether BuildList succeeds or throws, but only if it was
				' opened and is not already closed.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves this instance.
		''' </summary>
		Public Shared Function Retrieve() As List(Of s_Loan)
	    ' Empty criteria and an empty connection string name select all rows from the default
	    ' connection.
	    Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves the specified criteria.
		''' </summary>
		''' <param name="criteria">The criteria.</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of s_Loan)
    		Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves the by key.
		''' </summary>
		''' <param name="loanid">The loanid.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function RetrieveByKey(ByVal loanid As Integer, ByVal connectionStringName As String) As s_Loan
			Dim s_loanList As List(Of s_Loan)
			' The integer key is formatted into the criteria, so loanid 42 gives "where LoanID =
			' 42".
			s_loanList = Retrieve(String.Format("LoanID = {0}", loanid), connectionStringName)

			' Returns Nothing when no row matches. If several rows match, the first one in reader
			' order is returned.
			If s_loanList.Count = 0 Then
				RetrieveByKey = Nothing
			Else
				RetrieveByKey = s_loanList(0)
			End If
		End Function

		''' <summary>
		''' Retrieves the by key.
		''' </summary>
		''' <param name="loanid">The loanid.</param>
		Public Shared Function RetrieveByKey(ByVal loanid As Integer) As s_Loan
			 Return RetrieveByKey(loanid, String.Empty)
		End Function

		''' <summary>
		''' Builds the list.
		''' </summary>
		''' <param name="dataReader">The data reader.</param>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_Loan)
			' Each column is read by name, so the result set must include all seven columns that
			' select * is expected to return.
			Dim s_loanList As New List(Of s_Loan)
			Dim s_loan As s_Loan

			Do While dataReader.Read()

					 ' A fresh instance per row keeps list entries from sharing state. A DBNull
					 ' column is skipped, leaving that property at whatever value the s_Loan
					 ' constructor gives it.
					 s_loan = new s_Loan()

					If Not IsDBNull(dataReader("LoanID")) Then
					 s_loan.LoanID = CInt(dataReader("LoanID"))
				End If
				If Not IsDBNull(dataReader("LoanDescription")) Then
					 s_loan.LoanDescription = CStr(dataReader("LoanDescription"))
				End If
				If Not IsDBNull(dataReader("AllowanceDeductionId")) Then
					 s_loan.AllowanceDeductionId = CInt(dataReader("AllowanceDeductionId"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					 s_loan.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					 s_loan.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifyBy")) Then
					 s_loan.LastModifyBy = CInt(dataReader("LastModifyBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					 s_loan.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				s_loanList.Add(s_loan)		  
			Loop

			Return s_loanList
		End Function


		#End Region		

		#Region "ToORM"		

		''' <summary>
		''' To the list of objects.
		''' </summary>
		''' <param name="dt">The dt.</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_Loan)
			' An empty table returns Nothing, not an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then
		        Return Nothing
		    End If

		    Dim rowNumber As Integer = 0
		    Dim s_loanList As New List(Of s_Loan )
		    ' This instance serves only to obtain the property list once. The list is reused for
		    ' every row, and a new object is created for each row inside the loop.
		    Dim s_loan As New s_Loan()
		    	Dim properties As Reflection.PropertyInfo() = s_loan.GetType().GetProperties()
		    Dim row As DataRow

		    For rowNumber = 0 To dt.Rows.Count - 1
		        row = dt.Rows(rowNumber)
		        s_loan = new s_Loan()
		       For Each prop As Reflection.PropertyInfo In properties
                    ' Every public property of s_Loan needs a column with the same name in dt.
                    ' DBNull becomes Nothing, and any other value is assigned as-is through
                    ' SetValue. The column's value type must therefore be assignable to the
                    ' property type, such as an Int32 value for an integer property.
                    If row(prop.Name) Is DBNull.Value Then
                        prop.SetValue(s_loan, Nothing, Nothing)
                    Else
                        prop.SetValue(s_loan, row(prop.Name), Nothing)
                    End If
                Next
		        s_loanList.Add(s_loan)
   		 Next

    		s_loan = Nothing
    		properties = Nothing

	    Return s_loanList

		End Function

		''' <summary>
		''' To the data table.
		''' </summary>
		''' <param name="s_loanList">The s_loan list.</param>
		Public Shared Function ToDataTable(ByVal s_loanList As List(Of s_Loan)) As DataTable
			' An empty list returns Nothing. Otherwise the column layout comes from the runtime
			' type of the first element.
			If s_loanList.Count = 0 Then
		        Return Nothing
		    End If


			Dim properties As Reflection.PropertyInfo() = s_loanList(0).GetType().GetProperties()
        	Dim dt As New DataTable
        	Dim newRow As DataRow
        	For count As Integer = 0 To properties.Length - 1
            	Dim prop As Reflection.PropertyInfo = properties(count)
            	' DataColumn cannot take a Nullable type, so the underlying type is extracted from
            	' the name. For example, "System.Nullable`1[System.Int32]" is cut from '[' and
            	' stripped of brackets to give "System.Int32". Type.GetType resolves that name
            	' without throwing and ignoring case.
            	If prop.PropertyType.IsGenericType Then
                	dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
           		Else
               		dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
        		End If
        	Next

        	For count As Integer = 0 To s_loanList.Count - 1
            	Dim s_loan As s_Loan = s_loanList(count)
            	newRow = dt.NewRow()
            	For Each prop As Reflection.PropertyInfo In properties
                	' Nothing becomes DBNull.Value. A Nullable with a value is stored as its
                	' underlying value, which fits the unwrapped column type chosen above.
                	If prop.GetValue(s_loan, Nothing) Is Nothing Then
                    	newRow(prop.Name) = DBNull.Value
                	Else
                    	newRow(prop.Name) = prop.GetValue(s_loan, Nothing)
                	End If
            	Next
            	' One row is added per list element, in list order, so row indexes match list
            	' indexes.
            	dt.Rows.Add(newRow)
       	 	Next
        	newRow = Nothing
			properties = Nothing

			Return dt

		End Function
		#End Region		

	End Class
End Namespace
