#Region " Namespace References "

Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Data access for the b_WorkingDate table, made of shared methods only. Insert, Update, Delete
	''' and Retrieve each pick a Database through DatabaseFactory, build SQL text with
	''' provider-named parameters, and run it either alone or inside a caller's DbTransaction.
	''' Retrieve hands its reader to BuildList. The two conversion helpers map b_WorkingDate objects
	''' to and from a DataTable by reflection, matching property names to column names.
	''' </summary>
	Public Class b_WorkingDateDalc
	#Region " Public Methods "

	'*******************************************************************************
	' Public Overloads Sub Insert()
	'
	''' <summary>
	''' Inserts a row in the b_WorkingDate table.
	''' </summary>
	''' <param name="b_workingdate">b_WorkingDate to be inserted</param>
	'Created Date:- 6/22/2009 5:35:50 PM
	'*******************************************************************************
		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate)

			' Nothing is passed for the ByRef id, so VB gives the full Insert a temporary zero to
			' write into, and the generated identity value is discarded. Use an overload taking
			' WorkingDateId to receive it.
			Insert(b_workingdate, Nothing, String.Empty, Nothing)

		End Sub

		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByVal connectionStringName As String)

			' A non-empty connectionStringName makes the full Insert open that named database
			' instead of the configured default.
			Insert(b_workingdate, Nothing, connectionStringName, Nothing)

		End Sub

		''' <summary>
		''' WorkingDateId is passed on by reference, so after the call it holds the identity value
		''' the database assigned to the new row.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByRef WorkingDateId As Int32)

			Insert(b_workingdate, Nothing, String.Empty, WorkingDateId)

		End Sub

		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByVal connectionStringName As String, ByRef WorkingDateId As Int32)

			Insert(b_workingdate, Nothing, connectionStringName, WorkingDateId)

		End Sub

		''' <summary>
		''' With a transaction, the insert runs on that transaction's connection, and the connection
		''' is left open for the caller to commit or roll back.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction, ByRef WorkingDateId As Int32)

			Insert(b_workingdate, transaction, String.Empty, WorkingDateId)

		End Sub


		''' <summary>
		''' Like the other id-less overloads, this one discards the generated identity value.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

			Insert(b_workingdate, transaction, connectionStringName, Nothing)

		End Sub

		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction)

			Insert(b_workingdate, transaction, String.Empty, Nothing)

		End Sub

		''' <summary>
		''' Builds one INSERT for the 17 data columns, binds a typed parameter for each, and returns
		''' the new identity through WorkingDateId. WorkingDateId itself is not in the column list,
		''' because the batch reads it back from the database.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef WorkingDateId as Int32)

			Dim db As Database

			' String.IsNullOrEmpty treats Nothing and an empty string alike, so both fall back to
			' ConfigManager.ConnectionStringName.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String
			Dim objValue As Object

			Dim sqlCommandbuilder As New StringBuilder

			sqlCommandbuilder.Append("insert into b_WorkingDate(")
			' The column list, the placeholder list below and the parameter bindings must stay in
			' the same order and count. Adding a column means adding it in all three places.
			sqlCommandbuilder.Append("[WorkingDate], [DayEndFlag], [Session1], [Session1ClosedBy], [Session2], [Session2ClosedBy], [Session3], [Session3ClosedBy], [ForceDayEnd], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Session3ClosedAt], [session1closedat], [session2closedat], [OrgElementId]")
			sqlCommandbuilder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same call is repeated
			' in AddInParameter so that each placeholder name matches its parameter exactly. The
			' first placeholder has no leading comma; the rest do.
			sqlCommandbuilder.AppendFormat("{0}", db.BuildParameterName("WorkingDate"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("DayEndFlag"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session1"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session1ClosedBy"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session2"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session2ClosedBy"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session3"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session3ClosedBy"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("ForceDayEnd"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("Session3ClosedAt"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("session1closedat"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("session2closedat"))
			sqlCommandbuilder.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
			sqlCommandbuilder.Append(")")

			' Running scope_identity() in the same batch makes ExecuteScalar return the identity
			' value created by this insert, rather than a row count.
			sqlCommandbuilder.Append(" select scope_identity()")

			sqlCommand = sqlCommandbuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)


			' A date equal to DateTime.MinValue is treated as empty and stored as NULL, the same
			' as a nullable with no value. Only real dates reach the column.
			If (b_workingdate.WorkingDate.HasValue AndAlso b_workingdate.WorkingDate.Value <> DateTime.MinValue) Then
				objValue = b_workingdate.WorkingDate
			Else
				objValue = DBNull.Value
			End If
			' The parameter is added even when its value is DBNull, so every placeholder in the
			' VALUES list is bound.
			db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDate"), DbType.DateTime, objValue)


			' Boolean and Int32 fields become NULL only when the nullable is empty. Unlike Update,
			' an Int32 field holding Int32.MinValue is inserted as that number.
			If (b_workingdate.DayEndFlag.HasValue) Then
				objValue = b_workingdate.DayEndFlag
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("DayEndFlag"), DbType.Boolean, objValue)


			If (b_workingdate.Session1.HasValue) Then
				objValue = b_workingdate.Session1
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session1"), DbType.Boolean, objValue)


			If (b_workingdate.Session1ClosedBy.HasValue) Then
				objValue = b_workingdate.Session1ClosedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session1ClosedBy"), DbType.Int32, objValue)


			If (b_workingdate.Session2.HasValue) Then
				objValue = b_workingdate.Session2
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session2"), DbType.Boolean, objValue)


			If (b_workingdate.Session2ClosedBy.HasValue) Then
				objValue = b_workingdate.Session2ClosedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session2ClosedBy"), DbType.Int32, objValue)


			If (b_workingdate.Session3.HasValue) Then
				objValue = b_workingdate.Session3
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session3"), DbType.Boolean, objValue)


			If (b_workingdate.Session3ClosedBy.HasValue) Then
				objValue = b_workingdate.Session3ClosedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session3ClosedBy"), DbType.Int32, objValue)


			If (b_workingdate.ForceDayEnd.HasValue) Then
				objValue = b_workingdate.ForceDayEnd
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ForceDayEnd"), DbType.Boolean, objValue)


			If (b_workingdate.CreatedBy.HasValue) Then
				objValue = b_workingdate.CreatedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)


			If (b_workingdate.CreatedOn.HasValue AndAlso b_workingdate.CreatedOn.Value <> DateTime.MinValue) Then
				objValue = b_workingdate.CreatedOn
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)


			If (b_workingdate.LastModifiedBy.HasValue) Then
				objValue = b_workingdate.LastModifiedBy
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)


			If (b_workingdate.LastModifiedOn.HasValue AndAlso b_workingdate.LastModifiedOn.Value <> DateTime.MinValue) Then
				objValue = b_workingdate.LastModifiedOn
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)


			If (b_workingdate.Session3ClosedAt.HasValue AndAlso b_workingdate.Session3ClosedAt.Value <> DateTime.MinValue) Then
				objValue = b_workingdate.Session3ClosedAt
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Session3ClosedAt"), DbType.DateTime, objValue)


			If (b_workingdate.session1closedat.HasValue AndAlso b_workingdate.session1closedat.Value <> DateTime.MinValue) Then
				objValue = b_workingdate.session1closedat
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("session1closedat"), DbType.DateTime, objValue)


			If (b_workingdate.session2closedat.HasValue AndAlso b_workingdate.session2closedat.Value <> DateTime.MinValue) Then
				objValue = b_workingdate.session2closedat
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("session2closedat"), DbType.DateTime, objValue)


			If (b_workingdate.OrgElementId.HasValue) Then
				objValue = b_workingdate.OrgElementId
			Else
				objValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objValue)


			' Without a transaction, the Database object supplies and manages its own connection.
			' With one, the command runs on the caller's connection inside that transaction.
			Try
				If transaction Is Nothing Then
					' The scalar returned by scope_identity() is converted to Int32 as it is
					' assigned to the ByRef WorkingDateId.
					WorkingDateId = db.ExecuteScalar(dbCommand)
				Else
					WorkingDateId = db.ExecuteScalar(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when no caller transaction is involved,
				' because that connection must stay open until the caller commits or rolls back.
				' The Nothing check covers commands whose Connection was never set.
				If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub

	'*******************************************************************************
	' Public Overloads Function Update() As Int32
	'
	''' <summary>
	''' Updates a record in the b_WorkingDate table.
	''' </summary>
	''' <param name="b_workingdate">b_WorkingDate to be Updated</param>
	'Created Date:- 6/22/2009 5:35:50 PM
	'*******************************************************************************
		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate) As Int32
			' Empty criteria makes the full Update match the row by the entity's WorkingDateId.
			Update = Update(b_workingdate, String.Empty, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction) As Int32
			' A transaction makes the update part of the caller's unit of work, with the
			' connection left open for it.
			Update = Update(b_workingdate, String.Empty, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Update = Update(b_workingdate, String.Empty, transaction, connectionStringName)
		End Function

		''' <summary>
		''' A non-empty criteria string replaces the key match. The SET values are then written to
		''' every row it selects, which may be many rows or none.
		''' </summary>
		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate, ByVal criteria As String) As Int32
			Update = Update(b_workingdate, criteria, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Update = Update(b_workingdate, criteria, Nothing, connectionStringName)
		End Function

		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Update = Update(b_workingdate, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds a partial UPDATE whose SET list holds only the fields that have a value. It binds
		''' matching parameters and returns the number of rows affected, or 0 without touching the
		''' database when there is nothing to set.
		''' </summary>
		Public Overloads Shared Function Update(ByVal b_workingdate As b_WorkingDate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim sqlCommandbuilder As New StringBuilder

			' A field with no value is left out of the SET list, so the stored column keeps its
			' current value. To write NULL instead, set a date field to DateTime.MinValue or an
			' Int32 field to Int32.MinValue; Boolean fields have no such marker.
			If (b_workingdate.WorkingDate.HasValue) Then
				' The builder stays empty until the first field is written, so that field gets no
				' leading comma and each later one gets one.
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("WorkingDate = {0}", db.BuildParameterName("WorkingDate"))
			End If

			If (b_workingdate.DayEndFlag.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("DayEndFlag = {0}", db.BuildParameterName("DayEndFlag"))
			End If

			If (b_workingdate.Session1.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session1 = {0}", db.BuildParameterName("Session1"))
			End If

			If (b_workingdate.Session1ClosedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session1ClosedBy = {0}", db.BuildParameterName("Session1ClosedBy"))
			End If

			If (b_workingdate.Session2.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session2 = {0}", db.BuildParameterName("Session2"))
			End If

			If (b_workingdate.Session2ClosedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session2ClosedBy = {0}", db.BuildParameterName("Session2ClosedBy"))
			End If

			If (b_workingdate.Session3.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session3 = {0}", db.BuildParameterName("Session3"))
			End If

			If (b_workingdate.Session3ClosedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session3ClosedBy = {0}", db.BuildParameterName("Session3ClosedBy"))
			End If

			If (b_workingdate.ForceDayEnd.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("ForceDayEnd = {0}", db.BuildParameterName("ForceDayEnd"))
			End If

			If (b_workingdate.CreatedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (b_workingdate.CreatedOn.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (b_workingdate.LastModifiedBy.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If (b_workingdate.LastModifiedOn.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If (b_workingdate.Session3ClosedAt.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("Session3ClosedAt = {0}", db.BuildParameterName("Session3ClosedAt"))
			End If

			If (b_workingdate.session1closedat.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("session1closedat = {0}", db.BuildParameterName("session1closedat"))
			End If

			If (b_workingdate.session2closedat.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("session2closedat = {0}", db.BuildParameterName("session2closedat"))
			End If

			If (b_workingdate.OrgElementId.HasValue) Then
				If Not String.IsNullOrEmpty(sqlCommandbuilder.ToString()) Then
					sqlCommandbuilder.Append(", ")
				End If
				sqlCommandbuilder.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
			End If

			' If no field has a value, the SET list is empty, and the method returns 0 before any
			' SQL is built or run.
			If sqlCommandbuilder.Length = 0 Then
				Return 0
			End If

			' For example, with only DayEndFlag and LastModifiedOn set and no criteria, the text
			' becomes "DayEndFlag = p1, LastModifiedOn = p2  where  WorkingDateId = p3". Here p1
			' to p3 stand for the names BuildParameterName returns.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandbuilder.AppendFormat("  where  WorkingDateId = {0}", db.BuildParameterName("WorkingDateId"))
			Else
				sqlCommandbuilder.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix is inserted only now, so the emptiness test above sees
			' the SET list alone.
			sqlCommandbuilder.Insert(0, "update b_WorkingDate set ")

			sqlCommand = sqlCommandbuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Parameters are added under the same HasValue tests as the SET list, so each
			' placeholder gets one parameter and no parameter is left without a placeholder.
			If (b_workingdate.WorkingDate.HasValue) Then

				' DateTime.MinValue is the marker for clearing a date column. The field is in the
				' SET list, but its parameter carries DBNull.
				If (b_workingdate.WorkingDate = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDate"), DbType.DateTime, b_workingdate.WorkingDate)
				End If

			End If

			' Booleans have no clearing marker here. A value is written as given, and an empty
			' field was already left out of the SET list.
			If (b_workingdate.DayEndFlag.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DayEndFlag"), DbType.Boolean, b_workingdate.DayEndFlag)
			End If

			If (b_workingdate.Session1.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Session1"), DbType.Boolean, b_workingdate.Session1)
			End If

			If (b_workingdate.Session1ClosedBy.HasValue) Then

				' Int32.MinValue is the marker for clearing an integer column to NULL. Any other
				' value is written as given.
				If (b_workingdate.Session1ClosedBy = int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Session1ClosedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Session1ClosedBy"), DbType.Int32, b_workingdate.Session1ClosedBy)
				End If

			End If

			If (b_workingdate.Session2.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Session2"), DbType.Boolean, b_workingdate.Session2)
			End If

			If (b_workingdate.Session2ClosedBy.HasValue) Then

				If (b_workingdate.Session2ClosedBy = int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Session2ClosedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Session2ClosedBy"), DbType.Int32, b_workingdate.Session2ClosedBy)
				End If

			End If

			If (b_workingdate.Session3.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Session3"), DbType.Boolean, b_workingdate.Session3)
			End If

			If (b_workingdate.Session3ClosedBy.HasValue) Then

				If (b_workingdate.Session3ClosedBy = int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Session3ClosedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Session3ClosedBy"), DbType.Int32, b_workingdate.Session3ClosedBy)
				End If

			End If

			If (b_workingdate.ForceDayEnd.HasValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ForceDayEnd"), DbType.Boolean, b_workingdate.ForceDayEnd)
			End If

			If (b_workingdate.CreatedBy.HasValue) Then

				If (b_workingdate.CreatedBy = int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_workingdate.CreatedBy)
				End If

			End If

			If (b_workingdate.CreatedOn.HasValue) Then

				If (b_workingdate.CreatedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_workingdate.CreatedOn)
				End If

			End If

			If (b_workingdate.LastModifiedBy.HasValue) Then

				If (b_workingdate.LastModifiedBy = int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_workingdate.LastModifiedBy)
				End If

			End If

			If (b_workingdate.LastModifiedOn.HasValue) Then

				If (b_workingdate.LastModifiedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_workingdate.LastModifiedOn)
				End If

			End If

			If (b_workingdate.Session3ClosedAt.HasValue) Then

				If (b_workingdate.Session3ClosedAt = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Session3ClosedAt"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Session3ClosedAt"), DbType.DateTime, b_workingdate.Session3ClosedAt)
				End If

			End If

			If (b_workingdate.session1closedat.HasValue) Then

				If (b_workingdate.session1closedat = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("session1closedat"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("session1closedat"), DbType.DateTime, b_workingdate.session1closedat)
				End If

			End If

			If (b_workingdate.session2closedat.HasValue) Then

				If (b_workingdate.session2closedat = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("session2closedat"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("session2closedat"), DbType.DateTime, b_workingdate.session2closedat)
				End If

			End If

			If (b_workingdate.OrgElementId.HasValue) Then

				If (b_workingdate.OrgElementId = int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_workingdate.OrgElementId)
				End If

			End If

			' The key parameter is bound only when the WHERE clause uses it. With a criteria
			' string, the entity's WorkingDateId is not read at all.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDateId"), DbType.Int32, b_workingdate.WorkingDateId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the affected row count. With the key match this is 1
					' for an existing WorkingDateId and 0 when no row has it.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function

	'*******************************************************************************
	' Public Overloads Function Delete() As Int32
	'
	''' <summary>
	''' Deletes a record from the b_WorkingDate table by a composite primary key.
	''' </summary>
	''' <param name="b_workingdate">b_WorkingDate to be deleted</param>
	'Created Date:- 6/22/2009 5:35:50 PM
	'*******************************************************************************
		Public Overloads Shared Function Delete(ByVal b_workingdate As b_WorkingDate) As Int32
			' These overloads delete by the entity's WorkingDateId, which is the only property of
			' the object they read.
			Delete = Delete(b_workingdate, String.Empty, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction) As Int32
			Delete = Delete(b_workingdate, String.Empty, transaction, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal b_workingdate As b_WorkingDate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Delete = Delete(b_workingdate, String.Empty, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria-only overloads pass Nothing as the entity, so criteria must be non-empty
		''' here. An empty string would make the full Delete read WorkingDateId from Nothing and
		''' throw a NullReferenceException.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Delete = Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes either the row whose key matches the entity or every row the criteria text
		''' selects, and returns how many rows were removed.
		''' </summary>
		Public Overloads Shared Function Delete(ByVal b_workingdate As b_WorkingDate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim sqlCommandBuilder As New StringBuilder

			sqlCommandBuilder.AppendFormat("delete from b_WorkingDate")

			' For example, criteria "OrgElementId = 5" yields "delete from b_WorkingDate where
			' OrgElementId = 5", which removes every matching row. Empty criteria yields the key
			' comparison against the WorkingDateId parameter.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommandBuilder.AppendFormat(" where WorkingDateId =  {0}", db.BuildParameterName("WorkingDateId"))
			Else
				sqlCommandBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = sqlCommandBuilder.ToString

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' The key parameter is bound only in the key case; the criteria text is used as
			' written.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("WorkingDateId"), DbType.Int32, b_workingdate.WorkingDateId)
			End If

			Dim rowsAffected As Integer
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

			' rowsAffected is read after Finally, so the count survives the connection being
			' closed.
			Return rowsAffected

		End Function

	'*******************************************************************************
	' Public Overloads Function Retrieve() As List(Of b_WorkingDate)
	'
	''' <summary>
	''' fills a record from the b_WorkingDate table by a composite primary key.
	''' </summary>
	''' <param name="criteria">criteria using which data has to be selected</param>
	'Created Date:- 6/22/2009 5:35:50 PM
	'*******************************************************************************
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_WorkingDate)

			' Selecting all columns lets BuildList read them by name. The table must provide each
			' column BuildList reads, while extra columns are ignored.
			Dim query As String = "select * from b_WorkingDate"

			' criteria is appended as raw SQL text. Nothing or an empty string returns the whole
			' table.
			If Not String.IsNullOrEmpty(criteria) Then
				query &= " where " + criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing

			Try
				' BuildList reads the reader to its end inside the Try, and Finally closes the
				' reader even if BuildList fails part-way through.
				dataReader = db.ExecuteReader(CommandType.Text, query)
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
		''' With no criteria and no connection name, this returns every row from the default
		''' database.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of b_WorkingDate)
			Retrieve = Retrieve(String.Empty, String.Empty)
		End Function

		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_WorkingDate)
			Retrieve = Retrieve(criteria, String.Empty)
		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal workingdateid As Int32, ByVal connectionStringName As String) As b_WorkingDate

			' The key is an Int32 formatted as digits. For example, 42 gives "select * from
			' b_WorkingDate where WorkingDateId = 42".
			Dim b_workingdateList As List(Of b_WorkingDate) = Retrieve(String.Format("WorkingDateId = {0}", workingdateid), connectionStringName)

			' No match returns Nothing rather than throwing. If several rows matched, only the
			' first one read is returned.
			If (b_workingdateList.Count = 0) Then
				Return Nothing
			Else
				Return b_workingdateList(0)
			End If

		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal workingdateid As Int32) As b_WorkingDate
			Return RetrieveByKey(workingdateid, String.Empty)
		End Function

	'*******************************************************************************
	' Private Shared Function BuildList() As List(Of b_WorkingDate)
	'
	''' <summary>
	''' private function to create object and populate values from Idatareader to business object
	''' </summary>
	''' <param name="dataReader">Iddatareader used to fill business object.</param>
	'Created Date:- 6/22/2009 5:35:50 PM
	'*******************************************************************************
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_WorkingDate)

			' Creates one new object per row, in reader order. The list is empty, not Nothing,
			' when no rows come back.
			Dim b_workingdateList As New List(Of b_WorkingDate)
			Dim b_workingdate As b_WorkingDate

			While dataReader.Read()

				b_workingdate = New b_WorkingDate

				' A NULL column leaves the property at the new object's starting value, so NULLs
				' do not turn into DBNull or MinValue markers when read back.
				If (Not IsDBNull(dataReader("WorkingDateId"))) Then
					b_workingdate.WorkingDateId = CType(dataReader("WorkingDateId"), Int32)
				End If

				If (Not IsDBNull(dataReader("WorkingDate"))) Then
					b_workingdate.WorkingDate = CType(dataReader("WorkingDate"), DateTime)
				End If

				If (Not IsDBNull(dataReader("DayEndFlag"))) Then
					b_workingdate.DayEndFlag = CType(dataReader("DayEndFlag"), Boolean)
				End If

				If (Not IsDBNull(dataReader("Session1"))) Then
					b_workingdate.Session1 = CType(dataReader("Session1"), Boolean)
				End If

				If (Not IsDBNull(dataReader("Session1ClosedBy"))) Then
					b_workingdate.Session1ClosedBy = CType(dataReader("Session1ClosedBy"), Int32)
				End If

				If (Not IsDBNull(dataReader("Session2"))) Then
					b_workingdate.Session2 = CType(dataReader("Session2"), Boolean)
				End If

				If (Not IsDBNull(dataReader("Session2ClosedBy"))) Then
					b_workingdate.Session2ClosedBy = CType(dataReader("Session2ClosedBy"), Int32)
				End If

				If (Not IsDBNull(dataReader("Session3"))) Then
					b_workingdate.Session3 = CType(dataReader("Session3"), Boolean)
				End If

				If (Not IsDBNull(dataReader("Session3ClosedBy"))) Then
					b_workingdate.Session3ClosedBy = CType(dataReader("Session3ClosedBy"), Int32)
				End If

				If (Not IsDBNull(dataReader("ForceDayEnd"))) Then
					b_workingdate.ForceDayEnd = CType(dataReader("ForceDayEnd"), Boolean)
				End If

				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					b_workingdate.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If

				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					b_workingdate.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If

				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
					b_workingdate.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If

				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					b_workingdate.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				If (Not IsDBNull(dataReader("Session3ClosedAt"))) Then
					b_workingdate.Session3ClosedAt = CType(dataReader("Session3ClosedAt"), DateTime)
				End If

				If (Not IsDBNull(dataReader("session1closedat"))) Then
					b_workingdate.session1closedat = CType(dataReader("session1closedat"), DateTime)
				End If

				If (Not IsDBNull(dataReader("session2closedat"))) Then
					b_workingdate.session2closedat = CType(dataReader("session2closedat"), DateTime)
				End If

				If (Not IsDBNull(dataReader("OrgElementId"))) Then
					b_workingdate.OrgElementId = CType(dataReader("OrgElementId"), Int32)
				End If

				b_workingdateList.Add(b_workingdate)

			End While

			' The loop has consumed the reader, so the caller's Finally can close it straight
			' away.
			BuildList = b_workingdateList

		End Function

	#End Region

	#Region "conversion utilites"

	'*******************************************************************************
	' Region		:	conversion utilites
	' Description	:	The following two methods are defined for conversion 
	'					primarily from DataTable to List of Objects and viceversa
	'*******************************************************************************

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_WorkingDate)

            ' An empty table gives Nothing rather than an empty list, so callers must check for
            ' Nothing before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim b_workingdateList As New List(Of b_WorkingDate)
                Dim b_workingdate As b_WorkingDate
                b_workingdate = New b_WorkingDate
                Dim dr As DataRow
                Dim count As Integer
                Dim properties() As PropertyInfo
                ' The property list is read once from a throwaway instance and reused for every
                ' row.
                properties = CType(b_workingdate, Object).GetType.GetProperties

                For count = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(count)
                    b_workingdate = New b_WorkingDate

                    ' Every public property of b_WorkingDate needs a column of the same name in
                    ' the table, or the DataRow indexer throws an ArgumentException. Each column's
                    ' value must also be assignable to its property's type.
                    For Each [property] As PropertyInfo In properties
                        If dr([property].Name) Is DBNull.Value Then
                            ' DBNull is mapped to Nothing, so a nullable property comes back empty
                            ' rather than failing the assignment.
                            [property].SetValue(b_workingdate, Nothing, Nothing)
                        Else
                            [property].SetValue(b_workingdate, dr([property].Name), Nothing)
                        End If
                    Next

                    b_workingdateList.Add(b_workingdate)
                Next

                b_workingdate = Nothing
                properties = Nothing

                Return b_workingdateList
            End If

        End Function

        Public Shared Function ToDataTable(ByVal b_workingdateList As List(Of b_WorkingDate)) As DataTable

            ' An empty list gives Nothing, not an empty table. The columns come from the first
            ' item's runtime type, so the other items are expected to be of that type.
            If b_workingdateList.Count = 0 Then
                Return Nothing
            Else
                Dim properties() As PropertyInfo
                properties = CType(b_workingdateList(0), Object).GetType.GetProperties
                Dim dt As New DataTable
                Dim b_workingdate As b_WorkingDate
                Dim dr As DataRow
                Dim count As Integer

                For count = 0 To properties.Length - 1
                    Dim [property] As PropertyInfo = properties(count)
                    ' A DataColumn cannot take a Nullable type, so the column type is taken from
                    ' the text inside the brackets of the type name. For example,
                    ' "System.Nullable`1[System.DateTime]" becomes "System.DateTime", which is
                    ' resolved case-insensitively and without throwing on failure.
                    If [property].PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic property types are used directly as the column type.
                        dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                Next

                For count = 0 To b_workingdateList.Count - 1
                    b_workingdate = b_workingdateList(count)
                    dr = dt.NewRow

                    For Each [property] As PropertyInfo In properties
                        ' An empty property is stored as DBNull.Value, the DataTable's
                        ' representation of a missing value.
                        If [property].GetValue(b_workingdate, Nothing) Is Nothing Then
                            dr([property].Name) = DBNull.Value
                        Else
                            dr([property].Name) = [property].GetValue(b_workingdate, Nothing)
                        End If
                    Next

                    ' Rows are added in list order, so row positions match the list indexes.
                    dt.Rows.Add(dr)
                Next

                dr = Nothing
                properties = Nothing

                Return dt
            End If

        End Function

    #End Region

	End Class

End Namespace
