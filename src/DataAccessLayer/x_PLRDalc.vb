#Region "Namespace"
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Reads and writes rows of the x_PLR table through the Enterprise Library Database object.
	''' Every insert, update, delete and retrieve overload forwards to one full method that takes an
	''' optional transaction and connection-string name; an empty name selects the default name from
	''' ConfigManager. SQL text is built with placeholders from BuildParameterName, and a matching
	''' parameter is added for each placeholder. Retrieve passes caller criteria as a raw where
	''' clause and maps the reader rows to x_PLR objects through BuildList. ToListOfObjects and
	''' ToDataTable convert between DataTable rows and x_PLR lists by matching public property names
	''' with column names. The class holds no fields, so calls share no state and need no order.
	''' </summary>
	Public Class x_PLRDalc
		
#Region "Insert Method"
#Region "Insert Overloads"

		''' <summary>
		''' Each Insert overload forwards to the four-argument version, passing Nothing for a
		''' missing transaction and an empty name for the default connection; overloads without a
		''' ByRef key pass a local variable, so the generated PLRId is dropped.
		''' </summary>
		Public Shared Sub Insert(ByVal x_plr As x_PLR)
			Dim PLRId As Integer = 0
			Insert(x_plr, Nothing, String.Empty, PLRId)
		End Sub

		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByVal connectionStringName As String)
			Dim PLRId As Integer = 0
			Insert(x_plr, Nothing, connectionStringName, PLRId)
		End Sub

		''' <summary>
		''' Passing PLRId ByRef lets the caller read the identity value created by the insert once
		''' the call returns.
		''' </summary>
		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByRef PLRId As Integer)
			Insert(x_plr, Nothing, String.Empty, PLRId)
		End Sub

		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByVal connectionStringName As String, ByRef PLRId As Integer)
			Insert(x_plr, Nothing, connectionStringName, PLRId)
		End Sub

		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction, ByRef PLRId As Integer)
			Insert(x_plr, transaction, String.Empty, PLRId)
		End Sub

		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim PLRId As Integer = 0
			Insert(x_plr, transaction, connectionStringName, PLRId)
		End Sub

		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction)
			Dim PLRId As Integer = 0
			Insert(x_plr, transaction, String.Empty, PLRId)
		End Sub

#End Region

		''' <summary>
		''' Inserts a x_PLR record into the database.
		''' </summary>
		Public Shared Sub Insert(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PLRId As Integer)
			Dim db As Database

			' A null or empty name falls back to ConfigManager.ConnectionStringName; any other
			' value is used as the configured connection name.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()

#Region "Build SQL Command"
			' PLRId is left out of the column list so the database assigns it; the ten columns
			' here must stay in the same order as the ten placeholders appended below.
			sqlCommand.Append("insert into x_PLR(")
			sqlCommand.Append("[OrgElementId], [FromDate], [ToDate], [PLRPercentage], [Remarks], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.Append(String.Format("{0}", db.BuildParameterName("OrgElementId")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("FromDate")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("ToDate")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("PLRPercentage")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("Remarks")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("IsActive")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
			sqlCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
			sqlCommand.Append(")")

			' Running scope_identity in the same batch as the insert returns the identity created
			' by that insert, which ExecuteScalar hands back as the new PLRId.
			sqlCommand.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


			' One param variable is reused for every column; an unset nullable value becomes
			' DBNull.Value so the column is stored as NULL.
			Dim param As Object
			If x_plr.OrgElementId.HasValue Then
				param = x_plr.OrgElementId
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, param)

			' On insert, DateTime.MinValue counts as no date and is written as NULL, the same as
			' an unset FromDate.
			If x_plr.FromDate.HasValue AndAlso x_plr.FromDate.Value <> DateTime.MinValue Then
				param = x_plr.FromDate
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, param)

			If x_plr.ToDate.HasValue AndAlso x_plr.ToDate.Value <> DateTime.MinValue Then
				param = x_plr.ToDate
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, param)

			If x_plr.PLRPercentage.HasValue Then
				param = x_plr.PLRPercentage
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PLRPercentage"), DbType.Decimal, param)

			' Only Nothing becomes NULL here; an empty string is stored as an empty string.
			If Not x_plr.Remarks Is Nothing Then
				param = x_plr.Remarks
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, param)

			If x_plr.IsActive.HasValue Then
				param = x_plr.IsActive
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, param)

			If x_plr.CreatedBy.HasValue Then
				param = x_plr.CreatedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

			If x_plr.CreatedOn.HasValue AndAlso x_plr.CreatedOn.Value <> DateTime.MinValue Then
				param = x_plr.CreatedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

			If x_plr.LastModifiedBy.HasValue Then
				param = x_plr.LastModifiedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

			If x_plr.LastModifiedOn.HasValue AndAlso x_plr.LastModifiedOn.Value <> DateTime.MinValue Then
				param = x_plr.LastModifiedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

#End Region

			Try

				' With a transaction, the command runs on that transaction's connection, so the
				' insert commits or rolls back with the caller's other work.
				If transaction Is Nothing Then
					' scope_identity returns a numeric value, and CType converts it to Integer,
					' e.g. 15 becomes 15.
					PLRId = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					PLRId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
				End If

			Catch ex As Exception
				Throw ex

			Finally

				' Only a command run without a transaction has its open connection closed; a
				' transaction's connection belongs to the caller and must stay open for the
				' caller's later commands and commit.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If

			End Try

		End Sub


#End Region

#Region "Update Method"
#Region "Update Overloads"

		''' <summary>
		''' Update overloads without criteria pass Nothing, so the full method matches the row by
		''' x_plr.PLRId.
		''' </summary>
		Public Shared Function Update(ByVal x_plr As x_PLR) As Integer
			Return Update(x_plr, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction) As Integer
			Return Update(x_plr, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_plr, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_plr As x_PLR, ByVal criteria As String) As Integer
			Return Update(x_plr, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_plr As x_PLR, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_plr, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_plr As x_PLR, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_plr, criteria, transaction, String.Empty)
		End Function

#End Region

		''' <summary>
		''' Updates a record in the x_PLR table.
		''' </summary>
		Public Shared Function Update(ByVal x_plr As x_PLR, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlCommand As New StringBuilder()

			' The SET clause holds only the properties that have a value (or a non-Nothing
			' Remarks); unset properties leave their columns unchanged, so a partly filled object
			' updates only those columns.
			If x_plr.OrgElementId.HasValue Then
				' A comma is added only when an earlier assignment exists, e.g. only PLRPercentage
				' and IsActive set gives "PLRPercentage = @PLRPercentage, IsActive = @IsActive"
				' when parameter names take the @ prefix.
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("OrgElementId = {0}", db.BuildParameterName("OrgElementId")))
			End If


			If x_plr.FromDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("FromDate = {0}", db.BuildParameterName("FromDate")))
			End If


			If x_plr.ToDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("ToDate = {0}", db.BuildParameterName("ToDate")))
			End If


			If x_plr.PLRPercentage.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("PLRPercentage = {0}", db.BuildParameterName("PLRPercentage")))
			End If


			If Not x_plr.Remarks Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("Remarks = {0}", db.BuildParameterName("Remarks")))
			End If


			If x_plr.IsActive.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("IsActive = {0}", db.BuildParameterName("IsActive")))
			End If


			If x_plr.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
			End If


			' A date equal to DateTime.MinValue still enters the SET clause; its parameter below
			' carries DBNull, which clears the column.
			If x_plr.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
			End If


			If x_plr.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
			End If


			If x_plr.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If

				sqlCommand.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
			End If

			' When no property is set there is nothing to update, so 0 is returned and no database
			' call is made.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' With no criteria, the statement targets the single row whose PLRId equals
			' x_plr.PLRId.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  PLRId = {0}", db.BuildParameterName("PLRId"))
			Else
				' Criteria text is placed after where exactly as given, and x_plr.PLRId is then
				' not used, so a broad criteria string updates every matching row with the same
				' values.
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			' The "update x_PLR set " prefix is inserted last because the early return above needs
			' the length of the SET clause alone.
			sqlCommand.Insert(0, "update x_PLR set ")

			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


			' Each parameter is added under the same condition that put its placeholder in the SET
			' clause; if the two sets of conditions differ, the command has a placeholder without
			' a value, or a value without a placeholder.
			If x_plr.OrgElementId.HasValue Then
				' Int32.MinValue acts as a marker meaning "set to NULL", e.g. OrgElementId =
				' Int32.MinValue writes NULL, while an unset OrgElementId leaves the column
				' untouched.
				If x_plr.OrgElementId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_plr.OrgElementId)
				End If
			End If


			If x_plr.FromDate.HasValue Then
				If x_plr.FromDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, x_plr.FromDate)
				End If
			End If


			If x_plr.ToDate.HasValue Then
				If x_plr.ToDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, x_plr.ToDate)
				End If
			End If


			If x_plr.PLRPercentage.HasValue Then
				' Decimal.MinValue marks a request to clear PLRPercentage to NULL.
				If x_plr.PLRPercentage.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PLRPercentage"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PLRPercentage"), DbType.Decimal, x_plr.PLRPercentage)
				End If
			End If


			' Remarks and IsActive have no marker value, so neither can be cleared to NULL through
			' Update; an empty Remarks writes an empty string.
			If Not x_plr.Remarks Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_plr.Remarks)
			End If


			If x_plr.IsActive.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, x_plr.IsActive)
			End If


			If x_plr.CreatedBy.HasValue Then
				If x_plr.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_plr.CreatedBy)
				End If
			End If


			If x_plr.CreatedOn.HasValue Then
				If x_plr.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_plr.CreatedOn)
				End If
			End If


			If x_plr.LastModifiedBy.HasValue Then
				If x_plr.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_plr.LastModifiedBy)
				End If
			End If


			If x_plr.LastModifiedOn.HasValue Then
				If x_plr.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_plr.LastModifiedOn)
				End If
			End If

			' The key parameter is added only when the where clause built above holds the PLRId
			' placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PLRId"), DbType.Int32, x_plr.PLRId)
			End If
			Try

				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the update changed, e.g. 0 when
					' no row has that PLRId.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex

			Finally

				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If

			End Try


		End Function


#End Region

#Region "Delete Method"
#Region "Delete Overloads"

		''' <summary>
		''' Delete overloads that take an entity pass Nothing as criteria, so the full method
		''' deletes by x_plr.PLRId.
		''' </summary>
		Public Shared Function Delete(ByVal x_plr As x_PLR) As Integer
			Return Delete(x_plr, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_plr, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_plr As x_PLR, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_plr, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the entity; the full method reads x_plr only
		''' when criteria is empty, so these calls never touch it.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

#End Region

		''' <summary>
		''' Deletes a record from the x_PLR table by its primary key or by criteria.
		''' </summary>
		Public Shared Function Delete(ByVal x_plr As x_PLR, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create an instance of the Database object
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Create the SqlCommand object for this method.
			Dim dbCommand As DbCommand

			' Create the Sql statement to execute this method.
			Dim sqlCommand As New StringBuilder()

			sqlCommand.AppendFormat("delete from x_PLR")

			' Empty criteria deletes the one row with the entity's key; any other criteria text is
			' used verbatim and may delete many rows.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where PLRId =  {0}", db.BuildParameterName("PLRId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If



			' Get the database specific sql string command.
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			' This is the only place that reads x_plr, so an empty criteria with a Nothing entity
			' fails here before anything runs.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PLRId"), DbType.Int32, x_plr.PLRId)
			End If
			Try

				If transaction Is Nothing Then
					' The return value is the count of deleted rows.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex

			Finally

				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If

			End Try


		End Function


#End Region

#Region "Retrieve Methods"
		''' <summary>
		''' Retrieves all x_PLRs from the database.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_PLR)
			' select * returns every column, which BuildList needs because it reads all eleven
			' columns by name.
			Dim sqlQuery As String = "select * from x_PLR"

			If Not String.IsNullOrEmpty(criteria) Then
				' Criteria is added after where as raw SQL, e.g. "IsActive = 1" gives "select *
				' from x_PLR where IsActive = 1"; empty criteria returns the whole table.
				sqlQuery += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing


			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				' BuildList reads every row into the list before the Finally block closes the
				' reader, so the returned list does not depend on the reader.
				Return BuildList(dataReader)

			Catch ex As Exception
				Throw ex

			Finally
				' The reader is closed only if ExecuteReader succeeded and it is still open.
				If dataReader Is Nothing Then
				Else
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try

		End Function


		''' <summary>
		''' No criteria and the default connection, so every row in the table is returned.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_PLR)
			Return Retrieve(String.Empty, String.Empty)
		End Function


		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_PLR)
			Return Retrieve(criteria, String.Empty)
		End Function


		''' <summary>
		''' Retrieves a single record from the x_PLR table by its primary key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal plrid As Integer, ByVal connectionStringName As String) As x_PLR

			' The key is formatted into the criteria, e.g. plrid 42 runs "select * from x_PLR
			' where PLRId = 42".
			Dim list As List(Of x_PLR) = Pelravia.Bank.DataAccessLayer.x_PLRDalc.Retrieve(String.Format("PLRId = {0}", plrid), connectionStringName)

			' A missing key gives Nothing rather than an empty object.
			If list.Count = 0 Then
				Return Nothing
			End If

			' If several rows match, only the first one the reader returned is kept.
			Return list(0)

		End Function


		Public Shared Function RetrieveByKey(ByVal plrid As Integer) As x_PLR
			Return RetrieveByKey(plrid, String.Empty)
		End Function

#End Region


#Region "Helper Methods"
		''' <summary>
		''' Takes a DbDataReader and builds the List collection.
		''' </summary>

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_PLR)

			' Rows are read one at a time until Read returns False; an empty result gives an empty
			' list, not Nothing.
			Dim x_plrList As New List(Of x_PLR)()

			Do While dataReader.Read()

				Dim x_plr As New x_PLR()

				' A NULL column leaves the property as a new x_PLR sets it; each column must exist
				' in the result or the lookup by name fails.
				If Not IsDBNull(dataReader("PLRId")) Then
					x_plr.PLRId = CType(dataReader("PLRId"), Integer)
				End If


				If Not IsDBNull(dataReader("OrgElementId")) Then
					x_plr.OrgElementId = CType(dataReader("OrgElementId"), Integer)
				End If


				If Not IsDBNull(dataReader("FromDate")) Then
					x_plr.FromDate = CType(dataReader("FromDate"), DateTime)
				End If


				If Not IsDBNull(dataReader("ToDate")) Then
					x_plr.ToDate = CType(dataReader("ToDate"), DateTime)
				End If


				If Not IsDBNull(dataReader("PLRPercentage")) Then
					x_plr.PLRPercentage = CType(dataReader("PLRPercentage"), Decimal)
				End If


				If Not IsDBNull(dataReader("Remarks")) Then
					x_plr.Remarks = CType(dataReader("Remarks"), String)
				End If


				If Not IsDBNull(dataReader("IsActive")) Then
					x_plr.IsActive = CType(dataReader("IsActive"), Boolean)
				End If


				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_plr.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If


				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_plr.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If


				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_plr.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If


				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_plr.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If


				x_plrList.Add(x_plr)

			Loop

			Return x_plrList

		End Function

		''' <summary>
		''' This method maps the DataTable record to the business object. 
		''' </summary>

		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_PLR)

			' An empty table gives Nothing rather than an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim x_plrList As New List(Of x_PLR)()
			Dim dr As DataRow

			Dim x_plr As New x_PLR()
			' The property list is read once from a spare instance and reused for every row.
			Dim propertyInfo As PropertyInfo() = x_plr.[GetType]().GetProperties()

			For recordCounter As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(recordCounter)
				Dim x_plr1 As New x_PLR()
				For Each info As PropertyInfo In propertyInfo
					' Every public property of x_PLR needs a column of the same name in dt, or the
					' row lookup throws; non-null values are assigned as they are, so column types
					' must fit the property types.
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(x_plr1, Nothing, Nothing)
					Else
						info.SetValue(x_plr1, dr(info.Name), Nothing)
					End If

				Next
				x_plrList.Add(x_plr1)

			Next

			x_plr = Nothing
			propertyInfo = Nothing

			Return x_plrList


		End Function
#End Region

		''' <summary>
		''' This method maps the Object record to the Datatable. 
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_plrList As List(Of x_PLR)) As DataTable

			' An empty list gives Nothing, and the first element is then used as the source of the
			' property list.
			If x_plrList.Count = 0 Then
				Return Nothing
			End If

			Dim propertyInfo As PropertyInfo() = x_plrList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow
			For recordCount As Integer = 0 To propertyInfo.Length - 1

				Dim columnInfo As PropertyInfo = propertyInfo(recordCount)
				' A Nullable property's type name such as "System.Nullable`1[System.Int32]" is cut
				' from "[" to give "[System.Int32]", the brackets are removed to give
				' "System.Int32", and Type.GetType resolves it case-insensitively without
				' throwing.
				If columnInfo.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(columnInfo.Name, System.Type.[GetType](columnInfo.PropertyType.ToString().Substring(columnInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(columnInfo.Name, columnInfo.PropertyType))
				End If

			Next
			For rowCounter As Integer = 0 To x_plrList.Count - 1
				Dim x_plr As x_PLR = x_plrList(rowCounter)
				dr = dt.NewRow()
				For Each info As PropertyInfo In propertyInfo
					' A property value of Nothing is stored as DBNull.Value, the null marker
					' DataTable columns use.
					If info.GetValue(x_plr, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(x_plr, Nothing)
					End If

				Next
				dt.Rows.Add(dr)

			Next

			dr = Nothing
			propertyInfo = Nothing

			Return dt


		End Function

	End Class
End Namespace
