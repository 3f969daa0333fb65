Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	Public Class t_TrainingAttendanceDalc

#Region "Methods"

#Region " Insert Method "

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance)
			Dim TrainingAttendanceId As Integer=0
			Insert(t_trainingattendance, Nothing, String.Empty, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByVal connectionStringName As String)
			Dim TrainingAttendanceId As Integer=0
			Insert(t_trainingattendance, Nothing, connectionStringName, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="TrainingAttendanceId">The TrainingAttendanceId as Integer.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByRef TrainingAttendanceId As Integer)
			Insert(t_trainingattendance, Nothing, String.Empty, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="TrainingAttendanceId">The TrainingAttendanceId as Integer.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByVal connectionStringName As String, ByRef TrainingAttendanceId As Integer)
			Insert(t_trainingattendance, Nothing, connectionStringName, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="TrainingAttendanceId">The TrainingAttendanceId as Integer.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction, ByRef TrainingAttendanceId As Integer)
			Insert(t_trainingattendance, transaction, String.Empty, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim TrainingAttendanceId As Integer=0
			Insert(t_trainingattendance, transaction, connectionStringName, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction)
			Dim TrainingAttendanceId As Integer=0
			Insert(t_trainingattendance, transaction, String.Empty, TrainingAttendanceId)
		End Sub

		''' <summary>
		''' This method uses to add t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		''' <param name="TrainingAttendanceId">The TrainingAttendanceId as Integer.</param>
		Public Shared Sub Insert(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TrainingAttendanceId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim parameterValue As Object
			Dim commandText As New StringBuilder()
			commandText.Append("insert into t_TrainingAttendance(")
			commandText.Append("[TrainingNominationId], [AttendanceDate], [IsPresent], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			commandText.Append(") values( ")
			commandText.AppendFormat("{0}", db.BuildParameterName("TrainingNominationId"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("AttendanceDate"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("IsPresent"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			commandText.Append(")")
			commandText.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(commandText.ToString())

			If (t_trainingattendance.TrainingNominationId IsNot Nothing) Then
				parameterValue = t_trainingattendance.TrainingNominationId
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, parameterValue)

			If (t_trainingattendance.AttendanceDate IsNot Nothing AndAlso t_trainingattendance.AttendanceDate.Value <> DateTime.MinValue) Then
				parameterValue = t_trainingattendance.AttendanceDate
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AttendanceDate"), DbType.DateTime, parameterValue)

			If (t_trainingattendance.IsPresent IsNot Nothing) Then
				parameterValue = t_trainingattendance.IsPresent
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsPresent"), DbType.Boolean, parameterValue)

			If (t_trainingattendance.Remarks IsNot Nothing) Then
				parameterValue = t_trainingattendance.Remarks
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, parameterValue)

			If (t_trainingattendance.CreatedBy IsNot Nothing) Then
				parameterValue = t_trainingattendance.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

			If (t_trainingattendance.CreatedOn IsNot Nothing AndAlso t_trainingattendance.CreatedOn.Value <> DateTime.MinValue) Then
				parameterValue = t_trainingattendance.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

			If (t_trainingattendance.LastModifiedBy IsNot Nothing) Then
				parameterValue = t_trainingattendance.LastModifiedBy
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

			If (t_trainingattendance.LastModifiedOn IsNot Nothing AndAlso t_trainingattendance.LastModifiedOn.Value <> DateTime.MinValue) Then
				parameterValue = t_trainingattendance.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

			Try
				If (transaction Is Nothing) Then
					TrainingAttendanceId = db.ExecuteScalar(dbCommand)
				Else
					TrainingAttendanceId = db.ExecuteScalar(dbCommand, transaction)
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

#Region " Update Method "

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance) As Integer
			Return Update(t_trainingattendance, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction) As Integer
			Return Update(t_trainingattendance, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(t_trainingattendance, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance, ByVal criteria As String) As Integer
			Return Update(t_trainingattendance, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(t_trainingattendance, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(t_trainingattendance, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method uses to update t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		''' <returns>Returns the number of rows affected.</returns>
		Public Shared Function Update(ByVal t_trainingattendance As t_TrainingAttendance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim CommandText_fields As New StringBuilder()

			If t_trainingattendance.TrainingNominationId IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("TrainingNominationId = {0}", db.BuildParameterName("TrainingNominationId"))
			End If
			If t_trainingattendance.AttendanceDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("AttendanceDate = {0}", db.BuildParameterName("AttendanceDate"))
			End If
			If t_trainingattendance.IsPresent IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("IsPresent = {0}", db.BuildParameterName("IsPresent"))
			End If
			If t_trainingattendance.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If t_trainingattendance.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If t_trainingattendance.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If t_trainingattendance.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If t_trainingattendance.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(CommandText_fields.ToString()) Then
					CommandText_fields.Append(", ")
				End If
				CommandText_fields.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If CommandText_fields.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				CommandText_fields.AppendFormat("  where  TrainingAttendanceId = {0}", db.BuildParameterName("TrainingAttendanceId"))
			Else
				CommandText_fields.AppendFormat(" where {0}", criteria)
			End If
			CommandText_fields.Insert(0, "update t_TrainingAttendance set ")

			sqlCommand = db.GetSqlStringCommand(CommandText_fields.ToString())

			If t_trainingattendance.TrainingNominationId IsNot Nothing Then
				If t_trainingattendance.TrainingNominationId.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, t_trainingattendance.TrainingNominationId)
				End If
			End If

			If t_trainingattendance.AttendanceDate IsNot Nothing Then
				If t_trainingattendance.AttendanceDate.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AttendanceDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AttendanceDate"), DbType.DateTime, t_trainingattendance.AttendanceDate)
				End If
			End If

			If t_trainingattendance.IsPresent IsNot Nothing Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("IsPresent"), DbType.Boolean, t_trainingattendance.IsPresent)
			End If

			If t_trainingattendance.Remarks IsNot Nothing Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, t_trainingattendance.Remarks)
			End If

			If t_trainingattendance.CreatedBy IsNot Nothing Then
				If t_trainingattendance.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_trainingattendance.CreatedBy)
				End If
			End If

			If t_trainingattendance.CreatedOn IsNot Nothing Then
				If t_trainingattendance.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_trainingattendance.CreatedOn)
				End If
			End If

			If t_trainingattendance.LastModifiedBy IsNot Nothing Then
				If t_trainingattendance.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_trainingattendance.LastModifiedBy)
				End If
			End If

			If t_trainingattendance.LastModifiedOn IsNot Nothing Then
				If t_trainingattendance.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_trainingattendance.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingAttendanceId"), DbType.Int32, t_trainingattendance.TrainingAttendanceId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(sqlCommand)
				Else
					Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region " Delete Method "
		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		Public Shared Function Delete(ByVal t_trainingattendance As t_TrainingAttendance) As Integer
			Return Delete(t_trainingattendance, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		Public Shared Function Delete(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction) As Integer
			Return Delete(t_trainingattendance, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		Public Shared Function Delete(ByVal t_trainingattendance As t_TrainingAttendance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(t_trainingattendance, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="criteria">The criteria as WhereClause.</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method uses to delete t_TrainingAttendance to the database.
		''' </summary>
		''' <param name="t_trainingattendance">The Object as t_TrainingAttendance.</param>
		''' <param name="criteria">The criteria as WhereClause.</param>
		''' <param name="connectionStringName">The connection string the data layer must use.</param>
		''' <param name="transaction">The DBTransaction object.</param>
		''' <returns>Integer value.</returns>
		Public Shared Function Delete(ByVal t_trainingattendance As t_TrainingAttendance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim rowsAffected As Integer
			Dim CommandText_fields As New StringBuilder()
			CommandText_fields.AppendFormat("delete from t_TrainingAttendance")
			If String.IsNullOrEmpty(criteria) Then
				CommandText_fields.AppendFormat(" where TrainingAttendanceId =  {0}", db.BuildParameterName("TrainingAttendanceId"))
			Else
				CommandText_fields.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = db.GetSqlStringCommand(CommandText_fields.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("TrainingAttendanceId"), DbType.Int32, t_trainingattendance.TrainingAttendanceId)
			End If

			Try
				If (transaction Is Nothing) Then
					rowsAffected = db.ExecuteNonQuery(sqlCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try
			Return rowsAffected
		End Function

#End Region

#Region " Retrieve Method "

		''' <summary>
		''' This method uses to get the List of t_TrainingAttendance.
		''' </summary>
		''' <param name="criteria">It is a where clause for Retrieve Method.</param>
		''' <param name="connectionStringName">It is a connection string for current transaction.</param>
		''' <returns>It Returns the Object List of t_TrainingAttendance.</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_TrainingAttendance)
			Dim sqlQuery As String = "select * from t_TrainingAttendance"
			Dim db As Database
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " + criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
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

		''' <summary>
		''' This method uses to get the List of t_TrainingAttendance.
		''' </summary>
		''' <returns>It Returns the Object List of t_TrainingAttendance.</returns>
		Public Shared Function Retrieve() As List(Of t_TrainingAttendance)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' This method uses to get the List of t_TrainingAttendance.
		''' </summary>
		''' <param name="criteria">It is a where clause for Retrieve Method.</param>
		''' <returns>It Returns the Object List of t_TrainingAttendance.</returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_TrainingAttendance)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' This method uses to get a t_TrainingAttendance by its key.
		''' </summary>
		''' <param name="TrainingAttendanceId">It is a primary key for current table.</param>
		''' <param name="connectionStringName">It is a connection string for current table.</param>
		''' <returns>It Returns the t_TrainingAttendance object, or Nothing when none is found.</returns>
		Public Shared Function RetrieveByKey(ByVal trainingattendanceid As Integer, ByVal connectionStringName As String) As t_TrainingAttendance
			Dim t_trainingattendance As List(Of t_TrainingAttendance) = Retrieve(String.Format("TrainingAttendanceId = {0}", trainingattendanceid), connectionStringName)
			If t_trainingattendance.Count = 0 Then
				Return Nothing
			End If
			Return t_trainingattendance(0)
		End Function

		''' <summary>
		''' This method uses to get a t_TrainingAttendance by its key.
		''' </summary>
		''' <param name="TrainingAttendanceId">It is a primary key for current table.</param>
		''' <returns>It Returns the t_TrainingAttendance object, or Nothing when none is found.</returns>
		Public Shared Function RetrieveByKey(ByVal trainingattendanceid As Integer) As t_TrainingAttendance
			Return RetrieveByKey(trainingattendanceid, String.Empty)
		End Function

		''' <summary>
		'''This method is used to get the List of t_TrainingAttendance.
		''' </summary>
		''' <returns>It Returns the Object List of t_TrainingAttendance.</returns>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_TrainingAttendance)
			Dim t_trainingattendanceList As New List(Of t_TrainingAttendance)
			Dim t_trainingattendance As t_TrainingAttendance

			Do While dataReader.Read()
				t_trainingattendance = New t_TrainingAttendance()

				If Not IsDBNull(dataReader("TrainingAttendanceId")) Then
					t_trainingattendance.TrainingAttendanceId = CInt(dataReader("TrainingAttendanceId"))
				End If

				If Not IsDBNull(dataReader("TrainingNominationId")) Then
					t_trainingattendance.TrainingNominationId = CInt(dataReader("TrainingNominationId"))
				End If

				If Not IsDBNull(dataReader("AttendanceDate")) Then
					t_trainingattendance.AttendanceDate = CDate(dataReader("AttendanceDate"))
				End If

				If Not IsDBNull(dataReader("IsPresent")) Then
					t_trainingattendance.IsPresent = CBool(dataReader("IsPresent"))
				End If

				If Not IsDBNull(dataReader("Remarks")) Then
					t_trainingattendance.Remarks = CStr(dataReader("Remarks"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					t_trainingattendance.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					t_trainingattendance.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					t_trainingattendance.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					t_trainingattendance.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				t_trainingattendanceList.Add(t_trainingattendance)
			Loop
			Return t_trainingattendanceList
		End Function
#End Region

		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_TrainingAttendance)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim t_trainingattendanceList As New List(Of t_TrainingAttendance)
			Dim t_trainingattendance As New t_TrainingAttendance()

			Dim objectProperties As PropertyInfo() = t_trainingattendance.[GetType]().GetProperties()

			Dim dr As DataRow
			For count As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(count)
				t_trainingattendance = New t_TrainingAttendance

				For Each pInfo As PropertyInfo In objectProperties
					If dr(pInfo.Name) Is DBNull.Value Then
						pInfo.SetValue(t_trainingattendance, Nothing, Nothing)
					Else
						pInfo.SetValue(t_trainingattendance, dr(pInfo.Name), Nothing)
					End If
				Next
				t_trainingattendanceList.Add(t_trainingattendance)
			Next
			t_trainingattendance = Nothing
			objectProperties = Nothing
			Return t_trainingattendanceList
		End Function

		Public Shared Function ToDataTable(ByVal t_trainingattendanceList As List(Of t_TrainingAttendance)) As DataTable
			If t_trainingattendanceList.Count = 0 Then
				Return Nothing
			End If
			Dim objectProperties As PropertyInfo() = t_trainingattendanceList(0).[GetType]().GetProperties()

			Dim dt As DataTable = New DataTable()
			For count As Integer = 0 To objectProperties.Length - 1
				Dim propertyInfo As PropertyInfo = objectProperties(count)
				If propertyInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.[GetType](propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
				End If
			Next

			Dim dr As DataRow
			Dim objTrainingAttendance As t_TrainingAttendance
			For count As Integer = 0 To t_trainingattendanceList.Count - 1
				objTrainingAttendance = t_trainingattendanceList(count)

				dr = dt.NewRow()
				For Each pInfo As PropertyInfo In objectProperties

					If pInfo.GetValue(objTrainingAttendance, Nothing) Is Nothing Then
						dr(pInfo.Name) = DBNull.Value
					Else
						dr(pInfo.Name) = pInfo.GetValue(objTrainingAttendance, Nothing)
					End If
				Next

				dt.Rows.Add(dr)
			Next
			dr = Nothing
			objectProperties = Nothing
			Return dt
		End Function

#End Region

	End Class
End Namespace
