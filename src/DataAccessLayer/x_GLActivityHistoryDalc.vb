#Region "Namespace Region"

Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

namespace DataAccessLayer

	''' <summary>
	''' A data access class for working with x_GLActivityHistory objects in the database.
	''' </summary>
    Public Class x_GLActivityHistoryDalc
	

		#Region "Insert Methods"

		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory)

			Dim GLActivityHistoryId as Integer = 0
			Insert(x_glactivityhistory, Nothing, String.Empty, GLActivityHistoryId)
			
		End Sub
		
		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='connectionStringName'>The connectionStringName to insert.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, connectionStringName As String)

			Dim GLActivityHistoryId as Integer = 0
			Insert(x_glactivityhistory, Nothing, connectionStringName, GLActivityHistoryId)
			
		End Sub
		
		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='GLActivityHistoryId'>The GLActivityHistoryId of the row inserted.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, ByRef GLActivityHistoryId as Integer)

			Insert(x_glactivityhistory, Nothing, String.Empty, GLActivityHistoryId)

		End Sub
		
		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='connectionStringName'>The connectionStringName to insert.</param>
		''' <param name='GLActivityHistoryId'>The GLActivityHistoryId of the row inserted.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, connectionStringName As String, ByRef GLActivityHistoryId as Integer)

			Insert(x_glactivityhistory, Nothing, connectionStringName, GLActivityHistoryId)

		End Sub

		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='transaction'>The Transaction to insert.</param>
		''' <param name='GLActivityHistoryId'>The GLActivityHistoryId of the inserted row.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction, ByRef GLActivityHistoryId as Integer)

			Insert(x_glactivityhistory, transaction, String.Empty, GLActivityHistoryId)

		End Sub
		
		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='transaction'>The Transaction to insert.</param>
		''' <param name='connectionStringName'>The connectionStringName to insert.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction, connectionStringName As String)

			Dim GLActivityHistoryId as Integer =0
			Insert(x_glactivityhistory, transaction, connectionStringName, GLActivityHistoryId)

		End Sub
		
		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='transaction'>The Transaction to insert.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction)

			Dim GLActivityHistoryId as Integer = 0
			Insert(x_glactivityhistory, transaction, String.Empty, GLActivityHistoryId)

		End Sub
		
		''' <summary>
		''' Inserts a new x_GLActivityHistory object into the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to insert.</param>
		''' <param name='transaction'>The Transaction to insert.</param>
		''' <param name='connectionStringName'>The connectionStringName to insert.</param>
		''' <param name='GLActivityHistoryId'>The GLActivityHistoryId of the row inserted.</param>

		Public Shared Sub Insert(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction, connectionStringName As String, ByRef GLActivityHistoryId as Integer)

			Dim db As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim o As Object
			Dim sqlCommand As New StringBuilder()

			sqlCommand.Append("insert into x_GLActivityHistory(")
			sqlCommand.Append("[OrgElementId], [AccountHeadId], [ActivityDescription], [ActivityCode], [ActivityFromDate], [ActivityUptoDate], [ActivityDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActivityDescription"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActivityCode"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActivityFromDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActivityUptoDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActivityDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")

			cmd = db.GetSqlStringCommand(sqlCommand.ToString())
			If x_glactivityhistory.OrgElementId IsNot Nothing Then
				o = x_glactivityhistory.OrgElementId
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, o)
			If x_glactivityhistory.AccountHeadId IsNot Nothing Then
				o = x_glactivityhistory.AccountHeadId
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, o)
			If x_glactivityhistory.ActivityDescription IsNot Nothing Then
				o = x_glactivityhistory.ActivityDescription
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ActivityDescription"), DbType.String, o)
			If x_glactivityhistory.ActivityCode IsNot Nothing Then
				o = x_glactivityhistory.ActivityCode
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ActivityCode"), DbType.Int32, o)
			If x_glactivityhistory.ActivityFromDate IsNot Nothing AndAlso x_glactivityhistory.ActivityFromDate.Value <> DateTime.MinValue Then
				o = x_glactivityhistory.ActivityFromDate
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ActivityFromDate"), DbType.DateTime, o)
			If x_glactivityhistory.ActivityUptoDate IsNot Nothing AndAlso x_glactivityhistory.ActivityUptoDate.Value <> DateTime.MinValue Then
				o = x_glactivityhistory.ActivityUptoDate
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ActivityUptoDate"), DbType.DateTime, o)
			If x_glactivityhistory.ActivityDate IsNot Nothing AndAlso x_glactivityhistory.ActivityDate.Value <> DateTime.MinValue Then
				o = x_glactivityhistory.ActivityDate
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ActivityDate"), DbType.DateTime, o)
			If x_glactivityhistory.CreatedBy IsNot Nothing Then
				o = x_glactivityhistory.CreatedBy
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
			If x_glactivityhistory.CreatedOn IsNot Nothing AndAlso x_glactivityhistory.CreatedOn.Value <> DateTime.MinValue Then
				o = x_glactivityhistory.CreatedOn
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
			If x_glactivityhistory.LastModifiedBy IsNot Nothing Then
				o = x_glactivityhistory.LastModifiedBy
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
			If x_glactivityhistory.LastModifiedOn IsNot Nothing AndAlso x_glactivityhistory.LastModifiedOn.Value <> DateTime.MinValue Then
				o = x_glactivityhistory.LastModifiedOn
			Else
				o = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

			Try
				If transaction Is Nothing Then
					GLActivityHistoryId = Ctype( db.ExecuteScalar(cmd), Integer)
				Else
					GLActivityHistoryId = Ctype( db.ExecuteScalar(cmd, transaction), Integer)
				End If

			Catch ex As Exception

				Throw ex

			Finally

				If transaction Is Nothing Then

					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.close
					End If

				End If
			End Try

		End Sub
	
		#End Region
		
		#Region "Update Methods"

		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory) As Integer

			Dim rowsAffected As Integer = Update(x_glactivityhistory, Nothing, Nothing, String.Empty)
			Return rowsAffected

		End Function

		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <param name='transaction'>The Transaction object to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction) As Integer

			Dim rowsAffected As Integer = Update(x_glactivityhistory, Nothing, transaction, String.Empty)
			Return rowsAffected

		End Function

		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <param name='transaction'>The Transaction object to update.</param>
		''' <param name='connectionStringName'>The connectionStringName to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim rowsAffected As Integer = Update(x_glactivityhistory, Nothing, transaction, connectionStringName)
			Return rowsAffected

		End Function

		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <param name='criteria'>The criteria to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory, criteria As String) As Integer

			Dim rowsAffected As Integer = Update(x_glactivityhistory, criteria, Nothing, String.Empty)
			Return rowsAffected

		End Function
		
		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <param name='criteria'>The criteria to update.</param>
		''' <param name='connectionStringName'>The connectionStringName to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory, criteria As String, connectionStringName As String) As Integer

			Dim rowsAffected As Integer = Update(x_glactivityhistory, criteria, Nothing, connectionStringName)
			Return rowsAffected

		End Function
		
		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <param name='criteria'>The criteria to update.</param>
		''' <param name='transaction'>The Transaction object to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory, criteria As String, transaction As DbTransaction) As Integer

			Dim rowsAffected As Integer = Update(x_glactivityhistory, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function
		
		''' <summary>
		''' Updates a x_GLActivityHistory object in the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to update.</param>
		''' <param name='criteria'>The criteria to update.</param>
		''' <param name='transaction'>The Transaction object to update.</param>
		''' <param name='connectionStringName'>The connectionStringName to update.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Update(x_glactivityhistory As x_GLActivityHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Dim db As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim updateCriteria As New StringBuilder()
			
			If x_glactivityhistory.OrgElementId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
			End If
			If x_glactivityhistory.AccountHeadId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If x_glactivityhistory.ActivityDescription IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("ActivityDescription = {0}", db.BuildParameterName("ActivityDescription"))
			End If
			If x_glactivityhistory.ActivityCode IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("ActivityCode = {0}", db.BuildParameterName("ActivityCode"))
			End If
			If x_glactivityhistory.ActivityFromDate IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("ActivityFromDate = {0}", db.BuildParameterName("ActivityFromDate"))
			End If
			If x_glactivityhistory.ActivityUptoDate IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("ActivityUptoDate = {0}", db.BuildParameterName("ActivityUptoDate"))
			End If
			If x_glactivityhistory.ActivityDate IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("ActivityDate = {0}", db.BuildParameterName("ActivityDate"))
			End If
			If x_glactivityhistory.CreatedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_glactivityhistory.CreatedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_glactivityhistory.LastModifiedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_glactivityhistory.LastModifiedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
					updateCriteria.Append(", ")
				End If
				updateCriteria.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			
			If updateCriteria.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				updateCriteria.AppendFormat("  where  GLActivityHistoryId = {0}", db.BuildParameterName("GLActivityHistoryId"))
			Else
				updateCriteria.AppendFormat(" where {0}", criteria)
			End If

			updateCriteria.Insert(0, "update x_GLActivityHistory set ")
			cmd = db.GetSqlStringCommand(updateCriteria.ToString())
			
			If x_glactivityhistory.OrgElementId IsNot Nothing Then
				If x_glactivityhistory.OrgElementId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, x_glactivityhistory.OrgElementId)
				End If
			End If
			If x_glactivityhistory.AccountHeadId IsNot Nothing Then
				If x_glactivityhistory.AccountHeadId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_glactivityhistory.AccountHeadId)
				End If
			End If
			If x_glactivityhistory.ActivityDescription IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("ActivityDescription"), DbType.String, x_glactivityhistory.ActivityDescription)
			End If
			If x_glactivityhistory.ActivityCode IsNot Nothing Then
				If x_glactivityhistory.ActivityCode.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ActivityCode"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ActivityCode"), DbType.Int32, x_glactivityhistory.ActivityCode)
				End If
			End If
			If x_glactivityhistory.ActivityFromDate IsNot Nothing Then
				If x_glactivityhistory.ActivityFromDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ActivityFromDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ActivityFromDate"), DbType.DateTime, x_glactivityhistory.ActivityFromDate)
				End If
			End If
			If x_glactivityhistory.ActivityUptoDate IsNot Nothing Then
				If x_glactivityhistory.ActivityUptoDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ActivityUptoDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ActivityUptoDate"), DbType.DateTime, x_glactivityhistory.ActivityUptoDate)
				End If
			End If
			If x_glactivityhistory.ActivityDate IsNot Nothing Then
				If x_glactivityhistory.ActivityDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ActivityDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ActivityDate"), DbType.DateTime, x_glactivityhistory.ActivityDate)
				End If
			End If
			If x_glactivityhistory.CreatedBy IsNot Nothing Then
				If x_glactivityhistory.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_glactivityhistory.CreatedBy)
				End If
			End If
			If x_glactivityhistory.CreatedOn IsNot Nothing Then
				If x_glactivityhistory.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_glactivityhistory.CreatedOn)
				End If
			End If
			If x_glactivityhistory.LastModifiedBy IsNot Nothing Then
				If x_glactivityhistory.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_glactivityhistory.LastModifiedBy)
				End If
			End If
			If x_glactivityhistory.LastModifiedOn IsNot Nothing Then
				If x_glactivityhistory.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_glactivityhistory.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("GLActivityHistoryId"), DbType.Int32, x_glactivityhistory.GLActivityHistoryId)

			End If
			Dim rowsAffected As Integer = 0

			Try

				If transaction Is Nothing Then

					rowsAffected = db.ExecuteNonQuery(cmd)

				Else

					rowsAffected = db.ExecuteNonQuery(cmd, transaction)

				End If

			Catch ex As Exception

				
				Throw ex

			Finally

		        If transaction Is Nothing Then

		            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

		                cmd.Connection.close()

		            End If

		        End If

			End Try

			Return rowsAffected

		End Function

		#End Region

		#Region "Delete Methods"

		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to delete.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(x_glactivityhistory As x_GLActivityHistory) As Integer

			Dim rowsAffected As Integer = Delete(x_glactivityhistory, Nothing, Nothing, String.Empty)
			Return rowsAffected

		End Function

		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to delete.</param>
		''' <param name='transaction'>The Transaction object to delete.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction) As Integer

			Dim rowsAffected As Integer = Delete(x_glactivityhistory, Nothing, transaction, String.Empty)
			Return rowsAffected

		End Function
		
		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to delete.</param>
		''' <param name='transaction'>The Transaction object to delete.</param>
		''' <param name='connectionStringName'>The connectionStringName to delete.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(x_glactivityhistory As x_GLActivityHistory, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim rowsAffected As Integer = Delete(x_glactivityhistory, Nothing, transaction, connectionStringName)
			Return rowsAffected

		End Function

		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='criteria'>The criteria to delete.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(criteria As String) As Integer

			Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return rowsAffected

		End Function
		
		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='criteria'>The criteria to delete.</param>
		''' <param name='connectionStringName'>The connectionStringName to delete.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

			Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return rowsAffected

		End Function
		
		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='criteria'>The criteria to delete.</param>
		''' <param name='transaction'>The Transaction object to delete.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

			Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return rowsAffected

		End Function
		
	
		''' <summary>
		''' Deletes a x_GLActivityHistory object from the database.
		''' </summary>
		''' <param name='x_glactivityhistory'>The x_GLActivityHistory to delete.</param>
		''' <param name='criteria'>The criteria to delete.</param>
		''' <param name='transaction'>The Transaction object to delete.</param>
		''' <param name='connectionStringName'>The connectionStringName to insert.</param>
		''' <returns>The number of affected rows.</returns>

		Public Shared Function Delete(x_glactivityhistory As x_GLActivityHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Dim db As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			Dim deleteCriteria As New StringBuilder()
			deleteCriteria.AppendFormat("delete from x_GLActivityHistory")
			
			If String.IsNullOrEmpty(criteria) Then
				deleteCriteria.AppendFormat(" where GLActivityHistoryId =  {0}", db.BuildParameterName("GLActivityHistoryId"))
			Else
				deleteCriteria.AppendFormat(" where {0}", criteria)
			End If
			
			cmd = db.GetSqlStringCommand(deleteCriteria.ToString())
			
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("GLActivityHistoryId"), DbType.Int32, x_glactivityhistory.GLActivityHistoryId)
				
			End If
			Dim rowsAffected As Integer = 0

			Try

				If transaction Is Nothing Then

					rowsAffected = db.ExecuteNonQuery(cmd)

				Else

					rowsAffected = db.ExecuteNonQuery(cmd, transaction)

				End If

			Catch ex As Exception

				Throw ex

			Finally

		        If transaction Is Nothing Then

		            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

		                cmd.Connection.close()

		            End If

		        End If

			End Try

			Return rowsAffected

		End Function


		#End Region
		
		#Region "Retrieve Methods"

		''' <summary>
		''' Gets a list of x_GLActivityHistory objects matching the search criteria.
		''' </summary>
		''' <param name='criteria'>The criteria.</param>
		''' <returns>A list of x_GLActivityHistory objects matching the search criteria.</returns>

		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_GLActivityHistory)

			Dim db As Database
			Dim sqlQuery As String = "select * from x_GLActivityHistory"

			If (Not String.IsNullOrEmpty(criteria)) Then
				sqlQuery += " where " + criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dataReader)

			Catch ex As Exception

				Throw ex

			Finally
				If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try

		End Function
		
		''' <summary>
		''' Gets a list of x_GLActivityHistory objects matching the search criteria.
		''' </summary>
		''' <returns>A list of x_GLActivityHistory objects matching the search criteria.</returns>

		Public Shared Function Retrieve() As List(Of x_GLActivityHistory)

			Dim x_glactivityhistoryList As List(Of x_GLActivityHistory) = Retrieve(String.Empty, String.Empty)
			Return x_glactivityhistoryList

		End Function

		''' <summary>
		''' Gets a list of x_GLActivityHistory objects matching the search criteria.
		''' </summary>
		''' <param name='criteria'>The criteria.</param>
		''' <returns>A list of x_GLActivityHistory objects matching the search criteria.</returns>

		Public Shared Function Retrieve(criteria As String) As List(Of x_GLActivityHistory)

			Dim x_glactivityhistoryList As List(Of x_GLActivityHistory) = Retrieve(criteria, String.Empty)
			Return x_glactivityhistoryList

		End Function
		
		
		''' <summary>
		''' Gets an object from the database.
		''' </summary>
		''' <returns>An object from the database.</returns>

		Public Shared Function RetrieveByKey(glactivityhistoryid As Integer, connectionStringName As String) As x_GLActivityHistory

			Dim x_glactivityhistoryList As List(Of x_GLActivityHistory) 
			
			x_glactivityhistoryList = Retrieve(string.Format("GLActivityHistoryId = {0}", glactivityhistoryid), connectionStringName)

			If x_glactivityhistoryList.Count = 0 Then

				Return Nothing

			Else

				Return x_glactivityhistoryList(0)

			End If
			
		End Function
		
		''' <summary>
		''' Gets an object from the database.
		''' </summary>
		''' <returns>An object from the database.</returns>

		Public Shared Function RetrieveByKey(glactivityhistoryid As Integer) As x_GLActivityHistory

			Dim glActivityHistory As x_GLActivityHistory = RetrieveByKey(glactivityhistoryid , String.Empty)
			Return glActivityHistory

		End Function

		#End Region
		

		#Region "BuildList Method"

		''' <summary>
		''' Builds a list of x_GLActivityHistory objects from a DbDataReader.
		''' </summary>
		''' <param name="dataReader">The DbDataReader to extract the objects from.</param>
		''' <returns>A list of x_GLActivityHistory objects.</returns>

		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_GLActivityHistory)

			Dim x_glactivityhistoryList As New List(Of x_GLActivityHistory)

			Do While dataReader.Read()

				Dim glActivityHistory As New x_GLActivityHistory()
				If Not IsDBNull(dataReader("GLActivityHistoryId")) Then
					glActivityHistory.GLActivityHistoryId = CInt(dataReader("GLActivityHistoryId"))
				End If
				If Not IsDBNull(dataReader("OrgElementId")) Then
					glActivityHistory.OrgElementId = CInt(dataReader("OrgElementId"))
				End If
				If Not IsDBNull(dataReader("AccountHeadId")) Then
					glActivityHistory.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If Not IsDBNull(dataReader("ActivityDescription")) Then
					glActivityHistory.ActivityDescription = CStr(dataReader("ActivityDescription"))
				End If
				If Not IsDBNull(dataReader("ActivityCode")) Then
					glActivityHistory.ActivityCode = CInt(dataReader("ActivityCode"))
				End If
				If Not IsDBNull(dataReader("ActivityFromDate")) Then
					glActivityHistory.ActivityFromDate = CDate(dataReader("ActivityFromDate"))
				End If
				If Not IsDBNull(dataReader("ActivityUptoDate")) Then
					glActivityHistory.ActivityUptoDate = CDate(dataReader("ActivityUptoDate"))
				End If
				If Not IsDBNull(dataReader("ActivityDate")) Then
					glActivityHistory.ActivityDate = CDate(dataReader("ActivityDate"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					glActivityHistory.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					glActivityHistory.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					glActivityHistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					glActivityHistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				x_glactivityhistoryList.Add(glActivityHistory)
			Loop
			Return x_glactivityhistoryList
		End Function
		
		#End Region


		#Region "ToListOfObjects Method"

		''' <summary>
		''' Gets a list of x_GLActivityHistory objects matching the search criteria.
		''' </summary>
		''' <param name='DataTable'>The DataTable.</param>
		''' <returns>A list of x_GLActivityHistory objects matching the search criteria.</returns>

		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_GLActivityHistory)

			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim dr As DataRow
			Dim index As Integer = 0
			Dim x_glactivityhistoryList As List(Of x_GLActivityHistory) = New List(Of x_GLActivityHistory)()
			Dim glActivityHistory As New x_GLActivityHistory()
			Dim props As PropertyInfo() = glActivityHistory.[GetType]().GetProperties()
			For index = 0 To dt.Rows.Count - 1 Step 1

				dr = dt.Rows(index)
				glActivityHistory = New x_GLActivityHistory()
				For Each pr As PropertyInfo In props

					If dr(pr.Name) Is DBNull.Value Then
						
						pr.SetValue(glActivityHistory, Nothing, Nothing)
						
					Else

						pr.SetValue(glActivityHistory, dr(pr.Name), Nothing)

					End If

				Next
				x_glactivityhistoryList.Add(glActivityHistory)

			Next
			glActivityHistory = Nothing
			props = Nothing
			Return x_glactivityhistoryList

		End Function
		
		#End Region
		

		#Region "ToDataTable Methods"

		''' <summary>
		''' Builds a datatable from a list of x_GLActivityHistory objects.
		''' </summary>
		''' <param name="x_glactivityhistoryList">The list of x_GLActivityHistory.</param>
		''' <returns>A datable constructed from the list of x_GLActivityHistory objects.</returns>

		Public Shared Function ToDataTable(x_glactivityhistoryList As List(Of x_GLActivityHistory)) As DataTable

			If x_glactivityhistoryList.Count = 0 Then
				Return Nothing
			End If

			Dim props As PropertyInfo() = x_glactivityhistoryList(0).GetType().GetProperties()

			Dim dt As New DataTable()

			Dim i As Integer = 0
			Dim pr As PropertyInfo

			While i < props.Length 
				pr = props(i)
				If pr.PropertyType.IsGenericType Then

					dt.Columns.Add(New DataColumn(pr.Name, System.Type.GetType(pr.PropertyType.ToString().Substring(pr.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

				Else

					dt.Columns.Add(New DataColumn(pr.Name, pr.PropertyType))

				End If
				i += 1
			End While
			Dim dr As DataRow
			Dim glActivityHistory As x_GLActivityHistory
			i = 0
			While i < x_glactivityhistoryList.Count 
				glActivityHistory = x_glactivityhistoryList(i)
				dr = dt.NewRow()
					Dim j As Integer = 0
				While j < props.Length

					pr = props(j)

					If pr.GetValue(glActivityHistory, Nothing) Is Nothing Then

						dr(pr.Name) = DBNull.Value

					Else

						dr(pr.Name) = pr.GetValue(glActivityHistory, Nothing)

					End If
					j += 1
				End While
				dt.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			props = Nothing
			Return dt

		End Function

		#End Region


End Class

End Namespace
