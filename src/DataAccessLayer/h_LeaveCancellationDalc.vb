#Region "NameSpace"


Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System
Imports System.Reflection
#End Region

Namespace DataAccessLayer
	Public Class h_LeaveCancellationDalc

		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation)

			Dim LeaveCancellationId As Integer = 0
			Insert(h_leavecancellation, DirectCast(Nothing, DbTransaction), String.Empty, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByVal connectionStringName As String)

			Dim LeaveCancellationId As Integer = 0
			Insert(h_leavecancellation, DirectCast(Nothing, DbTransaction), connectionStringName, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name="LeaveCancellationId">OUT: identity of record.</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByRef LeaveCancellationId As Integer)

			Insert(h_leavecancellation, DirectCast(Nothing, DbTransaction), String.Empty, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name="LeaveCancellationId">OUT: identity of record.</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByVal connectionStringName As String, ByRef LeaveCancellationId As Integer)

			Insert(h_leavecancellation, DirectCast(Nothing, DbTransaction), connectionStringName, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name="LeaveCancellationId">OUT: identity of record.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction, ByRef LeaveCancellationId As Integer)

			Insert(h_leavecancellation, transaction, String.Empty, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

			Dim LeaveCancellationId As Integer = 0
			Insert(h_leavecancellation, transaction, connectionStringName, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction)

			Dim LeaveCancellationId As Integer = 0
			Insert(h_leavecancellation, transaction, String.Empty, LeaveCancellationId)

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Inserts a record into the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to insert.</param>
		'<param name="LeaveCancellationId">OUT: identity of record.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Sub Insert(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LeaveCancellationId As Integer)


			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand
			Dim sqlQuery As StringBuilder
			Dim insertParam As Object
			sqlQuery = New StringBuilder()

			sqlQuery.Append("insert into h_LeaveCancellation(")

			sqlQuery.Append("[LeaveApplicationId], [FromDate], [ToDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")

			sqlQuery.AppendFormat("{0}", db.BuildParameterName("LeaveApplicationId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			sqlQuery.Append(" select scope_identity()")
			command = db.GetSqlStringCommand(sqlQuery.ToString())

			If h_leavecancellation.LeaveApplicationId IsNot Nothing Then
				insertParam = h_leavecancellation.LeaveApplicationId
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LeaveApplicationId"), DbType.Int32, insertParam)
			If h_leavecancellation.FromDate IsNot Nothing AndAlso h_leavecancellation.FromDate.Value <> DateTime.MinValue Then
				insertParam = h_leavecancellation.FromDate
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, insertParam)
			If h_leavecancellation.ToDate IsNot Nothing AndAlso h_leavecancellation.ToDate.Value <> DateTime.MinValue Then
				insertParam = h_leavecancellation.ToDate
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, insertParam)
			If h_leavecancellation.Remarks IsNot Nothing Then
				insertParam = h_leavecancellation.Remarks
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, insertParam)
			If h_leavecancellation.CreatedBy IsNot Nothing Then
				insertParam = h_leavecancellation.CreatedBy
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, insertParam)
			If h_leavecancellation.CreatedOn IsNot Nothing AndAlso h_leavecancellation.CreatedOn.Value <> DateTime.MinValue Then
				insertParam = h_leavecancellation.CreatedOn
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, insertParam)
			If h_leavecancellation.LastModifiedBy IsNot Nothing Then
				insertParam = h_leavecancellation.LastModifiedBy
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, insertParam)
			If h_leavecancellation.LastModifiedOn IsNot Nothing AndAlso h_leavecancellation.LastModifiedOn.Value <> DateTime.MinValue Then
				insertParam = h_leavecancellation.LastModifiedOn
			Else
				insertParam = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, insertParam)
			Try
				If transaction Is Nothing Then
					LeaveCancellationId = CInt(db.ExecuteScalar(command))
				Else
					LeaveCancellationId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try

		End Sub
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation) As Integer

			Return Update(h_leavecancellation, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction) As Integer

			Return Update(h_leavecancellation, Nothing, transaction, String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Update(h_leavecancellation, Nothing, transaction, connectionStringName)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'<param name='criteria'>The criteria or the filter to use in the Update</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation, ByVal criteria As String) As Integer

			Return Update(h_leavecancellation, criteria, DirectCast(Nothing, DbTransaction), String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'<param name='criteria'>The criteria or the filter to use in the Update</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Update(h_leavecancellation, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'<param name='criteria'>The criteria or the filter to use in the Update</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Update(h_leavecancellation, criteria, transaction, String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Updates a record in the h_LeaveCancellation table.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to update.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'<param name='criteria'>The criteria or the filter to use in the Update</param>
		'*******************************************************************************
		Public Shared Function Update(ByVal h_leavecancellation As h_LeaveCancellation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' build a generic field spec for updating
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand

			Dim updateFields As StringBuilder = New StringBuilder()

			If h_leavecancellation.LeaveApplicationId IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("LeaveApplicationId = {0}", db.BuildParameterName("LeaveApplicationId"))
			End If
			If h_leavecancellation.FromDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
			End If
			If h_leavecancellation.ToDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
			End If
			If h_leavecancellation.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If h_leavecancellation.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If h_leavecancellation.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If h_leavecancellation.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If h_leavecancellation.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If updateFields.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				updateFields.AppendFormat("  where  LeaveCancellationId = {0}", db.BuildParameterName("LeaveCancellationId"))
			Else
				updateFields.AppendFormat(" where {0}", criteria)
			End If

			updateFields.Insert(0, "update h_LeaveCancellation set ")
			command = db.GetSqlStringCommand(updateFields.ToString())
			If h_leavecancellation.LeaveApplicationId IsNot Nothing Then
				If h_leavecancellation.LeaveApplicationId.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LeaveApplicationId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LeaveApplicationId"), DbType.Int32, h_leavecancellation.LeaveApplicationId)
				End If
			End If
			If h_leavecancellation.FromDate IsNot Nothing Then
				If h_leavecancellation.FromDate.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, h_leavecancellation.FromDate)
				End If
			End If
			If h_leavecancellation.ToDate IsNot Nothing Then
				If h_leavecancellation.ToDate.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, h_leavecancellation.ToDate)
				End If
			End If
			If h_leavecancellation.Remarks IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, h_leavecancellation.Remarks)
			End If
			If h_leavecancellation.CreatedBy IsNot Nothing Then
				If h_leavecancellation.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, h_leavecancellation.CreatedBy)
				End If
			End If
			If h_leavecancellation.CreatedOn IsNot Nothing Then
				If h_leavecancellation.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_leavecancellation.CreatedOn)
				End If
			End If
			If h_leavecancellation.LastModifiedBy IsNot Nothing Then
				If h_leavecancellation.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_leavecancellation.LastModifiedBy)
				End If
			End If
			If h_leavecancellation.LastModifiedOn IsNot Nothing Then
				If h_leavecancellation.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_leavecancellation.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("LeaveCancellationId"), DbType.Int32, h_leavecancellation.LeaveCancellationId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes a record from the h_LeaveCancellation table by its primary key.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to delete.</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal h_leavecancellation As h_LeaveCancellation) As Integer

			Return Delete(h_leavecancellation, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes a record from the h_LeaveCancellation table by its primary key.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to delete.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction) As Integer

			Return Delete(h_leavecancellation, Nothing, transaction, String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes a record from the h_LeaveCancellation table by its primary key.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to delete.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal h_leavecancellation As h_LeaveCancellation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Return Delete(h_leavecancellation, Nothing, transaction, connectionStringName)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes the records from the h_LeaveCancellation table that match a criteria.
		'</summary>
		'<param name='criteria'>The criteria or the filter to use in the Delete</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal criteria As String) As Integer

			Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes the records from the h_LeaveCancellation table that match a criteria.
		'</summary>
		'<param name='criteria'>The criteria or the filter to use in the Delete</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes the records from the h_LeaveCancellation table that match a criteria.
		'</summary>
		'<param name='criteria'>The criteria or the filter to use in the Delete</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Return Delete(Nothing, criteria, transaction, String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Deletes records from the h_LeaveCancellation table by primary key or by a criteria.
		'</summary>
		'<param name="h_leavecancellation">h_LeaveCancellation to delete.</param>
		'<param name='transaction'>The tranaction in whose scope this method would execute</param>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'<param name='criteria'>The criteria or the filter to use in the Delete</param>
		'*******************************************************************************
		Public Shared Function Delete(ByVal h_leavecancellation As h_LeaveCancellation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim sqlQuery As StringBuilder
			Dim db As Database

			Dim command As DbCommand

			' create a database instance
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' build query
			sqlQuery = New StringBuilder()

			sqlQuery.AppendFormat("delete from h_LeaveCancellation")
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where LeaveCancellationId =  {0}", db.BuildParameterName("LeaveCancellationId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' create command object
			command = db.GetSqlStringCommand(sqlQuery.ToString())

			' set parameters
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("LeaveCancellationId"), DbType.Int32, h_leavecancellation.LeaveCancellationId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch e As Exception
				Throw e
			Finally
				If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End Try

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Selects the set of records from the h_LeaveCancellation table based on a criteria.
		'</summary>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'<param name='criteria'>The criteria or the filter to use in the Retrieve</param>
		'*******************************************************************************
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_LeaveCancellation)

			Dim sqlQuery As String = "select * from h_LeaveCancellation"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " + criteria
			End If

			' create a database instance
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As System.Data.Common.DbDataReader = Nothing
			Try
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), System.Data.Common.DbDataReader)
				Return BuildList(dataReader)
			Catch e As Exception
				Throw e
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try


		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Selects all records from the h_LeaveCancellation table.
		'</summary>
		'*******************************************************************************
		Public Shared Function Retrieve() As List(Of h_LeaveCancellation)

			Return Retrieve(String.Empty, String.Empty)
		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Selects the set of records from the h_LeaveCancellation table based on a criteria.
		'</summary>
		'<param name='criteria'>The criteria or the filter to use in the Retrieve</param>
		'*******************************************************************************
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_LeaveCancellation)

			Return Retrieve(criteria, String.Empty)
		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Selects a single record from the h_LeaveCancellation table.
		'</summary>
		'<param name='connectionStringName'>Name of connection string from config file to use.</param>
		'<param name='leavecancellationid'></param>
		'*******************************************************************************
		Public Shared Function RetrieveByKey(ByVal leavecancellationid As Integer, ByVal connectionStringName As String) As h_LeaveCancellation

			Dim tempList As List(Of h_LeaveCancellation) = Retrieve(String.Format("LeaveCancellationId = {0}", leavecancellationid), connectionStringName)
			If tempList.Count = 0 Then
				Return Nothing
			End If

			Return tempList(0)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Selects a single record from the h_LeaveCancellation table.
		'</summary>
		'<param name='leavecancellationid'></param>
		'*******************************************************************************
		Public Shared Function RetrieveByKey(ByVal leavecancellationid As Integer) As h_LeaveCancellation

			Return RetrieveByKey(leavecancellationid, String.Empty)

		End Function
		'*******************************************************************************
		'<summary>
		'	Purpose:
		'		Builds a list of h_LeaveCancellation objects from a supplied DbDataReader.
		'</summary>
		'<param name='dataReader'>The DbDataReader to process.</param>
		'*******************************************************************************
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_LeaveCancellation)

			Dim tempList As List(Of h_LeaveCancellation) = New List(Of h_LeaveCancellation)

			Dim leaveCancellation As h_LeaveCancellation

			While dataReader.Read()
				leaveCancellation = New h_LeaveCancellation()

				If Not IsDBNull(dataReader("LeaveCancellationId")) Then
					leaveCancellation.LeaveCancellationId = CInt(dataReader("LeaveCancellationId"))
				End If
				If Not IsDBNull(dataReader("LeaveApplicationId")) Then
					leaveCancellation.LeaveApplicationId = CInt(dataReader("LeaveApplicationId"))
				End If
				If Not IsDBNull(dataReader("FromDate")) Then
					leaveCancellation.FromDate = CDate(dataReader("FromDate"))
				End If
				If Not IsDBNull(dataReader("ToDate")) Then
					leaveCancellation.ToDate = CDate(dataReader("ToDate"))
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					leaveCancellation.Remarks = CStr(dataReader("Remarks"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					leaveCancellation.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					leaveCancellation.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					leaveCancellation.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					leaveCancellation.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				tempList.Add(leaveCancellation)

			End While

			Return tempList

		End Function
    '*******************************************************************************
    '<summary>
	' This function converts a DataTable to a List of h_LeaveCancellation objects.
	' It returns Nothing when the DataTable has no rows.
    '</summary>
    '<param name='dt'></param>
    '*******************************************************************************
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of h_LeaveCancellation)
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim h_leavecancellationList As List(Of h_LeaveCancellation) = New List(Of h_LeaveCancellation)()
			Dim leaveCancellation As h_LeaveCancellation = New h_LeaveCancellation()
			Dim currentRow As DataRow
			Dim properties As PropertyInfo() = leaveCancellation.[GetType]().GetProperties()
			For Each row As DataRow In dt.Rows
				currentRow = row

				leaveCancellation = New h_LeaveCancellation()
    
					For Each info As PropertyInfo In properties
                        If currentRow(info.Name) Is DBNull.Value Then
                            info.SetValue((leaveCancellation), Nothing, Nothing)
                        Else
                            info.SetValue((leaveCancellation), currentRow(info.Name), Nothing)
                        End If
                     Next
				h_leavecancellationList.Add(leaveCancellation)
			Next
			leaveCancellation = Nothing
			properties = Nothing
			Return h_leavecancellationList
		End If

    End Function
    '*******************************************************************************
    '<summary>
    '	Purpose:
    '		Converts a List collection of h_LeaveCancellation Entity Collection to DataTable
    '</summary>
    '<param name='h_leavecancellationList'></param>
    '*******************************************************************************
    Public Shared Function ToDataTable(ByVal h_leavecancellationList As List(Of h_LeaveCancellation)) As System.Data.DataTable
        If h_leavecancellationList.Count = 0 Then
            Return Nothing
        End If
        Dim properties As PropertyInfo() = h_leavecancellationList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim i As Integer = 0
        While i < properties.Length
            Dim info As PropertyInfo = properties(i)
            If info.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
            i = i + 1
        End While

        Dim newRow As DataRow

		Dim leaveCancellation As h_LeaveCancellation

        Dim ij As Integer = 0
        While ij < h_leavecancellationList.Count
			leaveCancellation = h_leavecancellationList(ij)
            newRow = dt.NewRow()


			For Each info As PropertyInfo In properties
				If info.GetValue((leaveCancellation), Nothing) Is Nothing Then
					newRow(info.Name) = DBNull.Value
				Else
					newRow(info.Name) = info.GetValue((leaveCancellation), Nothing)
				End If
			Next
            dt.Rows.Add(newRow)
            ij = ij + 1
        End While
        newRow = Nothing
        properties = Nothing
        Return dt
    End Function


	End Class
End Namespace
