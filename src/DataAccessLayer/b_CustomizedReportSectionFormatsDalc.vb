Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data-access methods for the b_CustomizedReportSectionFormats table: insert, update and
''' delete by key or by a caller-supplied where clause, retrieval into model objects, and conversion
''' between model lists and DataTables. Every public overload passes its arguments on to one
''' full-signature method per operation. That method resolves the Database from a connection string
''' name, builds parameterised SQL with BuildParameterName, and runs it either on its own or inside
''' the caller's DbTransaction.
''' </summary>
Public Class b_CustomizedReportSectionFormatsDalc

#Region " Insert Functions "
	''' <summary>
	''' Overloads without a ByRef id pass a throwaway local, so the generated key is fetched and
	''' then discarded. Overloads without a connection name pass String.Empty, which selects the
	''' configured default.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats)
		Dim customizedReportSectionFormatId As Integer = 0
		Insert(b_customizedreportsectionformats, Nothing, String.Empty, customizedReportSectionFormatId)
	End Sub

	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal connectionStringName As String)
		Dim customizedReportSectionFormatId As Integer = 0
		Insert(b_customizedreportsectionformats, Nothing, connectionStringName, customizedReportSectionFormatId)
	End Sub


	''' <summary>
	''' The new identity value is written back into CustomizedReportSectionFormatId once the insert
	''' has run.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByRef CustomizedReportSectionFormatId As Integer)
		Insert(b_customizedreportsectionformats, Nothing, String.Empty, CustomizedReportSectionFormatId)
	End Sub

	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal connectionStringName As String, ByRef CustomizedReportSectionFormatId As Integer)
		Insert(b_customizedreportsectionformats, Nothing, connectionStringName, CustomizedReportSectionFormatId)
	End Sub


	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction, ByRef CustomizedReportSectionFormatId As Integer)
		Insert(b_customizedreportsectionformats, transaction, String.Empty, CustomizedReportSectionFormatId)
	End Sub

	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim customizedReportSectionFormatId As Integer = 0
		Insert(b_customizedreportsectionformats, transaction, connectionStringName, customizedReportSectionFormatId)
	End Sub


	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction)
		Dim customizedReportSectionFormatId As Integer = 0
		Insert(b_customizedreportsectionformats, transaction, String.Empty, customizedReportSectionFormatId)
	End Sub


	''' <summary>
	''' Inserts one row and returns its identity through the ByRef argument. The entity's own
	''' CustomizedReportSectionFormatId is neither sent to the database nor updated.
	''' </summary>
	Public Shared Sub Insert(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CustomizedReportSectionFormatId As Integer)
		Dim db As Database
		' Nothing and an empty name both fall back to ConfigManager.ConnectionStringName. Update,
		' Delete and Retrieve apply the same rule.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As DbCommand
		Dim parameterValue As Object
		Dim builder As New StringBuilder
		builder.Append("insert into b_CustomizedReportSectionFormats(")
		builder.Append("[CustomizedReportId], [SectionName], [Height], [EnableSuppress]")
		builder.Append(") values( ")
		builder.AppendFormat("{0}", db.BuildParameterName("CustomizedReportId"))
		builder.AppendFormat(", {0}", db.BuildParameterName("SectionName"))
		builder.AppendFormat(", {0}", db.BuildParameterName("Height"))
		builder.AppendFormat(", {0}", db.BuildParameterName("EnableSuppress"))
		builder.Append(")")
		' The trailing select runs in the same batch, so ExecuteScalar reads the identity
		' generated by this insert. SQL Server returns scope_identity() as a decimal, which CInt
		' converts; for example, 42.0 becomes 42.
		builder.Append(" select scope_identity()")

		sqlCommand = db.GetSqlStringCommand(builder.ToString())
		' Each unset nullable, or a Nothing SectionName, is sent as DBNull, so Insert always
		' writes all four columns and stores NULL where the entity has no value. Integer.MinValue
		' gets no special treatment here and is stored as that number.
		If b_customizedreportsectionformats.CustomizedReportId.HasValue Then
			parameterValue = b_customizedreportsectionformats.CustomizedReportId
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, parameterValue)
		If b_customizedreportsectionformats.SectionName IsNot Nothing Then
			parameterValue = b_customizedreportsectionformats.SectionName
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("SectionName"), DbType.String, parameterValue)
		If b_customizedreportsectionformats.Height.HasValue Then
			parameterValue = b_customizedreportsectionformats.Height
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("Height"), DbType.Int32, parameterValue)
		If b_customizedreportsectionformats.EnableSuppress.HasValue Then
			parameterValue = b_customizedreportsectionformats.EnableSuppress
		Else
			parameterValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("EnableSuppress"), DbType.Boolean, parameterValue)

		' Without a transaction, the Database opens its own connection. With one, the command runs
		' on the transaction's connection, so the insert commits or rolls back together with the
		' caller's other work.
		Try
			If transaction Is Nothing Then
				CustomizedReportSectionFormatId = CInt(db.ExecuteScalar(sqlCommand))
			Else
				CustomizedReportSectionFormatId = CInt(db.ExecuteScalar(sqlCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method opened it. A transaction's connection
			' belongs to the caller and must stay open until the caller commits or rolls back.
			If transaction Is Nothing Then
				If Not (sqlCommand.Connection Is Nothing) AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Sub
#End Region

#Region " Update Functions "
	''' <summary>
	''' Overloads without criteria update by the primary key held in the entity.
	''' </summary>
	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats) As Integer
		Return Update(b_customizedreportsectionformats, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction) As Integer
		Return Update(b_customizedreportsectionformats, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(b_customizedreportsectionformats, Nothing, transaction, connectionStringName)
	End Function


	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal criteria As String) As Integer
		Return Update(b_customizedreportsectionformats, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(b_customizedreportsectionformats, criteria, Nothing, connectionStringName)
	End Function


	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(b_customizedreportsectionformats, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Writes only the properties that hold a value and returns the number of rows changed. With no
	''' criteria, the row is matched on CustomizedReportSectionFormatId; otherwise the criteria text
	''' becomes the where clause word for word and may match many rows.
	''' </summary>
	Public Shared Function Update(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As DbCommand
		Dim builder As New StringBuilder

		' A property left Nothing is left out of the set list, so its column keeps its stored
		' value. Each clause adds a comma separator only when the builder already holds text.
		If b_customizedreportsectionformats.CustomizedReportId.HasValue Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("CustomizedReportId = {0}", db.BuildParameterName("CustomizedReportId"))
		End If
		If b_customizedreportsectionformats.SectionName IsNot Nothing Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("SectionName = {0}", db.BuildParameterName("SectionName"))
		End If
		If b_customizedreportsectionformats.Height.HasValue Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("Height = {0}", db.BuildParameterName("Height"))
		End If
		If b_customizedreportsectionformats.EnableSuppress.HasValue Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("EnableSuppress = {0}", db.BuildParameterName("EnableSuppress"))
		End If

		' When every property is Nothing there is nothing to set, so the method returns 0 without
		' opening a connection.
		If String.IsNullOrEmpty(builder.ToString()) Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			builder.AppendFormat("  where  CustomizedReportSectionFormatId = {0}", db.BuildParameterName("CustomizedReportSectionFormatId"))
		Else
			builder.AppendFormat(" where {0}", criteria)
		End If
		' The update prefix is inserted last because the empty check above relies on the builder
		' holding only the set list. For example, with only Height set and no criteria, the result
		' on SQL Server is "update b_CustomizedReportSectionFormats set Height = @Height  where
		' CustomizedReportSectionFormatId = @CustomizedReportSectionFormatId".
		builder.Insert(0, "update b_CustomizedReportSectionFormats set ")

		sqlCommand = db.GetSqlStringCommand(builder.ToString())

		' Parameters are added under the same conditions that added their set clauses, so every
		' placeholder gets a value. Because Nothing means leave unchanged, Integer.MinValue in
		' CustomizedReportId or Height is how Update writes NULL. SectionName and EnableSuppress
		' have no such value and cannot be cleared through this method.
		If b_customizedreportsectionformats.CustomizedReportId.HasValue Then
			If (b_customizedreportsectionformats.CustomizedReportId.Value = Integer.MinValue) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreportsectionformats.CustomizedReportId)
			End If
		End If
		If b_customizedreportsectionformats.SectionName IsNot Nothing Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("SectionName"), DbType.String, b_customizedreportsectionformats.SectionName)
		End If
		If b_customizedreportsectionformats.Height.HasValue Then
			If (b_customizedreportsectionformats.Height.Value = Integer.MinValue) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("Height"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("Height"), DbType.Int32, b_customizedreportsectionformats.Height)
			End If
		End If
		If b_customizedreportsectionformats.EnableSuppress.HasValue Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("EnableSuppress"), DbType.Boolean, b_customizedreportsectionformats.EnableSuppress)
		End If

		' The key parameter exists only in the key form of the where clause; criteria text carries
		' its own values inline.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("CustomizedReportSectionFormatId"), DbType.Int32, b_customizedreportsectionformats.CustomizedReportSectionFormatId)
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
			If transaction Is Nothing Then
				If Not (sqlCommand.Connection Is Nothing) AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region


#Region " Delete Functions "
	Public Shared Function Delete(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats) As Integer
		Return Delete(b_customizedreportsectionformats, Nothing, Nothing, String.Empty)
	End Function

	Public Shared Function Delete(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction) As Integer
		Return Delete(b_customizedreportsectionformats, Nothing, transaction, String.Empty)
	End Function

	Public Shared Function Delete(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(b_customizedreportsectionformats, Nothing, transaction, connectionStringName)
	End Function


	''' <summary>
	''' Criteria-only overloads pass Nothing for the entity, so their criteria must not be empty. An
	''' empty criteria sends the call into the key branch, which reads the key from a null entity
	''' and throws.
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

	''' <summary>
	''' Deletes the row whose key matches the entity, or every row matching the criteria, and
	''' returns the number of rows removed. The transaction and connection rules are the same as in
	''' Insert.
	''' </summary>
	Public Shared Function Delete(ByVal b_customizedreportsectionformats As b_CustomizedReportSectionFormats, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlCommand As DbCommand
		Dim rowsAffected As Integer
		Dim builder As New StringBuilder
		builder.AppendFormat("delete from b_CustomizedReportSectionFormats")
		If String.IsNullOrEmpty(criteria) Then
			builder.AppendFormat(" where CustomizedReportSectionFormatId =  {0}", db.BuildParameterName("CustomizedReportSectionFormatId"))
		Else
			builder.AppendFormat(" where {0}", criteria)
		End If

		sqlCommand = db.GetSqlStringCommand(builder.ToString())
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("CustomizedReportSectionFormatId"), DbType.Int32, b_customizedreportsectionformats.CustomizedReportSectionFormatId)
		End If

		Try
			If transaction Is Nothing Then
				rowsAffected = db.ExecuteNonQuery(sqlCommand)
			Else
				rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not (sqlCommand.Connection Is Nothing) AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try

		Return rowsAffected
	End Function

#End Region


#Region " Retrieval Functions"
	''' <summary>
	''' Returns one model object per row of a select with an optional where clause. An empty
	''' criteria returns every row in the table, and no match yields an empty list rather than
	''' Nothing.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_CustomizedReportSectionFormats)
		Dim db As Database
		Dim dataReader As DbDataReader
		Dim query As String = "select * from b_CustomizedReportSectionFormats"
		If Not String.IsNullOrEmpty(criteria) Then
			query = query & " where " & criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		dataReader = Nothing
		Try
			dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, query), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed here whether BuildList completes or throws.
			If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try
	End Function

	Public Shared Function Retrieve() As List(Of b_CustomizedReportSectionFormats)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_CustomizedReportSectionFormats)
		Return Retrieve(criteria, String.Empty)
	End Function


	' Searches by Primary Key
	Public Shared Function RetrieveByKey(ByVal customizedreportsectionformatid As Integer, ByVal connectionStringName As String) As b_CustomizedReportSectionFormats
		' Formats the key into a criteria string (7 gives "CustomizedReportSectionFormatId = 7").
		' Returns the first match, or Nothing when no row has that key.
		Dim sectionFormatsList As List(Of b_CustomizedReportSectionFormats) = Retrieve(String.Format("CustomizedReportSectionFormatId = {0}", customizedreportsectionformatid), connectionStringName)
		If sectionFormatsList.Count = 0 Then
			Return Nothing
		Else
			Return sectionFormatsList(0)
		End If
	End Function


	' Searches by Primary Key
	Public Shared Function RetrieveByKey(ByVal customizedreportsectionformatid As Integer) As b_CustomizedReportSectionFormats
		Return RetrieveByKey(customizedreportsectionformatid, String.Empty)
	End Function

#End Region


#Region " BuildList "

	''' <summary>
	''' Reads columns by name, so the result set must contain all five columns. A NULL column leaves
	''' the matching property at its default, which is Nothing for the nullable properties.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_CustomizedReportSectionFormats)
		Dim sectionFormat As b_CustomizedReportSectionFormats
		Dim sectionFormatsList As New List(Of b_CustomizedReportSectionFormats)
		While dataReader.Read()
			sectionFormat = New b_CustomizedReportSectionFormats()
			If Not IsDBNull(dataReader("CustomizedReportSectionFormatId")) Then sectionFormat.CustomizedReportSectionFormatId = CInt(dataReader("CustomizedReportSectionFormatId"))
			If Not IsDBNull(dataReader("CustomizedReportId")) Then sectionFormat.CustomizedReportId = CInt(dataReader("CustomizedReportId"))
			If Not IsDBNull(dataReader("SectionName")) Then sectionFormat.SectionName = CStr(dataReader("SectionName"))
			If Not IsDBNull(dataReader("Height")) Then sectionFormat.Height = CInt(dataReader("Height"))
			If Not IsDBNull(dataReader("EnableSuppress")) Then sectionFormat.EnableSuppress = CBool(dataReader("EnableSuppress"))
			sectionFormatsList.Add(sectionFormat)
		End While

		Return sectionFormatsList
	End Function
#End Region

#Region "  Transform Functions "

	''' <summary>
	''' Maps each row to a new object by matching every public property from GetProperties,
	''' inherited ones included, to a column of the same name. The table must have a column for each
	''' property or the DataRow indexer throws. A table with no rows returns Nothing, not an empty
	''' list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_CustomizedReportSectionFormats)
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim condensedList As List(Of b_CustomizedReportSectionFormats) = New List(Of b_CustomizedReportSectionFormats)
			Dim singleObject As b_CustomizedReportSectionFormats = New b_CustomizedReportSectionFormats()
			Dim propertyInfoList() As PropertyInfo = singleObject.[GetType]().GetProperties()
			Dim dataRowObject As DataRow
			For i As Integer = 0 To dt.Rows.Count - 1
				dataRowObject = dt.Rows(i)
				singleObject = New b_CustomizedReportSectionFormats()
				For Each _property As PropertyInfo In propertyInfoList
					' DBNull becomes Nothing. Other values go to SetValue as stored, so each
					' column's runtime type must be assignable to its property.
					If dataRowObject(_property.Name) Is DBNull.Value Then
						_property.SetValue(singleObject, Nothing, Nothing)
					Else
						_property.SetValue(singleObject, dataRowObject(_property.Name), Nothing)
					End If
				Next
				condensedList.Add(singleObject)
			Next
			singleObject = Nothing
			propertyInfoList = Nothing
			Return condensedList
		End If
	End Function

	''' <summary>
	''' Builds a table with one column per public property and one row per object. An empty list
	''' returns Nothing, and a null list throws on Count.
	''' </summary>
	Public Shared Function ToDataTable(ByVal b_customizedreportsectionformatsList As List(Of b_CustomizedReportSectionFormats)) As DataTable
		If b_customizedreportsectionformatsList.Count = 0 Then
			Return Nothing
		Else
			Dim singleObject As b_CustomizedReportSectionFormats
			' The property list comes from the first element's runtime type, and the loop below
			' applies it to every element.
			Dim propertyInfoList() As PropertyInfo = b_customizedreportsectionformatsList(0).[GetType]().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim i As Integer
			For i = 0 To propertyInfoList.Length - 1
				Dim _property As PropertyInfo = propertyInfoList(i)
				' Generic property types are treated as Nullable(Of T) and mapped to T, because
				' DataColumn does not accept Nullable types. For example, Integer? prints as
				' "System.Nullable`1[System.Int32]"; the text from "[" with the brackets removed
				' is "System.Int32", which is resolved case-insensitively without throwing.
				If _property.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(_property.Name, Type.[GetType](_property.PropertyType.ToString().Substring(_property.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(_property.Name, _property.PropertyType))
				End If
			Next
			Dim dataRowObject As DataRow
			For i = 0 To b_customizedreportsectionformatsList.Count - 1
				singleObject = b_customizedreportsectionformatsList(i)
				dataRowObject = dt.NewRow()
				For Each _property As PropertyInfo In propertyInfoList
					' Nothing, including a Nullable with no value, is stored as DBNull.
					If _property.GetValue(singleObject, Nothing) Is Nothing Then
						dataRowObject(_property.Name) = DBNull.Value
					Else
						dataRowObject(_property.Name) = _property.GetValue(singleObject, Nothing)
					End If
				Next
				dt.Rows.Add(dataRowObject)
			Next
			dataRowObject = Nothing
			propertyInfoList = Nothing
			Return dt
		End If
	End Function
#End Region

End Class
End Namespace
