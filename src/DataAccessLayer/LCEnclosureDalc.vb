#Region "Namespace"
Option Strict Off
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
#End Region
Namespace DataAccessLayer
''' <summary>
''' Shared-only data-access class for the LCEnclosure table. Every public overload funnels into one
''' full Insert, Update, Delete or Retrieve method. Those methods build SQL text, bind values
''' through the Enterprise Library Database object, and either run inside a caller's DbTransaction
''' or open and close their own connection.
''' </summary>
Public Class LCEnclosureDalc

#Region "Insert Methods"

	''' <summary>
	''' Convenience overloads below all delegate to the four-argument Insert. They pass Nothing for
	''' the transaction and String.Empty for the connection name when these are not given. Overloads
	''' without a ByRef id use a local Integer, initialised by Nothing to 0, which receives and then
	''' discards the new identity.
	''' </summary>
	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure)
		Dim LCEnclosureId As Integer = Nothing
		Insert(lcenclosure, Nothing, String.Empty, LCEnclosureId)
	End Sub

	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByVal connectionStringName As String)
		Dim LCEnclosureId As Integer = Nothing
		Insert(lcenclosure, Nothing, connectionStringName, LCEnclosureId)
	End Sub

	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByRef LCEnclosureId As Integer)
		Insert(lcenclosure, Nothing, String.Empty, LCEnclosureId)
	End Sub

	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByVal connectionStringName As String, ByRef LCEnclosureId As Integer)
		Insert(lcenclosure, Nothing, connectionStringName, LCEnclosureId)
	End Sub

	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction, ByRef LCEnclosureId As Integer)
		Insert(lcenclosure, transaction, String.Empty, LCEnclosureId)
	End Sub

	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim LCEnclosureId As Integer = Nothing
		Insert(lcenclosure, transaction, connectionStringName, LCEnclosureId)
	End Sub

	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction)
		Dim LCEnclosureId As Integer = Nothing
		Insert(lcenclosure, transaction, String.Empty, LCEnclosureId)
	End Sub

	''' <summary>
	''' Inserts one row and writes the generated identity into LCEnclosureId. Unlike Update, every
	''' column is always listed, and a property left as Nothing is stored as NULL rather than
	''' skipped. The scalar returned by the batch is converted to Integer implicitly, which Option
	''' Strict Off allows.
	''' </summary>
	Public Shared Sub Insert(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCEnclosureId As Integer)
		Dim db As Database
		' An empty or Nothing connection name falls back to ConfigManager.ConnectionStringName.
		' Every full method in this class uses the same rule.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder

		sqlQuery = New StringBuilder
		Dim paramValue As Object
		sqlQuery.Append("insert into LCEnclosure(")
		' The column list and the placeholders below must stay in the same order, because values
		' map to columns by position in the VALUES list.
		sqlQuery.Append("[LCApplicationId], [EnclosureDoc], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EnclosureDoc"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' Appending scope_identity() in the same batch makes ExecuteScalar return the identity
		' value produced by this insert. A separate query would not be tied to this statement.
		sqlQuery.Append(" select scope_identity()")
		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

		' For each column, a Nothing property becomes DBNull.Value. The parameters are added in
		' the same order as the placeholders, so providers that bind by position also line up.
		If lcenclosure.LCApplicationId IsNot Nothing Then
			paramValue = lcenclosure.LCApplicationId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, paramValue)

		If lcenclosure.EnclosureDoc IsNot Nothing Then
			paramValue = lcenclosure.EnclosureDoc
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("EnclosureDoc"), DbType.String, paramValue)

		If lcenclosure.CreatedBy IsNot Nothing Then
			paramValue = lcenclosure.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		' A CreatedOn holding DateTime.MinValue is treated like Nothing and stored as NULL, so an
		' unset date is never sent as a real value.
		If lcenclosure.CreatedOn IsNot Nothing AndAlso lcenclosure.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = lcenclosure.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		If lcenclosure.LastModifiedBy IsNot Nothing Then
			paramValue = lcenclosure.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		' Same rule as CreatedOn: Nothing or DateTime.MinValue both become NULL.
		If lcenclosure.LastModifiedOn IsNot Nothing AndAlso lcenclosure.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = lcenclosure.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

		Try
			' With no transaction the Database object supplies its own connection; with one, the
			' command runs on the transaction's connection.
			If transaction Is Nothing Then
				LCEnclosureId = db.ExecuteScalar(dbCommand)
			Else
				LCEnclosureId = db.ExecuteScalar(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when this method owns it. A caller-supplied
			' transaction keeps its connection open so further commands can join it before commit
			' or rollback.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Overloads below delegate to the four-argument Update. A Nothing criteria means the row is
	''' matched by the entity's LCEnclosureId.
	''' </summary>
	Public Shared Function Update(ByVal lcenclosure As LCEnclosure) As Integer
		Return Update(lcenclosure, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction) As Integer
		Return Update(lcenclosure, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction, _
		ByVal connectionStringName As String) As Integer
		Return Update(lcenclosure, Nothing, transaction, connectionStringName)
	End Function

	Public Shared Function Update(ByVal lcenclosure As LCEnclosure, ByVal criteria As String) As Integer
		Return Update(lcenclosure, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal lcenclosure As LCEnclosure, ByVal criteria As String, _
		ByVal connectionStringName As String) As Integer
		Return Update(lcenclosure, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Update(ByVal lcenclosure As LCEnclosure, ByVal criteria As String, _
		ByVal transaction As DbTransaction) As Integer
		Return Update(lcenclosure, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Builds a partial UPDATE. Only properties that are not Nothing become SET clauses, so Nothing
	''' means "leave unchanged". Integer.MinValue or DateTime.MinValue means "set to NULL". Returns
	''' the affected row count, or 0 when there is nothing to set.
	''' </summary>
	Public Shared Function Update(ByVal lcenclosure As LCEnclosure, ByVal criteria As String, _
		ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder

		sqlQuery = New StringBuilder

		If lcenclosure.LCApplicationId IsNot Nothing Then
			' A comma is written only when an earlier clause already exists. With only
			' EnclosureDoc and LastModifiedOn set, the text becomes "EnclosureDoc = p1,
			' LastModifiedOn = p2", where p1 and p2 are the names from BuildParameterName.
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
		End If

		If lcenclosure.EnclosureDoc IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("EnclosureDoc = {0}", db.BuildParameterName("EnclosureDoc"))
		End If

		If lcenclosure.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If lcenclosure.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If lcenclosure.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If lcenclosure.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' No non-Nothing property means no SET clause, so the method returns 0 without creating a
		' command or touching the database.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' A non-empty criteria is appended verbatim as the WHERE text. It can therefore match many
		' rows, and the entity's key is then ignored.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  LCEnclosureId = {0}", db.BuildParameterName("LCEnclosureId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set" prefix is inserted only after the clause list is built, because the
		' empty-length check above depends on the builder holding just the SET clauses.
		sqlQuery.Insert(0, "update LCEnclosure set ")
		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

		' Parameters are added under exactly the same conditions and in the same order as the SET
		' clauses, so each placeholder has one matching parameter.
		If lcenclosure.LCApplicationId IsNot Nothing Then
			' Integer.MinValue is the sentinel for clearing a column. For example, LCApplicationId
			' = Integer.MinValue binds DBNull and sets the column to NULL.
			If lcenclosure.LCApplicationId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, lcenclosure.LCApplicationId)
			End If
		End If

		' EnclosureDoc has no clearing sentinel. An empty string is written as an empty string,
		' and this method cannot set the column to NULL.
		If lcenclosure.EnclosureDoc IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("EnclosureDoc"), DbType.String, lcenclosure.EnclosureDoc)
		End If

		If lcenclosure.CreatedBy IsNot Nothing Then
			If lcenclosure.CreatedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, lcenclosure.CreatedBy)
			End If
		End If

		If lcenclosure.CreatedOn IsNot Nothing Then
			If lcenclosure.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, lcenclosure.CreatedOn)
			End If
		End If

		If lcenclosure.LastModifiedBy IsNot Nothing Then
			If lcenclosure.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, lcenclosure.LastModifiedBy)
			End If
		End If

		If lcenclosure.LastModifiedOn IsNot Nothing Then
			If lcenclosure.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, lcenclosure.LastModifiedOn)
			End If
		End If

		' The key parameter is added only when the WHERE clause uses the key placeholder, keeping
		' parameters and placeholders consistent.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LCEnclosureId"), DbType.Int32, lcenclosure.LCEnclosureId)
		End If

		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows the UPDATE affected, which becomes
				' the method's result.
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function

#End Region

#Region "Delete Methods"

	''' <summary>
	''' Overloads below delegate to the four-argument Delete. Entity-based overloads delete by key;
	''' criteria-based overloads pass Nothing for the entity.
	''' </summary>
	Public Shared Function Delete(ByVal lcenclosure As LCEnclosure) As Integer
		Return Delete(lcenclosure, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction) As Integer
		Return Delete(lcenclosure, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(ByVal lcenclosure As LCEnclosure, ByVal transaction As DbTransaction, _
		ByVal connectionStringName As String) As Integer
		Return Delete(lcenclosure, Nothing, transaction, connectionStringName)
	End Function

	Public Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(ByVal criteria As String, _
		ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes by the entity's LCEnclosureId when criteria is empty, or by the raw criteria text
	''' otherwise, and returns the affected row count. With empty criteria a non-Nothing lcenclosure
	''' is required, since its key is read. With criteria the entity is never read.
	''' </summary>
	Public Shared Function Delete(ByVal lcenclosure As LCEnclosure, ByVal criteria As String, _
		ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder

		sqlQuery = New StringBuilder
		sqlQuery.AppendFormat("delete from LCEnclosure")

		' Criteria is inserted as raw SQL. Whatever rows it matches are all deleted.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where LCEnclosureId =  {0}", db.BuildParameterName("LCEnclosureId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

		' The key parameter is bound only for the key-based WHERE clause built above.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("LCEnclosureId"), DbType.Int32, lcenclosure.LCEnclosureId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert and Update, only a connection this method opened itself is closed. A
			' caller's transaction keeps its connection open.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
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
	''' Runs "select * from LCEnclosure", adding " where " plus the raw criteria when criteria is
	''' non-empty. The rows are mapped through BuildList. The reader is closed in Finally whether
	''' mapping succeeds or throws.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, _
		ByVal connectionStringName As String) As List(Of LCEnclosure)
		Dim sqlQuery As String
		sqlQuery = "select * from LCEnclosure"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery &= " where " & criteria
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As IDataReader = Nothing
		Try
			dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	''' <summary>
	''' With both arguments empty, no WHERE clause is added and every row is returned, using the
	''' default connection name.
	''' </summary>
	Public Shared Function Retrieve() As List(Of LCEnclosure)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of LCEnclosure)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Formats the key into a criteria string. For example, 42 gives "select * from LCEnclosure
	''' where LCEnclosureId = 42". Returns the first row found, or Nothing when there is none.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal lcenclosureid As Integer, ByVal connectionStringName As String) As LCEnclosure
		Dim objLCEnclosureList As List(Of LCEnclosure)
		objLCEnclosureList = Retrieve(String.Format("LCEnclosureId = {0}", lcenclosureid), connectionStringName)
		If objLCEnclosureList.Count = 0 Then
			Return Nothing
		Else
			Return objLCEnclosureList(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(ByVal lcenclosureid As Integer) As LCEnclosure
		Return RetrieveByKey(lcenclosureid, String.Empty)
	End Function
	
	''' <summary>
	''' Creates one LCEnclosure per reader row. A DBNull column leaves the property at its default
	''' instead of assigning. Values arrive as Object and are converted by late binding under Option
	''' Strict Off. All seven named columns must exist in the result set, since each is read by
	''' name.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of LCEnclosure)
		Dim listLCEnclosure As New List(Of LCEnclosure)

		' The loop ends when Read returns False. An empty result gives an empty list, not Nothing.
		Do While dataReader.Read()

			Dim lcenclosure As New LCEnclosure

			If Not IsDBNull(dataReader.Item("LCEnclosureId")) Then
				lcenclosure.LCEnclosureId = dataReader.Item("LCEnclosureId")
			End If

			If Not IsDBNull(dataReader.Item("LCApplicationId")) Then
				lcenclosure.LCApplicationId = dataReader.Item("LCApplicationId")
			End If

			If Not IsDBNull(dataReader.Item("EnclosureDoc")) Then
				lcenclosure.EnclosureDoc = dataReader.Item("EnclosureDoc")
			End If

			If Not IsDBNull(dataReader.Item("CreatedBy")) Then
				lcenclosure.CreatedBy = dataReader.Item("CreatedBy")
			End If

			If Not IsDBNull(dataReader.Item("CreatedOn")) Then
				lcenclosure.CreatedOn = dataReader.Item("CreatedOn")
			End If

			If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
				lcenclosure.LastModifiedBy = dataReader.Item("LastModifiedBy")
			End If

			If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
				lcenclosure.LastModifiedOn = dataReader.Item("LastModifiedOn")
			End If

			listLCEnclosure.Add(lcenclosure)
		Loop

		Return listLCEnclosure

	End Function

	''' <summary>
	''' Maps a DataTable to LCEnclosure objects by reflection. Each public property of LCEnclosure
	''' is filled from the column of the same name. DBNull becomes Nothing; other values are passed
	''' to SetValue as they are.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of LCEnclosure)

		Dim dr As DataRow
		Dim counter As Integer
		Dim lcenclosure As LCEnclosure
		Dim listLCEnclosure As List(Of LCEnclosure)
		Dim listProperties() As Reflection.PropertyInfo
		Dim property2Bind As Reflection.PropertyInfo

		' A table with no rows returns Nothing, not an empty list, so callers must check for
		' Nothing.
		If (dt.Rows.Count = 0) Then
			Return Nothing
		End If

		listLCEnclosure = New List(Of LCEnclosure)
		lcenclosure = New LCEnclosure
		' The property list is read once from a throwaway instance and reused for every row. Every
		' property must have a same-named column in the table, because each one is looked up by
		' name.
		listProperties = CType(lcenclosure.GetType.GetProperties, Reflection.PropertyInfo())

		For counter = 0 To dt.Rows.Count - 1
			dr = dt.Rows(counter)
			lcenclosure = New LCEnclosure
			For Each property2Bind In listProperties
				' Setting Nothing leaves a nullable property empty. For a non-nullable value-type
				' property, reflection stores that type's default value.
				If dr(property2Bind.Name) Is DBNull.Value Then
					property2Bind.SetValue(lcenclosure, Nothing, Nothing)
				Else
					property2Bind.SetValue(lcenclosure, dr(property2Bind.Name), Nothing)
				End If
			Next
			listLCEnclosure.Add(lcenclosure)
		Next
		lcenclosure = Nothing
		listProperties = Nothing
		Return listLCEnclosure
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first list item, then one row
	''' per item. An empty list returns Nothing.
	''' </summary>
	Public Shared Function ToDataTable(ByVal lcenclosureList As List(Of LCEnclosure)) As DataTable

		Dim dr As DataRow
		Dim dt As DataTable
		Dim index As Integer
		Dim lcenclosure As LCEnclosure
		Dim listProperties() As Reflection.PropertyInfo
		Dim property2Bind As Reflection.PropertyInfo

		If lcenclosureList.Count = 0 Then
			Return Nothing
		End If

		listProperties = CType(lcenclosureList(0).GetType.GetProperties, Reflection.PropertyInfo())
		dt = New DataTable

		index = 0
		Do While index < listProperties.Length
			property2Bind = listProperties(index)
			' For a generic property type, the column type is parsed from the type's name.
			' "System.Nullable`1[System.Int32]" is cut from "[" to give "[System.Int32]", the
			' brackets are removed to leave "System.Int32", and Type.GetType resolves it
			' case-insensitively without throwing.
			If property2Bind.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(property2Bind.Name, Type.GetType(property2Bind.PropertyType.ToString().Substring(property2Bind.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(property2Bind.Name, property2Bind.PropertyType))
			End If
			index += 1
		Loop

		index = 0
		Do While index < lcenclosureList.Count
			lcenclosure = lcenclosureList(index)
			dr = dt.NewRow()
			For Each property2Bind In listProperties
				' Properties whose value is Nothing are stored as DBNull.Value, since a DataRow
				' cell cannot hold Nothing for a typed column.
				If (property2Bind.GetValue(lcenclosure, Nothing) Is Nothing) Then
					dr(property2Bind.Name) = DBNull.Value
				Else
					dr(property2Bind.Name) = property2Bind.GetValue(lcenclosure, Nothing)
				End If
			Next
			' Each row is added to the table only after all its properties are copied, so the
			' table never holds a partly filled row.
			dt.Rows.Add(dr)
			index += 1
		Loop
		dr = Nothing
		listProperties = Nothing
		Return dt

	End Function

#End Region

End Class
End Namespace
