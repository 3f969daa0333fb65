Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Data.Common


Namespace DataAccessLayer
''' <summary>
''' Saves c_NPAMethodMapping objects to the c_NPAMethodMapping table and loads them back through the
''' Enterprise Library Database abstraction. It also converts between those objects and DataTables.
''' Insert, Update and Delete each have many thin overloads that fill in defaults and pass on to one
''' full method taking a transaction and a connection string name; an empty name means the default
''' name from ConfigManager. Each full method builds parameterised SQL text and runs it either on
''' its own connection or on the caller's transaction, closing the connection afterwards only when
''' no transaction was passed. Reads go through Retrieve into the private BuildList, which maps
''' reader columns by name onto new objects; RetrieveByKey and the shorter Retrieve overloads all
''' end in that same Retrieve.
''' </summary>
Public Class c_NPAMethodMappingDalc	
#Region "Insert"
		#Region "Insert (Using c_npamethodmapping object propertyname as parameter)"
			''' <summary>
			''' Overloads without a ByRef id pass a local variable, so the generated identity is
			''' thrown away; use an overload taking NPAMethodMappingId ByRef to learn the new key.
			''' </summary>
			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping)
						Dim NPAMethodMappingId As Integer = 0
				Insert(c_npamethodmapping, Nothing, String.Empty, NPAMethodMappingId)
			End Sub

			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal connectionStringName As String)
						Dim NPAMethodMappingId As Integer = 0
				Insert(c_npamethodmapping, Nothing, connectionStringName, NPAMethodMappingId)
			End Sub

			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByRef NPAMethodMappingId As Integer)
				Insert(c_npamethodmapping, Nothing, String.Empty, NPAMethodMappingId)
			End Sub

			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal connectionStringName As String, ByRef NPAMethodMappingId As Integer)
				Insert(c_npamethodmapping, Nothing, connectionStringName, NPAMethodMappingId)
			End Sub

			''' <summary>
			''' Passing a transaction runs the insert inside it, so the row commits or rolls back
			''' with the caller's other work, and the connection is left open for the caller.
			''' </summary>
			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction, ByRef NPAMethodMappingId As Integer)

				Insert(c_npamethodmapping, transaction, String.Empty, NPAMethodMappingId)

			End Sub

			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
						Dim NPAMethodMappingId As Integer = 0

				Insert(c_npamethodmapping, transaction, connectionStringName, NPAMethodMappingId)

			End Sub

			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction)
						Dim NPAMethodMappingId As Integer = 0

				Insert(c_npamethodmapping, transaction, String.Empty, NPAMethodMappingId)

			End Sub

			''' <summary>
			''' NPAMethodMappingId is not written; it is read back from the database as the identity
			''' of the new row and assigned to the ByRef argument. All six other columns are always
			''' listed, so a property without a value is stored as NULL rather than skipped as
			''' Update does.
			''' </summary>
			Public Shared Sub Insert(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NPAMethodMappingId As Integer)

				Dim db As Database

				' An empty or Nothing name falls back to the configured default connection string
				' name.
				If (String.IsNullOrEmpty(connectionStringName)) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

				Dim dbCommand As DbCommand
				Dim sqlQuery As StringBuilder = New StringBuilder()

				sqlQuery.Append("insert into c_NPAMethodMapping(")

				sqlQuery.Append("[AccountHeadId], [NPAMethodMasterId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

				sqlQuery.Append(") values( ")

				' Placeholders come from BuildParameterName so they follow the provider's
				' parameter naming, and the same call is used when the values are added below,
				' which keeps the SQL text and the parameter names in step.
				sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
				sqlQuery.AppendFormat(", {0}", db.BuildParameterName("NPAMethodMasterId"))
				sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
				sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
				sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
				sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

				sqlQuery.Append(")")
				' Appending scope_identity to the same batch makes ExecuteScalar return the key
				' generated by this insert; a new row given identity 17 sets NPAMethodMappingId to
				' 17 after the conversion to Integer.
				sqlQuery.Append(" select scope_identity()")
				dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

				Dim tmpobject As Object
				' Each nullable property without a value becomes DBNull, so the column is written
				' as NULL; tmpobject is reassigned before every AddInParameter call.
				If c_npamethodmapping.AccountHeadId.HasValue Then
					tmpobject = c_npamethodmapping.AccountHeadId
				Else
					tmpobject = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, tmpobject)
				If c_npamethodmapping.NPAMethodMasterId.HasValue Then
					tmpobject = c_npamethodmapping.NPAMethodMasterId
				Else
					tmpobject = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("NPAMethodMasterId"), DbType.Int32, tmpobject)
				If c_npamethodmapping.CreatedBy.HasValue Then
					tmpobject = c_npamethodmapping.CreatedBy
				Else
					tmpobject = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpobject)
				' Dates equal to DateTime.MinValue are also sent as NULL, so the default DateTime
				' value is never stored as a real date.
				If c_npamethodmapping.CreatedOn.HasValue AndAlso c_npamethodmapping.CreatedOn.Value <> DateTime.MinValue Then
					tmpobject = c_npamethodmapping.CreatedOn
				Else
					tmpobject = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpobject)
				If c_npamethodmapping.LastModifiedBy.HasValue Then
					tmpobject = c_npamethodmapping.LastModifiedBy
				Else
					tmpobject = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpobject)
				If c_npamethodmapping.LastModifiedOn.HasValue AndAlso c_npamethodmapping.LastModifiedOn.Value <> DateTime.MinValue Then
					tmpobject = c_npamethodmapping.LastModifiedOn
				Else
					tmpobject = DBNull.Value
				End If
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpobject)


				' Without a transaction the Database object runs the command on a connection of
				' its own; with one, the command runs on the transaction's connection.
				Try
					If (transaction Is Nothing) Then
						NPAMethodMappingId = CType(db.ExecuteScalar(dbCommand), Integer)
					Else
						NPAMethodMappingId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
					End If
				Catch ex As Exception
					Throw ex
				Finally
					' The connection is closed only when no transaction was given, because a
					' transaction's connection must stay open until the caller commits or rolls
					' back.
					If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End Try

			End Sub
		#End Region
#End Region

#Region "Update"

		''' <summary>
		''' Overloads that pass Nothing for criteria update the single row whose key equals the
		''' object's NPAMethodMappingId.
		''' </summary>
		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping) As Integer

			Dim returnValue As Integer = Update(c_npamethodmapping, Nothing, Nothing, String.Empty)
			Return returnValue

		End Function

		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Update(c_npamethodmapping, Nothing, transaction, String.Empty)
			Return returnValue

		End Function

		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim returnValue As Integer = Update(c_npamethodmapping, Nothing, transaction, connectionStringName)
			Return returnValue

		End Function

		''' <summary>
		''' With criteria, the SET values from the object are applied to every row matching that SQL
		''' condition, and the object's own key is not used.
		''' </summary>
		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal criteria As String) As Integer

			Dim returnValue As Integer = Update(c_npamethodmapping, criteria, Nothing, String.Empty)
			Return returnValue

		End Function

		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Dim returnValue As Integer = Update(c_npamethodmapping, criteria, Nothing, connectionStringName)
			Return returnValue

		End Function


		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Update(c_npamethodmapping, criteria, transaction, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' Builds a partial update: only properties that have a value appear in the SET list, so a
		''' property left as Nothing leaves its column unchanged. To store NULL, the caller sets the
		''' property to Integer.MinValue or DateTime.MinValue. Returns the number of rows affected,
		''' or 0 without touching the database when no property has a value.
		''' </summary>
		Public Shared Function Update(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database

			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()

			' The comma is added only when the builder already holds text, so the list never
			' starts with a separator; with only AccountHeadId and LastModifiedOn set, the result
			' is those two assignments joined by a single comma.
			If c_npamethodmapping.AccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If c_npamethodmapping.NPAMethodMasterId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("NPAMethodMasterId = {0}", db.BuildParameterName("NPAMethodMasterId"))
			End If
			If c_npamethodmapping.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If c_npamethodmapping.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If c_npamethodmapping.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If c_npamethodmapping.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' This check has to run before the update prefix is inserted, since after that the
			' builder is never empty.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Criteria text is appended exactly as given as the WHERE condition, so it must be a
			' valid SQL predicate over this table's columns; an empty string means update by key.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  NPAMethodMappingId = {0}", db.BuildParameterName("NPAMethodMappingId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

            ' Prefixing at position 0 only after the SET list and WHERE clause are complete gives
            ' "update c_NPAMethodMapping set ... where ...".
            sqlQuery.Insert(0, "update c_NPAMethodMapping set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' Parameters are added under exactly the same HasValue tests that built the SET list,
			' so every placeholder gets one value; changing one condition without the other leaves
			' a placeholder without a value or adds a parameter nothing refers to.
			If c_npamethodmapping.AccountHeadId.HasValue Then
				' Integer.MinValue marks a column to be set to NULL, since Nothing already means
				' leave the column alone.
				If c_npamethodmapping.AccountHeadId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, c_npamethodmapping.AccountHeadId)
				End If
			End If
			If c_npamethodmapping.NPAMethodMasterId.HasValue Then
				If c_npamethodmapping.NPAMethodMasterId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("NPAMethodMasterId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("NPAMethodMasterId"), DbType.Int32, c_npamethodmapping.NPAMethodMasterId)
				End If
			End If
			If c_npamethodmapping.CreatedBy.HasValue Then
				If c_npamethodmapping.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_npamethodmapping.CreatedBy)
				End If
			End If
			If c_npamethodmapping.CreatedOn.HasValue Then
				If c_npamethodmapping.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_npamethodmapping.CreatedOn)
				End If
			End If
			If c_npamethodmapping.LastModifiedBy.HasValue Then
				If c_npamethodmapping.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_npamethodmapping.LastModifiedBy)
				End If
			End If
			If c_npamethodmapping.LastModifiedOn.HasValue Then
				If c_npamethodmapping.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_npamethodmapping.LastModifiedOn)
				End If
			End If
			' The key parameter is added only when the WHERE clause is the default key comparison;
			' with caller criteria there is no placeholder for it.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NPAMethodMappingId"), DbType.Int32, c_npamethodmapping.NPAMethodMappingId)
			End If

			' Returns the count reported by ExecuteNonQuery, which is 0 when no row matched the
			' key or the criteria.
			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function
#End Region

#Region "Delete"
		''' <summary>
		''' Overloads that take an object delete by its NPAMethodMappingId, so the object must not
		''' be Nothing.
		''' </summary>
		Public Shared Function Delete(ByVal c_npamethodmapping As c_NPAMethodMapping) As Integer

			Dim returnValue As Integer = Delete(c_npamethodmapping, Nothing, Nothing, String.Empty)
			Return returnValue

		End Function

		Public Shared Function Delete(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Delete(c_npamethodmapping, Nothing, transaction, String.Empty)
			Return returnValue

		End Function

		Public Shared Function Delete(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim returnValue As Integer = Delete(c_npamethodmapping, Nothing, transaction, connectionStringName)
			Return returnValue

		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the object, which works because the key is read
		''' only when criteria is empty; criteria must therefore be non-empty here.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer

			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue

		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' Deletes by key when criteria is empty, and otherwise deletes every row matching the
		''' criteria text; returns the affected row count.
		''' </summary>
		Public Shared Function Delete(ByVal c_npamethodmapping As c_NPAMethodMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database

			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder()
			sqlQuery.AppendFormat("delete from c_NPAMethodMapping")

			' Criteria is placed exactly as given after "where", so it must be a complete SQL
			' condition on this table.
			If (String.IsNullOrEmpty(criteria)) Then
				sqlQuery.AppendFormat(" where NPAMethodMappingId =  {0}", db.BuildParameterName("NPAMethodMappingId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NPAMethodMappingId"), DbType.Int32, c_npamethodmapping.NPAMethodMappingId)
			End If

			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function
#End Region

#Region "Retrieve"
		''' <summary>
		''' Reads the whole table when criteria is empty, and otherwise only rows matching the
		''' criteria predicate, then maps them through BuildList; no matching rows gives an empty
		''' list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_NPAMethodMapping)
			Dim db As Database

			Dim tableName As String = "select * from c_NPAMethodMapping"

			If (Not String.IsNullOrEmpty(criteria)) Then
				tableName = tableName & " where " & criteria
			End If

			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing

			' BuildList reads the reader to the end inside the Try, and the Finally closes the
			' reader whether the mapping succeeded or threw.
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, tableName), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' Returns every row of the table, using the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of c_NPAMethodMapping)
			Dim returnValue As List(Of c_NPAMethodMapping) = c_NPAMethodMappingDalc.Retrieve(String.Empty, String.Empty)
			Return returnValue
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_NPAMethodMapping)

			Dim returnValue As List(Of c_NPAMethodMapping) = c_NPAMethodMappingDalc.Retrieve(criteria, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' The integer key is formatted straight into the criteria; for key 42 the query becomes
		''' "select * from c_NPAMethodMapping where NPAMethodMappingId = 42". Returns the first
		''' matching object, or Nothing when no row has that key.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal npamethodmappingid As Integer, ByVal connectionStringName As String) As c_NPAMethodMapping
			Dim c_npamethodmappingList As List(Of c_NPAMethodMapping) = Retrieve(String.Format("NPAMethodMappingId = {0}", npamethodmappingid), connectionStringName)
			If c_npamethodmappingList.Count = 0 Then
				Return Nothing
			End If
			Return c_npamethodmappingList(0)

		End Function
		Public Shared Function RetrieveByKey(ByVal npamethodmappingid As Integer) As c_NPAMethodMapping
			Dim returnValue As c_NPAMethodMapping = c_NPAMethodMappingDalc.RetrieveByKey(npamethodmappingid, String.Empty)
			Return returnValue
		End Function

#End Region

#Region "BuildList"
		''' <summary>
		''' Reads rows in reader order and maps each of the seven columns by name, so the result set
		''' must contain all of them. A NULL column is skipped, leaving that property at the value a
		''' new c_NPAMethodMapping starts with.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_NPAMethodMapping)
			Dim c_npamethodmappingList As List(Of c_NPAMethodMapping) = New List(Of c_NPAMethodMapping)
			Dim mappingItem As c_NPAMethodMapping

			Do While dataReader.Read()

				mappingItem = New c_NPAMethodMapping()
				If Not IsDBNull(dataReader("NPAMethodMappingId")) Then
                    mappingItem.NPAMethodMappingId = CType(dataReader("NPAMethodMappingId"), Integer)
				End If
				If Not IsDBNull(dataReader("AccountHeadId")) Then
					mappingItem.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
				End If
				If Not IsDBNull(dataReader("NPAMethodMasterId")) Then
					mappingItem.NPAMethodMasterId = CType(dataReader("NPAMethodMasterId"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					mappingItem.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					mappingItem.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					mappingItem.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					mappingItem.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				c_npamethodmappingList.Add(mappingItem)
			Loop

			Return c_npamethodmappingList


		End Function
#End Region

#Region "ToListOfObject(DataTable dt)"
		''' <summary>
		''' Copies each row of dt into a new c_NPAMethodMapping by matching every public property of
		''' the type to the column of the same name, so dt needs a column for each property. An
		''' empty table gives Nothing, not an empty list, so callers must check for Nothing.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_NPAMethodMapping)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim c_npamethodmappingList As List(Of c_NPAMethodMapping) = New List(Of c_NPAMethodMapping)()
			Dim mappingItem As New c_NPAMethodMapping
			Dim obj As Object
			Dim dr As DataRow
			' The property list is read once from the type and reused for every row; the instance
			' created above only serves to reach the type and is replaced inside the loop.
			Dim props As PropertyInfo() = mappingItem.GetType().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				mappingItem = New c_NPAMethodMapping()

				For Each prop As PropertyInfo In props
					' DBNull is turned into Nothing before SetValue, because DBNull cannot be
					' assigned to the object's typed properties.
					obj = dr(prop.Name)
					If obj Is DBNull.Value Then
						prop.SetValue(mappingItem, Nothing, Nothing)
					Else
						prop.SetValue(mappingItem, obj, Nothing)
					End If
				Next

				c_npamethodmappingList.Add(mappingItem)
			Next

			mappingItem = Nothing
			props = Nothing
			Return c_npamethodmappingList

		End Function
#End Region

#Region "ToDataTable(List(Of c_NPAMethodMapping) c_npamethodmappingList)"
		''' <summary>
		''' Builds a DataTable with one column per public property of the first item's type and one
		''' row per list item; an empty list gives Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal c_npamethodmappingList As List(Of c_NPAMethodMapping)) As DataTable
			If c_npamethodmappingList.Count = 0 Then
				Return Nothing
			End If

			Dim props As PropertyInfo() = c_npamethodmappingList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			For i As Integer = 0 To props.Length - 1
				Dim prop As PropertyInfo = props(i)
				' DataColumn does not accept Nullable types, so a generic property type is reduced
				' to its type argument from its name: "System.Nullable`1[System.Int32]" is cut at
				' "[" and stripped of brackets, leaving "System.Int32", which Type.GetType then
				' resolves without throwing and ignoring case.
				If prop.PropertyType.IsGenericType = True Then
					dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
			Next

			Dim mappingItem As c_NPAMethodMapping
			Dim dr As DataRow
			Dim obj As Object
			For Each mappingItem In c_npamethodmappingList
				dr = dt.NewRow()
				For Each prop As PropertyInfo In props
					obj = prop.GetValue(mappingItem, Nothing)
					' A Nothing property value, such as an empty Nullable, is written as DBNull so
					' the row holds a database-style null.
					If obj Is Nothing Then
						dr(prop.Name) = DBNull.Value
					Else
						dr(prop.Name) = prop.GetValue(mappingItem, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			props = Nothing
			Return dt

		End Function
#End Region

End Class
End Namespace
