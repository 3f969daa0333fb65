Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	Public Class p_AppraisalDalc
	
#Region "Insert Method" 

		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal)
			Dim AppraisalId As Integer = 0
			Insert(p_appraisal, Nothing, String.Empty, AppraisalId)
		End Sub
		
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByVal connectionStringName as String)
			Dim AppraisalId As Integer = 0
			Insert(p_appraisal, Nothing, connectionStringName, AppraisalId)
		End Sub
		
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <param name="AppraisalId">out parameter contains auto incremented primary key</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByRef AppraisalId As Integer)
			Insert(p_appraisal, Nothing, String.Empty, AppraisalId)
		End Sub
		
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <param name="AppraisalId">out parameter contains auto incremented primary key</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByVal connectionStringName As String, ByRef AppraisalId As Integer)
			Insert(p_appraisal, Nothing, connectionStringName, AppraisalId)
		End Sub
		
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <param name="AppraisalId">out parameter contains auto incremented primary key</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction, ByRef AppraisalId As Integer)
			Insert(p_appraisal, transaction, String.Empty, AppraisalId)
		End Sub
		
		
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim AppraisalId As Integer = 0
			Insert(p_appraisal, transaction, connectionStringName, AppraisalId)
		End Sub
						
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction)
			Dim AppraisalId As Integer = 0
			Insert(p_appraisal, transaction, String.Empty, AppraisalId)
		End Sub
						
		''' <summary>
		''' used to insert entity in database
		''' </summary>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <param name="AppraisalId">out parameter contains auto incremented primary key</param>
		''' <param name="p_appraisal">instance of p_Appraisal to be inserted.</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AppraisalId As Integer)
		
			Dim m_Database As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				m_Database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				m_Database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim val As Object
		
			Dim insertCommand As String = "insert into " & 
                               "p_Appraisal(" & 
                               "[Code], [Name], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy]" & 
                               ", [LastModifiedOn]" & 
						       ") values( " & 
						       "{0}" & 
						       ", {1}" & 
						       ", {2}" & 
						       ", {3}" & 
						       ", {4}" & 
						       ", {5}" & 
						       ", {6}" & 
						       ", {7}" & 
						       ", {8}" & 
						       ")" & 
						       " select scope_identity()"
			
			Dim sqlCommand As String = String.Format(insertCommand, 
                                                      m_Database.BuildParameterName("Code"), m_Database.BuildParameterName("Name"), m_Database.BuildParameterName("SeqNo"), m_Database.BuildParameterName("Remarks"), m_Database.BuildParameterName("Status"), m_Database.BuildParameterName("CreatedBy"), m_Database.BuildParameterName("CreatedOn"), m_Database.BuildParameterName("LastModifiedBy"), 
                                                      m_Database.BuildParameterName("LastModifiedOn"))
			
			cmd = m_Database.GetSqlStringCommand(sqlCommand)
            
			If Not p_appraisal.Code Is Nothing Then
				val = p_appraisal.Code
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Code"), DbType.String, val)
																							
			If Not p_appraisal.Name Is Nothing Then
				val = p_appraisal.Name
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Name"), DbType.String, val)
																							
			If Not p_appraisal.SeqNo Is Nothing Then
				val = p_appraisal.SeqNo
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("SeqNo"), DbType.Int32, val)
																							
			If Not p_appraisal.Remarks Is Nothing Then
				val = p_appraisal.Remarks
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Remarks"), DbType.String, val)
																							
			If Not p_appraisal.Status Is Nothing Then
				val = p_appraisal.Status
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Status"), DbType.Int32, val)
																							
			If Not p_appraisal.CreatedBy Is Nothing Then
				val = p_appraisal.CreatedBy
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("CreatedBy"), DbType.Int32, val)
																							
			If Not p_appraisal.CreatedOn Is Nothing AndAlso p_appraisal.CreatedOn.Value <> DateTime.MinValue Then
				val = p_appraisal.CreatedOn
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("CreatedOn"), DbType.DateTime, val)
																							
			If Not p_appraisal.LastModifiedBy Is Nothing Then
				val = p_appraisal.LastModifiedBy
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
																							
			If Not p_appraisal.LastModifiedOn Is Nothing AndAlso p_appraisal.LastModifiedOn.Value <> DateTime.MinValue Then
				val = p_appraisal.LastModifiedOn
			Else
				val = DBNull.Value
			End If
			m_Database.AddInParameter(cmd, m_Database.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)
							
			Try
				If transaction Is Nothing Then
					AppraisalId = CType(m_Database.ExecuteScalar(cmd), Integer)
				Else
			   		AppraisalId = CType(m_Database.ExecuteScalar(cmd, transaction), Integer)
				End If
				Return
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub
#End Region

#Region "Update Method"
		
		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal) As Integer
			Dim returnValue As Integer = Update(p_appraisal, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
			Return returnValue
		End Function
		
		
  		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
	 	''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Update(p_appraisal, Nothing, transaction, String.Empty)
			Return returnValue
		End Function
		
  		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
	 	''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param>
	 	''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Update(p_appraisal, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function
		
		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param> 
		''' <param name="criteria">Optional where criteria; when empty the entry is located by AppraisalId.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal, ByVal criteria As String) As Integer
			Dim returnValue As Integer = Update(p_appraisal, criteria, Nothing, String.Empty)
			Return returnValue
		End Function
		
		
  		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
	 	''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param>
	 	''' <param name="connectionStringName">connection string name used to connect to database.</param>
	 	''' <param name="criteria">Optional where criteria; when empty the entry is located by AppraisalId.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Update(p_appraisal, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function
		
		
		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param> 
	 	''' <param name="criteria">Optional where criteria; when empty the entry is located by AppraisalId.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Update(p_appraisal, criteria, transaction, String.Empty)
			Return returnValue
		End Function
		
		''' <summary>
		''' Used to update an existing entry  in p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be updated.</param> 
		''' <param name="criteria">Optional where criteria; when empty the entry is located by AppraisalId.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Update(ByVal p_appraisal As p_Appraisal, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		
			Dim m_Database As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				m_Database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				m_Database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
				
			Dim updateCommand As New StringBuilder
				
			If Not p_appraisal.Code Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("Code = {0}", m_Database.BuildParameterName("Code"))
			End If
				
			If Not p_appraisal.Name Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("Name = {0}", m_Database.BuildParameterName("Name"))
			End If
				
			If Not p_appraisal.SeqNo Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("SeqNo = {0}", m_Database.BuildParameterName("SeqNo"))
			End If
				
			If Not p_appraisal.Remarks Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("Remarks = {0}", m_Database.BuildParameterName("Remarks"))
			End If
				
			If Not p_appraisal.Status Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("Status = {0}", m_Database.BuildParameterName("Status"))
			End If
				
			If Not p_appraisal.CreatedBy Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("CreatedBy = {0}", m_Database.BuildParameterName("CreatedBy"))
			End If
				
			If Not p_appraisal.CreatedOn Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("CreatedOn = {0}", m_Database.BuildParameterName("CreatedOn"))
			End If
				
			If Not p_appraisal.LastModifiedBy Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("LastModifiedBy = {0}", m_Database.BuildParameterName("LastModifiedBy"))
			End If
				
			If Not p_appraisal.LastModifiedOn Is Nothing Then
				If Not String.IsNullOrEmpty(updateCommand.ToString()) Then
					updateCommand.Append(", ")
                End If
				updateCommand.AppendFormat("LastModifiedOn = {0}", m_Database.BuildParameterName("LastModifiedOn"))
			End If
							
			If updateCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				updateCommand.AppendFormat("  where  AppraisalId = {0}", m_Database.BuildParameterName("AppraisalId"))
			Else
				updateCommand.AppendFormat(" where {0}", criteria)
			End If
				
			updateCommand.Insert(0,"update p_Appraisal set ")
			cmd = m_Database.GetSqlStringCommand(updateCommand.ToString())
						
			If Not p_appraisal.Code Is Nothing Then
				m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Code"), DbType.String, p_appraisal.Code)
			End If
				
			If Not p_appraisal.Name Is Nothing Then
				m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Name"), DbType.String, p_appraisal.Name)
			End If
				
			If Not p_appraisal.SeqNo Is Nothing Then
				If p_appraisal.SeqNo = Int32.MinValue Then
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
				Else
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("SeqNo"), DbType.Int32, p_appraisal.SeqNo)
				End If
			End If
				
			If Not p_appraisal.Remarks Is Nothing Then
				m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Remarks"), DbType.String, p_appraisal.Remarks)
			End If
				
			If Not p_appraisal.Status Is Nothing Then
				If p_appraisal.Status = Int32.MinValue Then
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("Status"), DbType.Int32, p_appraisal.Status)
				End If
			End If
				
			If Not p_appraisal.CreatedBy Is Nothing Then
				If p_appraisal.CreatedBy = Int32.MinValue Then
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("CreatedBy"), DbType.Int32, p_appraisal.CreatedBy)
				End If
			End If
				
			If Not p_appraisal.CreatedOn Is Nothing Then
				 If p_appraisal.CreatedOn = DateTime.MinValue Then
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("CreatedOn"), DbType.DateTime, p_appraisal.CreatedOn)
				End If
			End If
				
			If Not p_appraisal.LastModifiedBy Is Nothing Then
				If p_appraisal.LastModifiedBy = Int32.MinValue Then
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_appraisal.LastModifiedBy)
				End If
			End If
				
			If Not p_appraisal.LastModifiedOn Is Nothing Then
				 If p_appraisal.LastModifiedOn = DateTime.MinValue Then
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					m_Database.AddInParameter(cmd, m_Database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_appraisal.LastModifiedOn)
				End If
			End If
							
			If String.IsNullOrEmpty(criteria) Then
				m_Database.AddInParameter(cmd, m_Database.BuildParameterName("AppraisalId"), DbType.Int32, p_appraisal.AppraisalId)
			End If
						
			Try
				If transaction Is Nothing Then
					Return m_Database.ExecuteNonQuery(cmd)
				Else
			   		Return m_Database.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Used to delete an entry from p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be deleted.</param> 
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal p_appraisal As p_Appraisal) As Integer
			Dim returnValue As Integer = Delete(p_appraisal, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
			Return returnValue
		End Function
		
		''' <summary>
		''' Used to delete an entry from p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be deleted.</param> 
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Delete(p_appraisal, Nothing, transaction, String.Empty)
			Return returnValue
		End Function
		
  		''' <summary>
		''' Used to delete an entry from p_Appraisal
		''' </summary>
	 	''' <param name="p_appraisal">Instance of p_Appraisal that has to be deleted.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal p_appraisal As p_Appraisal, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Delete(p_appraisal, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function
		
		''' <summary>
		''' Used to delete entries from p_Appraisal
		''' </summary>
		''' <param name="criteria">where criteria selecting the entries to delete.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue
		End Function
		
		
  		''' <summary>
		''' Used to delete entries from p_Appraisal
		''' </summary>
	 	''' <param name="connectionStringName">connection string name used to connect to database.</param>
	 	''' <param name="criteria">where criteria selecting the entries to delete.</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function
		
		
		''' <summary>
		''' Used to delete entries from p_Appraisal
		''' </summary>
	 	''' <param name="criteria">where criteria selecting the entries to delete.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <returns>Number of rows affected.</returns>
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue
		End Function
		
		
		''' <summary>
		''' Used to delete an entry from p_Appraisal
		''' </summary>
		''' <param name="p_appraisal">Instance of p_Appraisal that has to be deleted.</param> 
		''' <param name="criteria">Optional where criteria; when empty the entry is located by AppraisalId.</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <param name="transaction">Database tranaction object(used when this methos is called within ta transaction).</param>
		''' <remarks></remarks>
		Public Shared Function Delete(ByVal p_appraisal As p_Appraisal, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		
			Dim m_Database As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				m_Database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				m_Database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from p_Appraisal")
				
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where AppraisalId =  {0}", m_Database.BuildParameterName("AppraisalId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			Dim cmd As DbCommand = m_Database.GetSqlStringCommand(sqlCommand.ToString())
						
			If String.IsNullOrEmpty(criteria) Then
				m_Database.AddInParameter(cmd, m_Database.BuildParameterName("AppraisalId"), DbType.Int32, p_appraisal.AppraisalId)
			End If
			
			Try
				If transaction Is Nothing Then
					Return m_Database.ExecuteNonQuery(cmd)
				Else
			   		Return m_Database.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
	 	End Function

#End Region

#Region "Retreive Methods"


		''' <summary>
		''' Used to retrieve list of  p_Appraisal
		''' </summary>
		''' <param name="criteria">Optional, Can be used to specify a where criteria.</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <remarks></remarks>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName as String) As List(Of p_Appraisal)
            Dim sqlCommand As String = "select * from p_Appraisal"
			
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If

			 Dim m_Database As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				m_Database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				m_Database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dataReader As DbDataReader = Nothing
			
			Try
                dataReader = CType(m_Database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function


		''' <summary>
		''' Used to retrieve list of  p_Appraisal
		''' </summary>
		''' <remarks></remarks>
		Public Shared Function Retrieve() As List(Of p_Appraisal)
			Dim returnValue As List(Of p_Appraisal) = Retrieve(String.Empty, String.Empty)
			Return returnValue
		End Function


		''' <summary>
		''' Used to retrieve list of  p_Appraisal
		''' </summary>
		''' <param name="criteria">Optional, Can be used to specify a where criteria.</param>
		''' <remarks></remarks>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Appraisal)
			Dim returnValue As List(Of p_Appraisal) = Retrieve(criteria, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Used to retrieve  p_Appraisal
		''' </summary>
		''' <param name="appraisalid">Identity key to fetch an entry from database.</param>
		''' <param name="connectionStringName">connection string name used to connect to database.</param>
		''' <remarks></remarks>
		Public Shared Function RetrieveByKey(ByVal appraisalid As Integer, ByVal connectionStringName as String) As p_Appraisal
			Dim returnvalue = Retrieve(String.Format("AppraisalId = {0}", appraisalid), connectionStringName)
			
			If returnvalue.Count = 0 Then
				return Nothing
			Else
				Return returnvalue(0)
			End If
		End Function

		''' <summary>
		''' Used to retrieve  p_Appraisal
		''' </summary>
		''' <param name="appraisalid">Identity key to fetch an entry from database.</param>
		''' <remarks></remarks>
		Public Shared Function RetrieveByKey(ByVal appraisalid As Integer) As p_Appraisal
			Dim returnValue As p_Appraisal = RetrieveByKey(appraisalid, String.Empty)
			Return returnValue
		End Function



		''' <summary>
		''' Used internally by retrieve methods to bulid structure from datareader to obtain Entity list
		''' </summary>
		''' <param name="dataReader">datareader as result of select operation.</param>
		''' <remarks></remarks>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Appraisal)
			'create instance of generic list
			Dim returnvalue As New List(Of p_Appraisal)
			'iterate through datareader and create entity and add it to list
			Do While dataReader.Read()
			
				Dim p_appraisal As New p_Appraisal
				'AppraisalId 
				If Not IsDBNull(dataReader("AppraisalId")) Then
					p_appraisal.AppraisalId = CType(dataReader("AppraisalId"),Integer)
				End If

				'Code 
				If Not IsDBNull(dataReader("Code")) Then
					p_appraisal.Code = CType(dataReader("Code"),String)
				End If

				'Name 
				If Not IsDBNull(dataReader("Name")) Then
					p_appraisal.Name = CType(dataReader("Name"),String)
				End If

				'SeqNo 
				If Not IsDBNull(dataReader("SeqNo")) Then
					p_appraisal.SeqNo = CType(dataReader("SeqNo"),Integer)
				End If

				'Remarks 
				If Not IsDBNull(dataReader("Remarks")) Then
					p_appraisal.Remarks = CType(dataReader("Remarks"),String)
				End If

				'Status 
				If Not IsDBNull(dataReader("Status")) Then
					p_appraisal.Status = CType(dataReader("Status"),Integer)
				End If

				'CreatedBy 
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_appraisal.CreatedBy = CType(dataReader("CreatedBy"),Integer)
				End If

				'CreatedOn 
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_appraisal.CreatedOn = CType(dataReader("CreatedOn"),DateTime)
				End If

				'LastModifiedBy 
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_appraisal.LastModifiedBy = CType(dataReader("LastModifiedBy"),Integer)
				End If

				'LastModifiedOn 
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_appraisal.LastModifiedOn = CType(dataReader("LastModifiedOn"),DateTime)
				End If

				returnvalue.Add(p_appraisal)
				
			Loop		
			Return returnvalue
		End Function
		
		''' <summary>
		''' Used to convert a datatable into a list of entities
		''' </summary>
		''' <param name="dt">Datatable as result of select operation.</param>
		''' <remarks></remarks>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List (Of p_Appraisal)

			'check for no rows
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim lst_p_appraisal As New List(Of p_Appraisal)
			Dim p_appraisal As New p_Appraisal
			Dim properties () As PropertyInfo = p_appraisal.GetType().GetProperties()

			'iterate through datatable and create entity and add it to list
			Dim dr As DataRow
			For cntr As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(cntr)
				p_appraisal = New p_Appraisal
				
				For Each p as PropertyInfo In properties
					If (dr(p.Name) Is DBNull.Value) Then
						p.SetValue(p_appraisal, Nothing, Nothing)
					Else
						p.SetValue(p_appraisal,  dr(p.Name), Nothing) 
					End If
				Next
				lst_p_appraisal.Add(p_appraisal)
			Next
			p_appraisal = nothing
			properties = Nothing
			
			Return lst_p_appraisal
		End Function
#End Region

#Region "Helper Methods"

		''' <summary>
		''' Used to convert a list of entities into a datatable
		''' </summary>
		''' <param name="p_appraisalList">List of (p_Appraisal) to be converted.</param>
		''' <remarks></remarks>
		Public Shared Function ToDataTable(ByVal p_appraisalList As List(Of p_Appraisal)) As DataTable
		
			If p_appraisalList.Count = 0 then
				Return Nothing
			End If
			
			Dim properties () As PropertyInfo = p_appraisalList(0).GetType().GetProperties()

			Dim dt As New DataTable
			Dim dr As DataRow
			Dim cntr As Integer = 0
			
			'adding columns to datatable
			For cntr = 0 To properties.Length - 1
				Dim p As PropertyInfo = properties(cntr)
				If p.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[","").Replace("]",""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If 
			Next
			
			Dim p_appraisal As p_Appraisal
			'adding rows to datatable
			For cntr = 0 To p_appraisalList.Count - 1
				p_appraisal = CType(p_appraisalList(cntr), p_Appraisal)
				dr = dt.NewRow()
				
				For Each p As PropertyInfo In properties
					If (p.GetValue(p_appraisal, Nothing) Is Nothing) Then
						dr(p.Name) = DBNull.Value
					Else
						dr(p.Name) = p.GetValue(p_appraisal, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			properties = Nothing
			Return dt
		End Function
#End Region

	End Class
End Namespace
