#Region "Namespace Reference"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text 

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports TssipValue = Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' This class is used to perform different database operational tasks 
	''' of table p_LoanCaseMemberAppraisalStatus, including create, update, delete
	'''  and etc.
	''' 
	''' </summary>
	Public Class p_LoanCaseMemberAppraisalStatusDalc
	
		#Region "Constructor"

		Public Sub New()
		End Sub

		#End Region

		#Region "Create Methods"

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus)	
		
			Dim LoanCaseMemberAppraisalStatusId As Integer = 0
			Insert(p_loancasememberappraisalstatus, Nothing,String.Empty, LoanCaseMemberAppraisalStatusId)
		
		End Sub

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus,connectionStringName As String)	
		
			Dim LoanCaseMemberAppraisalStatusId As Integer = 0
			Insert(p_loancasememberappraisalstatus, Nothing,connectionStringName, LoanCaseMemberAppraisalStatusId)
		
		End Sub

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table and reurns the newly inserted identity value.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="LoanCaseMemberAppraisalStatusId">Out variable that gives the newly inserted identity value.</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus,ByRef LoanCaseMemberAppraisalStatusId As Integer) 
		
			Insert(p_loancasememberappraisalstatus, Nothing,String.Empty, LoanCaseMemberAppraisalStatusId)
		
		End Sub

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table and reurns the newly inserted identity value.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		''' <param name="LoanCaseMemberAppraisalStatusId">Out variable that gives the newly inserted identity value.</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus,connectionStringName As String,ByRef LoanCaseMemberAppraisalStatusId As Integer) 
		
			Insert(p_loancasememberappraisalstatus, Nothing,connectionStringName, LoanCaseMemberAppraisalStatusId)
		
		End Sub


		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table and reurns the newly inserted identity value.
		''' The method is also participating within the scope of given transaction.
		''' 
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="LoanCaseMemberAppraisalStatusId">Out variable that gives the newly inserted identity value.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction,ByRef LoanCaseMemberAppraisalStatusId As Integer)
			Insert(p_loancasememberappraisalstatus, transaction, String.Empty, LoanCaseMemberAppraisalStatusId)
		End Sub

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction, connectionStringName As String)
			Dim LoanCaseMemberAppraisalStatusId As Integer = 0
			Insert(p_loancasememberappraisalstatus, transaction, connectionStringName, LoanCaseMemberAppraisalStatusId)
		End Sub

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' 
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction)
			Dim LoanCaseMemberAppraisalStatusId As Integer = 0
			Insert(p_loancasememberappraisalstatus, transaction, String.Empty, LoanCaseMemberAppraisalStatusId)
		End Sub

		''' <summary>
		''' This method inserts a record into the p_LoanCaseMemberAppraisalStatus table and reurns the newly inserted identity value.
		''' The method is also participating within the scope of given transaction.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be inserted. Cannot be null.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>
		''' <param name="LoanCaseMemberAppraisalStatusId">Out variable that gives the newly inserted identity value.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Sub Insert(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction,connectionStringName As String,ByRef LoanCaseMemberAppraisalStatusId As Integer)

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(TssipValue.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim cmdText As StringBuilder = New StringBuilder
			Dim tempValue As Object					  
		
			cmdText.Append("insert into p_LoanCaseMemberAppraisalStatus(") 
			cmdText.Append("[CommitteeMemberId], [CommitteeId], [LoanCaseId], [AppraisalId], [TransactionDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [EmployeeId]")
			cmdText.Append(") values( ")
			 cmdText.AppendFormat("{0}",db.BuildParameterName("CommitteeMemberId"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("CommitteeId"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("LoanCaseId"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("AppraisalId"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("TransactionDate"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("Remarks"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("CreatedBy"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("CreatedOn"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("LastModifiedBy"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("LastModifiedOn"))
			  cmdText.AppendFormat(", {0}",db.BuildParameterName("EmployeeId"))
			cmdText.Append(")")
			
			cmdText.Append(" select scope_identity()")
					
			dbCommand = db.GetSqlStringCommand(cmdText.ToString)
		
		 If p_loancasememberappraisalstatus.CommitteeMemberId IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.CommitteeMemberId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, tempValue)   
		
		 If p_loancasememberappraisalstatus.CommitteeId IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.CommitteeId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, tempValue)   
		
		 If p_loancasememberappraisalstatus.LoanCaseId IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.LoanCaseId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, tempValue)   
		
		 If p_loancasememberappraisalstatus.AppraisalId IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.AppraisalId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, tempValue)   
		
		 If p_loancasememberappraisalstatus.TransactionDate IsNot Nothing AndAlso p_loancasememberappraisalstatus.TransactionDate.Value <> DateTime.MinValue Then
				tempValue = p_loancasememberappraisalstatus.TransactionDate
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, tempValue)   
				   
		 If p_loancasememberappraisalstatus.Remarks IsNot Nothing Then
			tempValue = p_loancasememberappraisalstatus.Remarks
		Else
			tempValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, tempValue)			
		
		 If p_loancasememberappraisalstatus.CreatedBy IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.CreatedBy
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempValue)   
		
		 If p_loancasememberappraisalstatus.CreatedOn IsNot Nothing AndAlso p_loancasememberappraisalstatus.CreatedOn.Value <> DateTime.MinValue Then
				tempValue = p_loancasememberappraisalstatus.CreatedOn
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempValue)   
		
		 If p_loancasememberappraisalstatus.LastModifiedBy IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.LastModifiedBy
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempValue)   
		
		 If p_loancasememberappraisalstatus.LastModifiedOn IsNot Nothing AndAlso p_loancasememberappraisalstatus.LastModifiedOn.Value <> DateTime.MinValue Then
				tempValue = p_loancasememberappraisalstatus.LastModifiedOn
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempValue)   
		
		 If p_loancasememberappraisalstatus.EmployeeId IsNot Nothing Then
				tempValue = p_loancasememberappraisalstatus.EmployeeId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, tempValue)   
		
			Try
				If transaction Is Nothing Then
					LoanCaseMemberAppraisalStatusId = CType(db.ExecuteScalar(dbCommand), Int32)
				Else
					LoanCaseMemberAppraisalStatusId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
				End If			
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
						
		End Sub

		#End Region

		#Region "Update Methods"

		''' <summary>
		''' This method updates a record in the p_LoanCaseMemberAppraisalStatus table.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus) As Integer		 
			Return Update(p_loancasememberappraisalstatus,Nothing,Nothing, String.Empty)			
		End Function
		
		''' <summary>
		''' This method updates a record in the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction) As Integer  
			Return Update(p_loancasememberappraisalstatus,Nothing,transaction, String.Empty)			
		End Function

		''' <summary>
		''' This method updates a record in the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(p_loancasememberappraisalstatus, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method updates record(s) in the p_LoanCaseMemberAppraisalStatus table.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		''' <param name="criteria">Condition that will be updated</param>		
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, criteria As String) As Integer	
			Return Update(p_loancasememberappraisalstatus, criteria, Nothing, String.Empty)		
		End Function

		''' <summary>
		''' This method updates record(s) in the p_LoanCaseMemberAppraisalStatus table.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		''' <param name="criteria">Condition that will be updated</param>	
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, criteria As String, connectionStringName As String) As Integer	
			Return Update(p_loancasememberappraisalstatus, criteria, Nothing, connectionStringName)		
		End Function
		
		''' <summary>
		''' This method updates record(s) in the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		''' <param name="criteria">condition that will be updated</param>		
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus,  criteria As String, transaction As DbTransaction) As Integer
			Return  Update(p_loancasememberappraisalstatus, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method updates record(s) in the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be updated. Cannot be null.</param>
		''' <param name="criteria">condition that will be updated</param>		
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Function Update(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(TssipValue.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand	 
			Dim cmdText As StringBuilder = New StringBuilder
			If p_loancasememberappraisalstatus.CommitteeMemberId IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("CommitteeMemberId = {0}",db.BuildParameterName("CommitteeMemberId"))  
			End If
	
			If p_loancasememberappraisalstatus.CommitteeId IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("CommitteeId = {0}",db.BuildParameterName("CommitteeId"))  
			End If
	
			If p_loancasememberappraisalstatus.LoanCaseId IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("LoanCaseId = {0}",db.BuildParameterName("LoanCaseId"))  
			End If
	
			If p_loancasememberappraisalstatus.AppraisalId IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("AppraisalId = {0}",db.BuildParameterName("AppraisalId"))  
			End If
	
			If p_loancasememberappraisalstatus.TransactionDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("TransactionDate = {0}",db.BuildParameterName("TransactionDate"))  
			End If
	
			If p_loancasememberappraisalstatus.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("Remarks = {0}",db.BuildParameterName("Remarks"))
			End If
			
			If p_loancasememberappraisalstatus.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("CreatedBy = {0}",db.BuildParameterName("CreatedBy"))  
			End If
	
			If p_loancasememberappraisalstatus.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("CreatedOn = {0}",db.BuildParameterName("CreatedOn"))  
			End If
	
			If p_loancasememberappraisalstatus.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("LastModifiedBy = {0}",db.BuildParameterName("LastModifiedBy"))  
			End If
	
			If p_loancasememberappraisalstatus.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("LastModifiedOn = {0}",db.BuildParameterName("LastModifiedOn"))  
			End If
	
			If p_loancasememberappraisalstatus.EmployeeId IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("EmployeeId = {0}",db.BuildParameterName("EmployeeId"))  
			End If
							
			If cmdText.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
					cmdText.AppendFormat("  where  LoanCaseMemberAppraisalStatusId = {0}", db.BuildParameterName("LoanCaseMemberAppraisalStatusId"))				
			Else
				cmdText.AppendFormat(" where {0}", criteria)			
			End If

			cmdText.Insert(0, "update p_LoanCaseMemberAppraisalStatus set ")
			dbCommand = db.GetSqlStringCommand(cmdText.ToString)			
			If p_loancasememberappraisalstatus.CommitteeMemberId IsNot Nothing Then
				If p_loancasememberappraisalstatus.CommitteeMemberId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, p_loancasememberappraisalstatus.CommitteeMemberId)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.CommitteeId IsNot Nothing Then
				If p_loancasememberappraisalstatus.CommitteeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, p_loancasememberappraisalstatus.CommitteeId)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.LoanCaseId IsNot Nothing Then
				If p_loancasememberappraisalstatus.LoanCaseId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, p_loancasememberappraisalstatus.LoanCaseId)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.AppraisalId IsNot Nothing Then
				If p_loancasememberappraisalstatus.AppraisalId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, p_loancasememberappraisalstatus.AppraisalId)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.TransactionDate IsNot Nothing Then
				If p_loancasememberappraisalstatus.TransactionDate.Value = Date.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, p_loancasememberappraisalstatus.TransactionDate)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.Remarks IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loancasememberappraisalstatus.Remarks)					
			End If
			
			If p_loancasememberappraisalstatus.CreatedBy IsNot Nothing Then
				If p_loancasememberappraisalstatus.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancasememberappraisalstatus.CreatedBy)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.CreatedOn IsNot Nothing Then
				If p_loancasememberappraisalstatus.CreatedOn.Value = Date.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancasememberappraisalstatus.CreatedOn)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.LastModifiedBy IsNot Nothing Then
				If p_loancasememberappraisalstatus.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancasememberappraisalstatus.LastModifiedBy)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.LastModifiedOn IsNot Nothing Then
				If p_loancasememberappraisalstatus.LastModifiedOn.Value = Date.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancasememberappraisalstatus.LastModifiedOn)   
				End If
			End If
			
			If p_loancasememberappraisalstatus.EmployeeId IsNot Nothing Then
				If p_loancasememberappraisalstatus.EmployeeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)   
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, p_loancasememberappraisalstatus.EmployeeId)   
				End If
			End If
				
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseMemberAppraisalStatusId"), DbType.Int32, p_loancasememberappraisalstatus.LoanCaseMemberAppraisalStatusId)
			End If
					   
			Dim results As Integer
			Try
				If transaction Is Nothing Then
					results = db.ExecuteNonQuery(dbCommand)
				Else
					results = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
			Return results
		End Function	  	

		#End Region

		#Region "Delete Methods"

		''' <summary>
		''' This method deletes a record from the p_LoanCaseMemberAppraisalStatus table.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be deleted. Cannot be null.</param>
		Public Overloads Shared Function Delete(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus) As Integer    		
			Return  Delete(p_loancasememberappraisalstatus, Nothing, Nothing, String.Empty)		
		End Function

		''' <summary>
		''' This method deletes a record from the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be deleted. Cannot be null.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Function Delete(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction) As Integer    
			Return  Delete(p_loancasememberappraisalstatus, Nothing, transaction, String.Empty)		
		End Function	
		
		''' <summary>
		''' This method deletes a record from the p_LoanCaseMemberAppraisalStatus table.      
		''' The method is also participating within the scope of given transaction.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be deleted. Cannot be null.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		Public Overloads Shared Function Delete(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, transaction As DbTransaction, connectionStringName As String) As Integer    
			Return  Delete(p_loancasememberappraisalstatus, Nothing, transaction, connectionStringName)		   
		End Function	

		''' <summary>
		''' This method deletes record(s) from the p_LoanCaseMemberAppraisalStatus table.      
		''' </summary>
		''' <param name="criteria">Condition that will be deleted</param>		
		Public Overloads Shared Function Delete(criteria As String) As Integer    		
			Return  Delete(Nothing, criteria, Nothing, String.Empty)		
		End Function

		''' <summary>
		''' This method deletes record(s) from the p_LoanCaseMemberAppraisalStatus table.   
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="criteria">Condition that will be deleted</param>		
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		Public Overloads Shared Function Delete(criteria As String, connectionStringName As String) As Integer    		
			Return  Delete(Nothing, criteria, Nothing, connectionStringName)		
		End Function

		''' <summary>
		''' This method deletes record(s) from the p_LoanCaseMemberAppraisalStatus table.
		''' The method is also participating within the scope of given transaction.
		''' </summary>
		''' <param name="criteria">Condition that will be deleted</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		Public Overloads Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer    
			Return Delete(Nothing, criteria, transaction, String.Empty) 	
		End Function

		''' <summary>
		''' This method deletes a record from the p_LoanCaseMemberAppraisalStatus table.      
		''' The method is also participating within the scope of given transaction.
		''' A connectionstring name will be passed to this method which will identify the database to be
		''' connected to.
		''' </summary>
		''' <param name="p_loancasememberappraisalstatus">Entity object that holds record to be deleted. Cannot be null.</param>
		''' <param name="transaction">Transaction object to be participated.</param>
		''' <param name="connectionStringName">Connectionstring name in the config file</param>        
		Public Overloads Shared Function Delete(p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(TssipValue.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim cmdText As StringBuilder = New StringBuilder 
			cmdText.AppendFormat("delete from p_LoanCaseMemberAppraisalStatus")

			If String.IsNullOrEmpty(criteria) Then
				cmdText.AppendFormat(" where LoanCaseMemberAppraisalStatusId =  {0}", db.BuildParameterName("LoanCaseMemberAppraisalStatusId"))   
			Else
				cmdText.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(cmdText.ToString)
		
			If String.IsNullOrEmpty(criteria) Then
	
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseMemberAppraisalStatusId"), DbType.Int32, p_loancasememberappraisalstatus.LoanCaseMemberAppraisalStatusId)   
		
			End If
					   
			Dim results As Integer
			Try
				If transaction Is Nothing Then
					results = db.ExecuteNonQuery(dbCommand)
				Else
					results = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception		
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
			Return results
		End Function  

		#End Region

		#Region "Retrieve Methods"

		Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_LoanCaseMemberAppraisalStatus)

			Dim sqlQuery As String = "select * from p_LoanCaseMemberAppraisalStatus"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(TssipValue.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				Return BuildList(dataReader)

			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try		
		End Function
		
		Public Overloads Shared Function Retrieve() As List(Of p_LoanCaseMemberAppraisalStatus)
			Return  Retrieve(String.Empty, String.Empty)			
		End Function
		
		Public Overloads Shared Function Retrieve(criteria As String) As List(Of p_LoanCaseMemberAppraisalStatus)
			Return  Retrieve(criteria, String.Empty)			
		End Function
	 
		Public Overloads Shared Function RetrieveByKey(  loancasememberappraisalstatusid As Integer, connectionStringName As String) As p_LoanCaseMemberAppraisalStatus			
			Dim p_loancasememberappraisalstatus As List(Of p_LoanCaseMemberAppraisalStatus) = Retrieve(String.Format("LoanCaseMemberAppraisalStatusId = {0}", loancasememberappraisalstatusid), connectionStringName)
			If p_loancasememberappraisalstatus.Count = 0 Then
				Return Nothing
			End If
			Return p_loancasememberappraisalstatus(0)			
		End Function

		Public Overloads Shared Function RetrieveByKey(loancasememberappraisalstatusid As Integer) As p_LoanCaseMemberAppraisalStatus			
			Return RetrieveByKey( loancasememberappraisalstatusid, String.Empty)	
		End Function

		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of p_LoanCaseMemberAppraisalStatus)
			Dim p_loancasememberappraisalstatusList As List(Of p_LoanCaseMemberAppraisalStatus) = New List(Of p_LoanCaseMemberAppraisalStatus)
			While dataReader.Read
				Dim p_loancasememberappraisalstatus As p_LoanCaseMemberAppraisalStatus = New p_LoanCaseMemberAppraisalStatus()
				If Not Convert.IsDBNull(dataReader("LoanCaseMemberAppraisalStatusId")) Then p_loancasememberappraisalstatus.LoanCaseMemberAppraisalStatusId = CInt(dataReader("LoanCaseMemberAppraisalStatusId"))
				If Not Convert.IsDBNull(dataReader("CommitteeMemberId")) Then p_loancasememberappraisalstatus.CommitteeMemberId = CInt(dataReader("CommitteeMemberId"))
				If Not Convert.IsDBNull(dataReader("CommitteeId")) Then p_loancasememberappraisalstatus.CommitteeId = CInt(dataReader("CommitteeId"))
				If Not Convert.IsDBNull(dataReader("LoanCaseId")) Then p_loancasememberappraisalstatus.LoanCaseId = CInt(dataReader("LoanCaseId"))
				If Not Convert.IsDBNull(dataReader("AppraisalId")) Then p_loancasememberappraisalstatus.AppraisalId = CInt(dataReader("AppraisalId"))
				If Not Convert.IsDBNull(dataReader("TransactionDate")) Then p_loancasememberappraisalstatus.TransactionDate = CDate(dataReader("TransactionDate"))
				If Not Convert.IsDBNull(dataReader("Remarks")) Then p_loancasememberappraisalstatus.Remarks = CStr(dataReader("Remarks"))
				If Not Convert.IsDBNull(dataReader("CreatedBy")) Then p_loancasememberappraisalstatus.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not Convert.IsDBNull(dataReader("CreatedOn")) Then p_loancasememberappraisalstatus.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then p_loancasememberappraisalstatus.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then p_loancasememberappraisalstatus.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				If Not Convert.IsDBNull(dataReader("EmployeeId")) Then p_loancasememberappraisalstatus.EmployeeId = CInt(dataReader("EmployeeId"))
				p_loancasememberappraisalstatusList.Add(p_loancasememberappraisalstatus)
			End While
			Return p_loancasememberappraisalstatusList

		End Function

		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_LoanCaseMemberAppraisalStatus)

			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim itemList As List(Of p_LoanCaseMemberAppraisalStatus) = New List(Of p_LoanCaseMemberAppraisalStatus)
			Dim tableProperties As Reflection.PropertyInfo() = (New p_LoanCaseMemberAppraisalStatus).GetType.GetProperties
			
			Dim result As p_LoanCaseMemberAppraisalStatus
  
			For rowCount As Integer = 0 To dt.Rows.Count - 1

				Dim row As DataRow = dt.Rows(rowCount)
				result = New p_LoanCaseMemberAppraisalStatus

				For Each pInfo As Reflection.PropertyInfo In tableProperties
					If row(pInfo.Name) Is DBNull.Value Then
						pInfo.SetValue(result, Nothing, Nothing)
					Else
						pInfo.SetValue(result, row(pInfo.Name), Nothing)
					End If
				Next

				itemList.Add(result)

			Next

			result = Nothing
			tableProperties = Nothing
			Return itemList

		End Function


		Public Shared Function ToDataTable(p_loancasememberappraisalstatusList As List(Of p_LoanCaseMemberAppraisalStatus)) As DataTable

			If p_loancasememberappraisalstatusList.Count = 0 Then
				Return Nothing
			End If

			Dim tableProperties As Reflection.PropertyInfo() = p_loancasememberappraisalstatusList(0).GetType.GetProperties

			Dim outputDT As DataTable = New DataTable
			Dim dr As DataRow

			Dim counter As Integer = 0

			While counter < tableProperties.Length

				Dim pInfo As Reflection.PropertyInfo = tableProperties(counter)

				'Handle nullable type 
				If pInfo.PropertyType.IsGenericType Then
					outputDT.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString.Substring(pInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					outputDT.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
				End If
				counter += 1

			End While

			counter = 0
			While counter < p_loancasememberappraisalstatusList.Count

				Dim curp_LoanCaseMemberAppraisalStatus As p_LoanCaseMemberAppraisalStatus = p_loancasememberappraisalstatusList(counter)
				dr = outputDT.NewRow

				For Each pInfo As Reflection.PropertyInfo In tableProperties
					If pInfo.GetValue(curp_LoanCaseMemberAppraisalStatus, Nothing) Is Nothing Then
						dr(pInfo.Name) = DBNull.Value
					Else
						dr(pInfo.Name) = pInfo.GetValue(curp_LoanCaseMemberAppraisalStatus, Nothing)
					End If
				Next

				outputDT.Rows.Add(dr)
				counter += 1

			End While

			dr = Nothing
			tableProperties = Nothing

			Return outputDT

		End Function


		#End Region

	End Class
End Namespace
