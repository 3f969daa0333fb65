#Region "Namespaces"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	Public Class i_DepreciationPostDalc
		#Region "Insert Methods"
	
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>		
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost)
		
			Dim DepreciationPostId As Integer = 0
			Insert(i_depreciationpost, Nothing, String.Empty, DepreciationPostId)
		
		End Sub
		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal connectionStringName As String)
		
			Dim DepreciationPostId As Integer = 0
			Insert(i_depreciationpost, Nothing, connectionStringName, DepreciationPostId)
		
		End Sub
		
		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="DepreciationPostId">DepreciationPostId of inserted record.</param>
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByRef DepreciationPostId As Integer) 
		
			Insert(i_depreciationpost, Nothing, String.Empty, DepreciationPostId)
		
		End Sub

		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		''' <param name="DepreciationPostId">DepreciationPostId of inserted record.</param>
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal connectionStringName As String, ByRef DepreciationPostId As Integer)
		
			Insert(i_depreciationpost, Nothing, connectionStringName, DepreciationPostId)
		
		End Sub
		
		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal transaction As DbTransaction)
		
			Dim DepreciationPostId As Integer = 0
			Insert(i_depreciationpost, transaction, String.Empty, DepreciationPostId)
		
		End Sub
		
		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="DepreciationPostId">DepreciationPostId of inserted record.</param>		
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal transaction As DbTransaction, ByRef DepreciationPostId As Integer)
			
			Insert(i_depreciationpost, transaction, String.Empty, DepreciationPostId)
			
		End Sub
		
		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			
			Dim DepreciationPostId As Integer = 0
			Insert(i_depreciationpost, transaction, connectionStringName, DepreciationPostId)
			
		End Sub
		
		
		''' <summary>
		''' This method Inserts a record into the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		''' <param name="DepreciationPostId">DepreciationPostId of inserted record.</param>	
		Public Shared Sub Insert(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DepreciationPostId As Integer)
		
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
			
				'get the database object from the factory
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				
			Else
			
				'get the database object from the factory
				db = DatabaseFactory.CreateDatabase(connectionStringName)
				
			End If
			Dim sqlCommand As String = "insert into i_DepreciationPost(" + "[AccountHeadId], [InventoryCategoryId], [OrgElementId], [OrgElementDepartmentId], [FinancialYearId], [DepricitionMonth], [Amount], [PostingDate]" +
			") values( {0}, {1}, {2}, {3}, {4}, {5}, {6}, {7})" +
			" select scope_identity()"
			
			'if there are any parameters, then format them using the current database parameter format.
				sqlCommand = String.Format(sqlCommand, db.BuildParameterName("AccountHeadId"), db.BuildParameterName("InventoryCategoryId"), db.BuildParameterName("OrgElementId"), db.BuildParameterName("OrgElementDepartmentId"), db.BuildParameterName("FinancialYearId"), db.BuildParameterName("DepricitionMonth"), db.BuildParameterName("Amount"), db.BuildParameterName("PostingDate"))
				
			'retrieve the sqlcommand
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand)
			
			
				
			 'Casting To Object Instead of DbType
			 Dim objAccountHeadId As Object
			 If i_depreciationpost.AccountHeadId.HasValue then
				objAccountHeadId = i_depreciationpost.AccountHeadId
			 Else
				objAccountHeadId = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objAccountHeadId)
			
			 'Casting To Object Instead of DbType
			 Dim objInventoryCategoryId As Object
			 If i_depreciationpost.InventoryCategoryId.HasValue then
				objInventoryCategoryId = i_depreciationpost.InventoryCategoryId
			 Else
				objInventoryCategoryId = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, objInventoryCategoryId)
			
			 'Casting To Object Instead of DbType
			 Dim objOrgElementId As Object
			 If i_depreciationpost.OrgElementId.HasValue then
				objOrgElementId = i_depreciationpost.OrgElementId
			 Else
				objOrgElementId = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objOrgElementId)
			
			 'Casting To Object Instead of DbType
			 Dim objOrgElementDepartmentId As Object
			 If i_depreciationpost.OrgElementDepartmentId.HasValue then
				objOrgElementDepartmentId = i_depreciationpost.OrgElementDepartmentId
			 Else
				objOrgElementDepartmentId = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, objOrgElementDepartmentId)
			
			 'Casting To Object Instead of DbType
			 Dim objFinancialYearId As Object
			 If i_depreciationpost.FinancialYearId.HasValue then
				objFinancialYearId = i_depreciationpost.FinancialYearId
			 Else
				objFinancialYearId = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, objFinancialYearId)
			
			 'Casting To Object Instead of DbType
			 Dim objDepricitionMonth As Object
			 If i_depreciationpost.DepricitionMonth.HasValue AndAlso i_depreciationpost.DepricitionMonth.Value <> DateTime.MinValue then
				objDepricitionMonth = i_depreciationpost.DepricitionMonth
			 Else
				objDepricitionMonth = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("DepricitionMonth"), DbType.DateTime, objDepricitionMonth)
			
			 'Casting To Object Instead of DbType
			 Dim objAmount As Object
			 If i_depreciationpost.Amount.HasValue then
				objAmount = i_depreciationpost.Amount
			 Else
				objAmount = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, objAmount)
			
			 'Casting To Object Instead of DbType
			 Dim objPostingDate As Object
			 If i_depreciationpost.PostingDate.HasValue AndAlso i_depreciationpost.PostingDate.Value <> DateTime.MinValue then
				objPostingDate = i_depreciationpost.PostingDate
			 Else
				objPostingDate = DBNull.Value
			 End If
			 
				db.AddInParameter(dbCommand, db.BuildParameterName("PostingDate"), DbType.DateTime, objPostingDate)
			
			
			Try
			
				' execute the command
				If transaction is Nothing Then
				
					DepreciationPostId = CInt(db.ExecuteScalar(dbCommand))
					
				Else
				
					DepreciationPostId = CInt(db.ExecuteScalar(dbCommand, transaction))
					
				End If
				
			Catch ex As Exception
			
				'rethrow the exception
				Throw ex
				
			Finally
		
				'check if the connection needs to be closed.
				If transaction is Nothing Then
				
					If Not dbCommand.Connection is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				
						dbCommand.Connection.Close()
					
					End If
					
				End If
				
			End Try
	
		End Sub


		#End Region
		
		#Region "Update Methods"
		
		''' <summary>
		''' This method updates a record in the i_DepreciationPost table. 
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be updated.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost) As Integer
			
			Return Update(i_depreciationpost, nothing, nothing, String.Empty)
			
		End Function

		
		''' <summary>
		''' This method updates a record in the i_DepreciationPost table.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be updated.</param>
		''' <param name="transaction">A Transaction object.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
			ByVal transaction As DbTransaction) As Integer
			
			Return Update(i_depreciationpost, nothing, transaction, String.Empty)
			
		End Function
		
		''' <summary>
		''' This method updates a record in the i_DepreciationPost table. 
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be updated.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
			ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			
			Return Update(i_depreciationpost, nothing, transaction, connectionStringName)
			
		End Function
		
		''' <summary>
		''' This method updates one or more records in the i_DepreciationPost table, using the 
		''' specified WHERE criteria. Only those fields that are set in the 
		''' specified i_depreciationpost object will be updated.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object containing the data to be updated.</param>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
			ByVal criteria As String) As Integer
			
			Return Update(i_depreciationpost, criteria, nothing, String.Empty)
			
		End Function
		
		''' <summary>
		''' This method updates one or more records in the i_DepreciationPost table, using the 
		''' specified WHERE criteria. Only those fields that are set in the 
		''' specified i_depreciationpost object will be updated.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object containing the data to be updated.</param>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
			 ByVal criteria As String, ByVal connectionStringName As String) As Integer
			
			Return Update(i_depreciationpost, criteria, nothing, connectionStringName)
			
		End Function
		
		
		''' <summary>
		''' This method updates one or more records in the i_DepreciationPost table, using the 
		''' specified WHERE criteria. Only those fields that are set in the 
		''' specified i_depreciationpost object will be updated.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object containing the data to be updated.</param>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="transaction">A Transaction object.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
			 ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			
			Return Update(i_depreciationpost, criteria, transaction, String.Empty)
			
		End Function
		
		''' <summary>
		''' This method updates one or more records in the i_DepreciationPost table, using the 
		''' specified WHERE criteria. Only those fields that are set in the 
		''' specified i_depreciationpost object will be updated.
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object containing the data to be updated.</param>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
			 ByVal criteria As String, ByVal transaction As DbTransaction, 
			 ByVal connectionStringName As String) As Integer
			
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
			
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				
			Else
			
				db = DatabaseFactory.CreateDatabase(connectionStringName)
				
			End If
		
			
			Dim sqlCommand As New StringBuilder()				
			If i_depreciationpost.AccountHeadId.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
				
			End If
			
			If i_depreciationpost.InventoryCategoryId.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("InventoryCategoryId = {0}", db.BuildParameterName("InventoryCategoryId"))
				
			End If
			
			If i_depreciationpost.OrgElementId.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
				
			End If
			
			If i_depreciationpost.OrgElementDepartmentId.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
				
			End If
			
			If i_depreciationpost.FinancialYearId.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
				
			End If
			
			If i_depreciationpost.DepricitionMonth.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("DepricitionMonth = {0}", db.BuildParameterName("DepricitionMonth"))
				
			End If
			
			If i_depreciationpost.Amount.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
				
			End If
			
			If i_depreciationpost.PostingDate.HasValue Then
				
				 If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				    sqlCommand.Append(", ")
		         End If
				sqlCommand.AppendFormat("PostingDate = {0}", db.BuildParameterName("PostingDate"))
				
			End If
			
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
			
				sqlCommand.AppendFormat("  where  DepreciationPostId = {0}", db.BuildParameterName("DepreciationPostId")) 
				
			Else
			
				sqlCommand.AppendFormat(" where {0}", criteria)
				
			End If
			
			sqlCommand.Insert(0, "update i_DepreciationPost set ")
				
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			
			
			If i_depreciationpost.AccountHeadId.HasValue Then
			
				If i_depreciationpost.AccountHeadId.Value = Integer.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, i_depreciationpost.AccountHeadId)
					
				End If
				
			End If
				
			If i_depreciationpost.InventoryCategoryId.HasValue Then
			
				If i_depreciationpost.InventoryCategoryId.Value = Integer.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, i_depreciationpost.InventoryCategoryId)
					
				End If
				
			End If
				
			If i_depreciationpost.OrgElementId.HasValue Then
			
				If i_depreciationpost.OrgElementId.Value = Integer.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, i_depreciationpost.OrgElementId)
					
				End If
				
			End If
				
			If i_depreciationpost.OrgElementDepartmentId.HasValue Then
			
				If i_depreciationpost.OrgElementDepartmentId.Value = Integer.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, i_depreciationpost.OrgElementDepartmentId)
					
				End If
				
			End If
				
			If i_depreciationpost.FinancialYearId.HasValue Then
			
				If i_depreciationpost.FinancialYearId.Value = Integer.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, i_depreciationpost.FinancialYearId)
					
				End If
				
			End If
				
			If i_depreciationpost.DepricitionMonth.HasValue Then
			
				If i_depreciationpost.DepricitionMonth.Value = DateTime.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("DepricitionMonth"), DbType.DateTime, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("DepricitionMonth"), DbType.DateTime, i_depreciationpost.DepricitionMonth)
					
				End If
				
			End If
				
			If i_depreciationpost.Amount.HasValue Then
			
				If i_depreciationpost.Amount.Value = Decimal.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, i_depreciationpost.Amount)
					
				End If
				
			End If
				
			If i_depreciationpost.PostingDate.HasValue Then
			
				If i_depreciationpost.PostingDate.Value = DateTime.MinValue Then
					
					db.AddInParameter(dbCommand, db.BuildParameterName("PostingDate"), DbType.DateTime, DBNull.Value)
					
				Else
					
					db.AddInParameter(dbCommand, db.BuildParameterName("PostingDate"), DbType.DateTime, i_depreciationpost.PostingDate)
					
				End If
				
			End If
				
		    

			If String.IsNullOrEmpty(criteria) Then
			
				db.AddInParameter(dbCommand, db.BuildParameterName("DepreciationPostId"), DbType.Int32, i_depreciationpost.DepreciationPostId)


			End If
			
			Try
			
				' execute the command.				
				If transaction is Nothing Then
				
					Return db.ExecuteNonQuery(dbCommand)
					
				Else
				
					Return db.ExecuteNonQuery(dbCommand,transaction)
					
				End If
		
			Catch ex As Exception
			
				' rethrow the exception
				Throw ex
				
			Finally
			
				'check if the connection needs to be closed.
				If transaction is Nothing Then
				
					If Not dbCommand.Connection is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				
						dbCommand.Connection.Close()
					
					End If
					
				End If
			
			End Try
			
		End Function
		
		
		#End Region	
		
		
		#Region "Delete Methods"
		
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be deleted.</param>
        Public Shared Overloads Function Delete(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost) As Integer
        
			Return Delete(i_depreciationpost, Nothing, Nothing, String.Empty)
        
        End Function
         
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be deleted.</param>
		''' <param name="transaction">A Transaction object.</param>
        Public Shared Overloads Function Delete(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
									ByVal transaction As DbTransaction) As Integer
        
			Return Delete(i_depreciationpost, Nothing, transaction, String.Empty)
        
        End Function
        
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be deleted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Overloads Function Delete(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, 
									ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        
			Return Delete(i_depreciationpost, Nothing, transaction, connectionStringName)
			
        End Function
        
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
        Public Shared Overloads Function Delete(ByVal criteria As String) As Integer
        
            Return Delete(nothing, criteria, nothing, string.Empty)
            
        End Function
        
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Overloads Function Delete(ByVal criteria As String, 
							ByVal connectionStringName As String) As Integer
        
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
            
        End Function
        
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="transaction">A Transaction object.</param>
        Public Shared Overloads Function Delete(
			ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        
            Return Delete(nothing, criteria, transaction, string.Empty)
            
        End Function
             
        
		''' <summary>
		''' This overloaded method delete a specific record(s) in the i_DepreciationPost table
		''' </summary>
		''' <param name="i_depreciationpost">A i_DepreciationPost object to be deleted.</param>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Overloads Function Delete(ByVal i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost, ByVal criteria As String,
									ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
			
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				
			Else
			
				db = DatabaseFactory.CreateDatabase(connectionStringName)
				
			End If
        
			Dim sqlCommand As New StringBuilder()			
			sqlCommand.AppendFormat("delete from i_DepreciationPost")
            
            
			If String.IsNullOrEmpty(criteria) Then
			
				sqlCommand.AppendFormat(" where DepreciationPostId =  {0}", db.BuildParameterName("DepreciationPostId"))
				
			Else
			
				sqlCommand.AppendFormat(" where {0}",criteria)
				
			End If
			
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			If String.IsNullOrEmpty(criteria) Then
			
				db.AddInParameter(dbCommand, db.BuildParameterName("DepreciationPostId"), DbType.Int32, i_depreciationpost.DepreciationPostId)
				
			End If
			
			Try
			
				If transaction is Nothing Then
				
					'execute the command
					Return db.ExecuteNonQuery(dbCommand)
					
				Else
				
					'execute the command
					Return db.ExecuteNonQuery(dbCommand,transaction)
					
				End If		
		
			Catch ex As Exception
			
				' rethrow the exception
				Throw ex
				
			Finally
			
				'check if the connection needs to be closed.
				If transaction is Nothing Then
				
					If Not dbCommand.Connection is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				
						dbCommand.Connection.Close()
					
					End If
					
				End If
			
			End Try
			
        End Function
        
		#End Region
		
		#Region "Retrieve Methods"
		
		''' <summary>
		''' This method retrieves records from the i_DepreciationPost table
        ''' based on the specified criteria.
		''' </summary>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Function Retrieve(ByVal criteria as String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.i_DepreciationPost)
        
			
            Dim sqlCommand As String= "select * from i_DepreciationPost"
        
            'check if criteria is null or empty
			If Not String.IsNullOrEmpty(criteria) Then
				
				sqlCommand += " where " + criteria			
				
			End If
        
		
		
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
			
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				
			Else
			
				db = DatabaseFactory.CreateDatabase(connectionStringName)
				
			End If
        
			Dim reader As DbDataReader = Nothing            
            
			Try
            
				'execute the command
				reader = CType(db.ExecuteReader(CommandType.Text,sqlCommand), DbDataReader)
				
				'parse the results
				Return BuildList(reader)
            
			Catch ex As Exception
            
				' rethrow the exception
				Throw ex
            
			Finally
				If (Not reader Is Nothing) Then
					If Not reader.IsClosed Then
						reader.Close()
					End If
				End If
			
			End Try
		
        End Function
        
        
		''' <summary>
		''' This method retrieves all records from the i_DepreciationPost table.
		''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.i_DepreciationPost)
        
            Return Retrieve(string.Empty, string.Empty)
            
        End Function
		
        ''' <summary>
		''' This method retrieves records from the i_DepreciationPost based
		''' on the specified filter criteria.
        ''' </summary>
		''' <param name="criteria">Filter criteria in the form of an SQL WHERE clause.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.i_DepreciationPost)
            
			Return Retrieve(criteria, String.Empty)
        
        End Function
         
         
        ''' <summary>
        ''' This method retrieves a single record from the i_DepreciationPost table 
        ''' based on the specified primary key value.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal depreciationpostid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.i_DepreciationPost
        
			Dim i_depreciationposts As List(Of Pelravia.Bank.Model.i_DepreciationPost) =  Retrieve(String.Format("DepreciationPostId = {0}", depreciationpostid), connectionStringName)
			
			If i_depreciationposts.Count = 0 Then
			
                Return Nothing
                
            End If
            
            Return i_depreciationposts(0) 
            
        End Function
        
		
        ''' <summary>
        ''' This method retrieves a single record from the i_DepreciationPost table 
        ''' based on the specified primary key value.
        ''' </summary>
		Public Shared Function RetrieveByKey(
            ByVal depreciationpostid As Integer) As Pelravia.Bank.Model.i_DepreciationPost
            
			return RetrieveByKey(depreciationpostid, string.Empty)
                         
        End Function
        
	
        ''' <summary>
        ''' This method builds a list of i_DepreciationPost objects
        ''' from the specified dataReader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.i_DepreciationPost)
        
			Dim i_depreciationposts As New List(Of Pelravia.Bank.Model.i_DepreciationPost)()
		  
            Do While dataReader.Read()
		  
                Dim i_depreciationpost As New Pelravia.Bank.Model.i_DepreciationPost()
				
                If Not dataReader("DepreciationPostId") Is DBNull.Value Then
                    i_depreciationpost.DepreciationPostId = CInt(dataReader("DepreciationPostId"))
                End If
                
                If Not dataReader("AccountHeadId") Is DBNull.Value Then
                    i_depreciationpost.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                
                If Not dataReader("InventoryCategoryId") Is DBNull.Value Then
                    i_depreciationpost.InventoryCategoryId = CInt(dataReader("InventoryCategoryId"))
                End If
                
                If Not dataReader("OrgElementId") Is DBNull.Value Then
                    i_depreciationpost.OrgElementId = CInt(dataReader("OrgElementId"))
                End If
                
                If Not dataReader("OrgElementDepartmentId") Is DBNull.Value Then
                    i_depreciationpost.OrgElementDepartmentId = CInt(dataReader("OrgElementDepartmentId"))
                End If
                
                If Not dataReader("FinancialYearId") Is DBNull.Value Then
                    i_depreciationpost.FinancialYearId = CInt(dataReader("FinancialYearId"))
                End If
                
                If Not dataReader("DepricitionMonth") Is DBNull.Value Then
                    i_depreciationpost.DepricitionMonth = CDate(dataReader("DepricitionMonth"))
                End If
                
                If Not dataReader("Amount") Is DBNull.Value Then
                    i_depreciationpost.Amount = CDec(dataReader("Amount"))
                End If
                
                If Not dataReader("PostingDate") Is DBNull.Value Then
                    i_depreciationpost.PostingDate = CDate(dataReader("PostingDate"))
                End If
                
                i_depreciationposts.Add(i_depreciationpost)
		  
            Loop 
		  
            Return i_depreciationposts
            
        End Function
        		
        ''' <summary>
        ''' This method maps a dataTable to a list of objects
        ''' </summary>
        Public Shared Function ToListOfObjects( dt as DataTable ) As list(Of Pelravia.Bank.Model.i_DepreciationPost)
        
		 
			Dim row As DataRow
			Dim itemCounter As Integer = 0
            
			If dt.Rows.Count = 0 Then 
				
				Return Nothing 
				
			End If
            
            Dim i_depreciationposts As New list(Of Pelravia.Bank.Model.i_DepreciationPost)
            Dim i_depreciationpost As New Pelravia.Bank.Model.i_DepreciationPost()
            
            Dim myPropertyInfo() As PropertyInfo = i_depreciationpost.GetType().GetProperties()
            
            For itemCounter = 0 To dt.Rows.Count - 1
        
                row = dt.Rows(itemCounter)
                i_depreciationpost = new Pelravia.Bank.Model.i_DepreciationPost()
             
                Dim Counter As Integer=0
                Dim info As PropertyInfo
			
                for Counter = 0 To myPropertyInfo.Length - 1
				
                    info = myPropertyInfo(Counter)
                    
                    If row(info.Name) Is DBNull.Value Then
						
                        info.SetValue(i_depreciationpost, Nothing , Nothing)
                
					Else
                        info.SetValue(i_depreciationpost, row(info.Name) , Nothing) 
                     
					End If
					
                Next
                
                i_depreciationposts.Add(i_depreciationpost)
			
			Next
            
            i_depreciationpost = Nothing
			myPropertyInfo = Nothing
            
            Return i_depreciationposts
            
        End Function
         
         ''' <summary>
        ''' This method maps a List of Objects to a table
        ''' </summary>
        Public Shared Function ToDataTable( i_depreciationpostList As list(Of Pelravia.Bank.Model.i_DepreciationPost) ) As DataTable 
         
            If i_depreciationpostList.Count = 0 Then 
                Return Nothing
            End If 
            
            
            Dim myPropertyInfo() As PropertyInfo = i_depreciationpostList(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim row As DataRow
            
            'building the columns
            Dim itemCounter As Integer = 0 
            While itemCounter < myPropertyInfo.Length
            
				Dim info As PropertyInfo = myPropertyInfo(itemCounter)
                
                If info.PropertyType.IsGenericType()  Then
    
                    dt.Columns.Add(New DataColumn(info.Name, System.Type.GetType(info.PropertyType.ToString.Substring(info.PropertyType.ToString.IndexOf("[")).Replace("[","").Replace("]",""),False,True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                
                itemCounter = itemCounter + 1
            
            End While
                        
            'now adding the rows
            itemCounter = 0
            While itemCounter < i_depreciationpostList.Count
            
				Dim i_depreciationpost As Pelravia.Bank.Model.i_DepreciationPost = i_depreciationpostList(itemCounter)
                
                row = dt.NewRow()
                Dim counter As Integer = 0
                While counter < myPropertyInfo.Length
                
					 Dim info As PropertyInfo = myPropertyInfo(counter)
					 
					 If info.GetValue(i_depreciationpost, Nothing) Is Nothing Then
						row(info.Name) = DBNull.Value
                     Else
					    row(info.Name) = info.GetValue(i_depreciationpost, Nothing)
					 End If
					 
                     counter = counter + 1
                        
				End While
                
                dt.Rows.Add(row)
                itemCounter = itemCounter + 1
			End While
			
			row = Nothing
			myPropertyInfo = Nothing
            Return dt
            
		End Function
        
		#End Region
		
	End Class
	
End Namespace
