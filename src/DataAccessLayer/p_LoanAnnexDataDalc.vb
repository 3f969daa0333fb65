#Region "Imports"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

	''' <summary>
	''' This class is used to map the database table p_LoanAnnexData with the model class p_LoanAnnexData.
	''' </summary>
	Public Class p_LoanAnnexDataDalc

		#Region "Insert Methods"

		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData)
			Insert(p_loanannexdata, Nothing, String.Empty, 0)
		End Sub
		
		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, connectionStringName As String)
			Insert(p_loanannexdata, Nothing, connectionStringName, 0)
		End Sub
		
		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="LoanAnnexDataId">LoanAnnexDataId of type int. This will give the autoincrement column of the table.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, ByRef LoanAnnexDataId As Int32)
			Insert(p_loanannexdata, Nothing, String.Empty, LoanAnnexDataId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		''' <param name="LoanAnnexDataId">LoanAnnexDataId of type int. This will give the autoincrement column of the table.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, connectionStringName As String, ByRef LoanAnnexDataId As Int32)
			Insert(p_loanannexdata, Nothing, connectionStringName, LoanAnnexDataId)
		End Sub

		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="transaction">Transaction that needs to be used while inserting the record.</param>
		''' <param name="LoanAnnexDataId">LoanAnnexDataId of type int. This will give the autoincrement column of the table.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, transaction As DbTransaction, ByRef LoanAnnexDataId As Int32)
			Insert(p_loanannexdata, transaction, String.Empty, LoanAnnexDataId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="transaction">Transaction that needs to be used while inserting the record.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, transaction As DbTransaction, connectionStringName As String)
			Insert(p_loanannexdata, transaction, connectionStringName, 0)
		End Sub
		
		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="transaction">Transaction that needs to be used while inserting the record.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, transaction As DbTransaction)
			Insert(p_loanannexdata, transaction, String.Empty, 0)
		End Sub
		
		''' <summary>
		''' Inserts a record into the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be inserted.</param>
		''' <param name="transaction">Transaction that needs to be used while inserting the record.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		''' <param name="LoanAnnexDataId">LoanAnnexDataId of type int. This will give the autoincrement column of the table.</param>
		Public Shared Sub Insert(p_loanannexdata As p_LoanAnnexData, transaction As DbTransaction, connectionStringName As String, ByRef LoanAnnexDataId As Int32)
			Dim db as Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd as DbCommand
			Dim o as Object
			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into p_LoanAnnexData(")
			sqlCommand.Append("[LoanAnnexCoefficientItemId], [LoanAnnexColHeadingId], [SchemeContributorId], [ScheduleSeqNo], [LoanAnnexData], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [LoanAnnexPeriodicColId]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanAnnexCoefficientItemId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoanAnnexColHeadingId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SchemeContributorId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ScheduleSeqNo"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoanAnnexData"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoanAnnexPeriodicColId"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")
			cmd = db.GetSqlStringCommand(sqlCommand.ToString())
			If p_loanannexdata.LoanAnnexCoefficientItemId.HasValue Then
				o = p_loanannexdata.LoanAnnexCoefficientItemId
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, o)
			
			If p_loanannexdata.LoanAnnexColHeadingId.HasValue Then
				o = p_loanannexdata.LoanAnnexColHeadingId
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, o)
			
			If p_loanannexdata.SchemeContributorId.HasValue Then
				o = p_loanannexdata.SchemeContributorId
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("SchemeContributorId"), DbType.Int32, o)
			
			If p_loanannexdata.ScheduleSeqNo.HasValue Then
				o = p_loanannexdata.ScheduleSeqNo
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ScheduleSeqNo"), DbType.Int32, o)
			
			If p_loanannexdata.LoanAnnexData IsNot Nothing Then
				o = p_loanannexdata.LoanAnnexData
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexData"), DbType.String, o)
			
			If p_loanannexdata.Remarks IsNot Nothing Then
				o = p_loanannexdata.Remarks
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, o)
			
			If p_loanannexdata.CreatedBy.HasValue Then
				o = p_loanannexdata.CreatedBy
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
			
			If p_loanannexdata.CreatedOn.HasValue AndAlso p_loanannexdata.CreatedOn.Value <> DateTime.MinValue Then
				o = p_loanannexdata.CreatedOn
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
			
			If p_loanannexdata.LastModifiedBy.HasValue Then
				o = p_loanannexdata.LastModifiedBy
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
			
			If p_loanannexdata.LastModifiedOn.HasValue AndAlso p_loanannexdata.LastModifiedOn.Value <> DateTime.MinValue Then
				o = p_loanannexdata.LastModifiedOn
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
			
			If p_loanannexdata.LoanAnnexPeriodicColId.HasValue Then
				o = p_loanannexdata.LoanAnnexPeriodicColId
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, o)

			Try
				If transaction Is Nothing Then
					LoanAnnexDataId = CType(db.ExecuteScalar(cmd), Int32)
				Else
					LoanAnnexDataId = CType(db.ExecuteScalar(cmd, transaction), Int32)
				End If
			Catch ex as Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Sub
		
		#End Region

		#Region "Update Method"

		''' <summary>
		''' Updates a record in the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be updated.</param>
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData) As Integer
			Return Update(p_loanannexdata, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be updated.</param>
		''' <param name="transaction">Transaction that needs to be used while updating the record.</param>
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData, transaction As DbTransaction) As Integer
			Return Update(p_loanannexdata, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(p_loanannexdata, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Updates a record in the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be updated.</param>
		''' <param name="criteria">Criteria to be applied to the table to update the record(s). If the criteria is null, then the update will be based on the primary keys of the table.</param>
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData, criteria As String) As Integer
			Return Update(p_loanannexdata, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be updated.</param>
		''' <param name="criteria">Criteria to be applied to the table to update the record(s). If the criteria is null, then the update will be based on the primary keys of the table.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData, criteria As String, connectionStringName As String) As Integer
			Return Update(p_loanannexdata, criteria, Nothing, connectionStringName)
		End Function
		
		''' <summary>
		''' Updates a record in the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be updated.</param>
		''' <param name="criteria">Criteria to be applied to the table to update the record(s). If the criteria is null, then the update will be based on the primary keys of the table.</param>
		''' <param name="transaction">Transaction that needs to be used while updating the record.</param>
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData, criteria As String, transaction As DbTransaction) As Integer
			Return Update(p_loanannexdata, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be updated.</param>
		''' <param name="criteria">Criteria to be applied to the table to update the record(s). If the criteria is null, then the update will be based on the primary keys of the table.</param>
		''' <param name="transaction">Transaction that needs to be used while updating the record.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function Update(p_loanannexdata As P_LoanAnnexData, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db as Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd as DbCommand
			Dim sqlCommand As New StringBuilder()
			If p_loanannexdata.LoanAnnexCoefficientItemId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("LoanAnnexCoefficientItemId = {0}", db.BuildParameterName("LoanAnnexCoefficientItemId"))
			End If
			If p_loanannexdata.LoanAnnexColHeadingId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("LoanAnnexColHeadingId = {0}", db.BuildParameterName("LoanAnnexColHeadingId"))
			End If
			If p_loanannexdata.SchemeContributorId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("SchemeContributorId = {0}", db.BuildParameterName("SchemeContributorId"))
			End If
			If p_loanannexdata.ScheduleSeqNo.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("ScheduleSeqNo = {0}", db.BuildParameterName("ScheduleSeqNo"))
			End If
			If p_loanannexdata.LoanAnnexData IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("LoanAnnexData = {0}", db.BuildParameterName("LoanAnnexData"))
			End If
			If p_loanannexdata.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If p_loanannexdata.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If p_loanannexdata.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If p_loanannexdata.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If p_loanannexdata.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If p_loanannexdata.LoanAnnexPeriodicColId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("LoanAnnexPeriodicColId = {0}", db.BuildParameterName("LoanAnnexPeriodicColId"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  LoanAnnexDataId = {0}", db.BuildParameterName("LoanAnnexDataId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand.Insert(0, "update p_LoanAnnexData set ")
			
			cmd = db.GetSqlStringCommand(sqlCommand.ToString())
			
			If p_loanannexdata.LoanAnnexCoefficientItemId.HasValue Then
				If p_loanannexdata.LoanAnnexCoefficientItemId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, p_loanannexdata.LoanAnnexCoefficientItemId)
				End If
			End If
			If p_loanannexdata.LoanAnnexColHeadingId.HasValue Then
				If p_loanannexdata.LoanAnnexColHeadingId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexColHeadingId"), DbType.Int32, p_loanannexdata.LoanAnnexColHeadingId)
				End If
			End If
			If p_loanannexdata.SchemeContributorId.HasValue Then
				If p_loanannexdata.SchemeContributorId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("SchemeContributorId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("SchemeContributorId"), DbType.Int32, p_loanannexdata.SchemeContributorId)
				End If
			End If
			If p_loanannexdata.ScheduleSeqNo.HasValue Then
				If p_loanannexdata.ScheduleSeqNo.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ScheduleSeqNo"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ScheduleSeqNo"), DbType.Int32, p_loanannexdata.ScheduleSeqNo)
				End If
			End If
			If p_loanannexdata.LoanAnnexData IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexData"), DbType.String, p_loanannexdata.LoanAnnexData)
			End If
			If p_loanannexdata.Remarks IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_loanannexdata.Remarks)
			End If
			If p_loanannexdata.CreatedBy.HasValue Then
				If p_loanannexdata.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexdata.CreatedBy)
				End If
			End If
			If p_loanannexdata.CreatedOn.HasValue Then
				If p_loanannexdata.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexdata.CreatedOn)
				End If
			End If
			If p_loanannexdata.LastModifiedBy.HasValue Then
				If p_loanannexdata.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexdata.LastModifiedBy)
				End If
			End If
			If p_loanannexdata.LastModifiedOn.HasValue Then
				If p_loanannexdata.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexdata.LastModifiedOn)
				End If
			End If
			If p_loanannexdata.LoanAnnexPeriodicColId.HasValue Then
				If p_loanannexdata.LoanAnnexPeriodicColId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, p_loanannexdata.LoanAnnexPeriodicColId)
				End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexDataId"), DbType.Int32, p_loanannexdata.LoanAnnexDataId)
			End If
			
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
				
			Catch ex as Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
			
		End Function
		
		#End Region
		
		#Region "Delete Methods"

		''' <summary>
		''' Deletes a record from the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be deleted.</param>
		Public Shared Function Delete(p_loanannexdata As P_LoanAnnexData) As Integer
			Return Delete(p_loanannexdata, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a record from the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be deleted.</param>
		''' <param name="transaction">Transaction that needs to be used while deleting the record.</param>
		Public Shared Function Delete(p_loanannexdata As P_LoanAnnexData, transaction As DbTransaction) As Integer
			Return Delete(p_loanannexdata, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a record from the p_LoanAnnexData table.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be deleted.</param>
		''' <param name="transaction">Transaction that needs to be used while deleting the record.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function Delete(p_loanannexdata As P_LoanAnnexData, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(p_loanannexdata, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Deletes record(s) from the p_LoanAnnexData table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria to be applied to the table to delete the record(s). Cannot be null or empty.</param>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes record(s) from the p_LoanAnnexData table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria to be applied to the table to delete the record(s). Cannot be null or empty.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes record(s) from the p_LoanAnnexData table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria to be applied to the table to delete the record(s). Cannot be null or empty.</param>
		''' <param name="transaction">Transaction that needs to be used while deleting the record(s).</param>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes record(s) from the p_LoanAnnexData table based on the criteria.
		''' </summary>
		''' <param name="p_loanannexdata">Record of type p_LoanAnnexData to be deleted.</param>
		''' <param name="criteria">Criteria to be applied to the table to delete the record(s). If the criteria is null, then the delete will be based on the primary key of the table.</param>
		''' <param name="transaction">Transaction that needs to be used while deleting the record(s).</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function Delete(p_loanannexdata As P_LoanAnnexData, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db as Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd as DbCommand
			
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from p_LoanAnnexData")
			
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where LoanAnnexDataId =  {0}", db.BuildParameterName("LoanAnnexDataId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			cmd = db.GetSqlStringCommand(sqlCommand.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("LoanAnnexDataId"), DbType.Int32, p_loanannexdata.LoanAnnexDataId)
			End If
			
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
				
			Catch ex as Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
			
		End Function
		
		#End Region

		#Region "Select Methods"

		''' <summary>
		''' Selects record(s) from the p_LoanAnnexData table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria to be applied to the table to select the record(s). If the criteria is null, then all the records are returned from the table.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of P_LoanAnnexData)
			Dim sqlCommand as String = "select * from p_LoanAnnexData"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If
			
			Dim db as Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(dataReader)
			Catch ex as Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function
		
		''' <summary>
		''' Selects all record(s) from the p_LoanAnnexData table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of p_LoanAnnexData)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		''' <summary>
		''' Selects all record(s) from the p_LoanAnnexData table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria to be applied to the table to select the record(s). If the criteria is null, then all the records are returned from the table.</param>
		Public Shared Function Retrieve(criteria As String) As List(Of p_LoanAnnexData)
			Return Retrieve(criteria, String.Empty)
		End Function
		
		''' <summary>
		''' Selects a single record from the p_LoanAnnexData table.
		''' </summary>
		''' <param name="loanannexdataid">LoanAnnexDataId to be used to retreive the p_LoanAnnexData object.</param>
		''' <param name="connectionStringName">Connectionstring to be used to connect to the database. This name should be present in the web.config file. If none specified, the ConnectionStringName in the ConfigManager will be used.</param>
		Public Shared Function RetrieveByKey(loanannexdataid As Int32, connectionStringName As String) as p_LoanAnnexData
			Dim list as List(Of p_LoanAnnexData) = Retrieve(String.Format("LoanAnnexDataId = {0}", loanannexdataid), connectionStringName)
			If list.Count = 0 Then
				Return Nothing
			Else
				Return list(0)
			End If
		End Function
		
		''' <summary>
		''' Selects a single record from the p_LoanAnnexData table.
		''' </summary>
		''' <param name="loanannexdataid">LoanAnnexDataId to be used to retreive the p_LoanAnnexData object.</param>
		Public Shared Function RetrieveByKey(loanannexdataid As Int32) as p_LoanAnnexData

			return RetrieveByKey(loanannexdataid, String.Empty)
		End Function
		
		#End Region

		#Region "Helper Methods"
		
		''' <summary>Builds p_LoanAnnexData objects from the DbDataReader.</summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) as List(Of P_LoanAnnexData)

			Dim list As New List(Of P_LoanAnnexData)()
			Dim item As P_LoanAnnexData

			While dataReader.Read()
				
				item = New P_LoanAnnexData()

				If Not IsDBNull(dataReader("LoanAnnexDataId")) Then
					item.LoanAnnexDataId = CType(dataReader("LoanAnnexDataId"), Int32)
				End If
				If Not IsDBNull(dataReader("LoanAnnexCoefficientItemId")) Then
					item.LoanAnnexCoefficientItemId = CType(dataReader("LoanAnnexCoefficientItemId"), Int32)
				End If
				If Not IsDBNull(dataReader("LoanAnnexColHeadingId")) Then
					item.LoanAnnexColHeadingId = CType(dataReader("LoanAnnexColHeadingId"), Int32)
				End If
				If Not IsDBNull(dataReader("SchemeContributorId")) Then
					item.SchemeContributorId = CType(dataReader("SchemeContributorId"), Int32)
				End If
				If Not IsDBNull(dataReader("ScheduleSeqNo")) Then
					item.ScheduleSeqNo = CType(dataReader("ScheduleSeqNo"), Int32)
				End If
				If Not IsDBNull(dataReader("LoanAnnexData")) Then
					item.LoanAnnexData = CType(dataReader("LoanAnnexData"), String)
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					item.Remarks = CType(dataReader("Remarks"), String)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					item.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					item.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					item.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					item.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LoanAnnexPeriodicColId")) Then
					item.LoanAnnexPeriodicColId = CType(dataReader("LoanAnnexPeriodicColId"), Int32)
				End If

				list.Add(item)

			End While

			return list
			
		End Function

		''' <summary>
		''' Builds p_LoanAnnexData object from the given DataTable.
		''' </summary>
		Public Shared Function ToListOfObjects(dt as DataTable) As List(Of P_LoanAnnexData)
			If dt.Rows.Count = 0 Then
				Return Nothing
			Else
				Dim plist as List(Of P_LoanAnnexData) = New List(Of P_LoanAnnexData)()
				Dim item As P_LoanAnnexData = New P_LoanAnnexData()
				Dim pilist() As System.Reflection.PropertyInfo = item.[GetType]().GetProperties()

				dim dRow as DataRow
				For i As Integer = 0 To dt.Rows.Count - 1

					dRow = dt.Rows(i)
					item = New P_LoanAnnexData()

					For Each pi As System.Reflection.PropertyInfo In pilist

						If (dRow(pi.Name) Is DBNull.Value) Then
							pi.SetValue(item, Nothing, Nothing)
						Else
							pi.SetValue(item, dRow(pi.Name), Nothing)
						End If
					Next
					plist.Add(item)
				Next

				item = Nothing
				pilist = Nothing

				return plist
			End If
		End Function

		''' <summary>
		''' Builds DataTable from p_LoanAnnexData List.
		''' </summary>
		Public Shared Function ToDataTable(p_loanannexdataList As List(Of P_LoanAnnexData)) As DataTable

			If p_loanannexdataList.Count = 0 Then
				Return Nothing
			Else
				Dim pilist() As System.Reflection.PropertyInfo = p_loanannexdataList(0).[GetType]().GetProperties()
				Dim dt As DataTable = New DataTable()
				Dim count as Integer = 0
				While count < pilist.Length
					Dim pi As System.Reflection.PropertyInfo = pilist(count)
					
					If pi.PropertyType.IsGenericType Then
						dt.Columns.Add(New System.Data.DataColumn(pi.Name, System.Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New System.Data.DataColumn(pi.Name, pi.PropertyType))
					End If
					count += 1
				End While
				
				dim dRow as DataRow
				Dim item As P_LoanAnnexData
				count = 0
				While count < p_loanannexdataList.Count
					item = p_loanannexdataList(count)
					dRow = dt.NewRow()
					
					For Each pi As System.Reflection.PropertyInfo In pilist

						If (pi.GetValue(item, Nothing) Is Nothing) Then
							dRow(pi.Name) = DBNull.Value
						Else
							dRow(pi.Name) = pi.GetValue(item, Nothing)
						End If
					Next
					dt.Rows.Add(dRow)
					count += 1
				End While

				dRow = Nothing
				pilist = Nothing

				Return dt
			End If
		End Function

		#End Region
	End Class
End Namespace
