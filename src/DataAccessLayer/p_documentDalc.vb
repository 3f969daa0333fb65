#Region "Namespace Reference"
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
#Region "p_documentDalc"
	''' <summary>
	''' Maps p_document objects to and from the p_document table through Enterprise Library Database
	''' objects. Each public insert, update, delete and retrieve overload forwards to one
	''' full-parameter method for its operation. That method uses the given connection string name,
	''' or the ConfigManager default when the name is empty. It builds SQL text whose parameter
	''' names come from BuildParameterName, and runs it either on its own connection or inside the
	''' caller's DbTransaction. Rows are read back into objects by BuildList, and two reflection
	''' helpers convert between lists of p_document and DataTable by matching column names to
	''' property names. No state is kept between calls, and each call creates its own Database
	''' object.
	''' </summary>
	Public Class p_documentDalc
#Region "InsertMethods"
		
		''' <summary>
		''' Uses the default connection and no transaction, and throws away the generated
		''' DocumentId.
		''' </summary>
		Public Shared Sub Insert(p_document As p_document)
			Dim DocumentId As Int32 = 0
			Insert(p_document, CType(Nothing, DbTransaction), String.Empty, DocumentId)
		End Sub
		Public Shared Sub Insert(p_document As p_document, connectionStringName As String)
			Dim DocumentId As Int32 = 0
			Insert(p_document, CType(Nothing, DbTransaction), connectionStringName, DocumentId)
		End Sub
		Public Shared Sub Insert(p_document As p_document, ByRef DocumentId As Int32)
			Insert(p_document, CType(Nothing, DbTransaction), String.Empty, DocumentId)
		End Sub
		Public Shared Sub Insert(p_document As p_document, connectionStringName As String, ByRef DocumentId As Int32)
			Insert(p_document, CType(Nothing, DbTransaction), connectionStringName, DocumentId)
		End Sub
		Public Shared Sub Insert(p_document As p_document, transaction As DbTransaction, ByRef DocumentId As Int32)
			Insert(p_document, transaction, String.Empty, DocumentId)
		End Sub
		Public Shared Sub Insert(p_document As p_document, transaction As DbTransaction, connectionStringName As String)
			Dim DocumentId As Int32 = 0
			Insert(p_document, transaction, connectionStringName, DocumentId)
		End Sub
		Public Shared Sub Insert(p_document As p_document, transaction As DbTransaction)
			Dim DocumentId As Int32 = 0
			Insert(p_document, transaction, String.Empty, DocumentId)
		End Sub
		
		''' <summary>
		''' Inserts every column except DocumentId, so the table supplies the key. The generated key
		''' is written back through the ByRef DocumentId argument. A Nothing property is sent as
		''' DBNull. Both date properties are also sent as DBNull when they hold DateTime.MinValue,
		''' so the column receives an explicit NULL rather than its default value.
		''' </summary>
		Public Shared Sub Insert(p_document As p_document, transaction As DbTransaction, connectionStringName As String, ByRef DocumentId As Int32)
			' Create the database object, passing in the Connection string name or nothing to use default 
			Dim database As Database
			' Both Nothing and "" fall through to ConfigManager.ConnectionStringName, which is why
			' the overloads pass String.Empty when no name is given.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim ValueToInsert As Object
			Dim insertQuery As New StringBuilder
			insertQuery.Append("insert into p_document(")
			insertQuery.Append("[SchemePurposeId], [DocumentName], [Remarks], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			insertQuery.Append(") values( ")
			' BuildParameterName adds the provider's prefix, giving "@SchemePurposeId" on SQL
			' Server. The same call is repeated when each parameter is added, so the name in the
			' SQL text and the parameter name always match.
			insertQuery.AppendFormat("{0}", database.BuildParameterName("SchemePurposeId"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("DocumentName"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("Remarks"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("IsActive"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
			insertQuery.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
			insertQuery.Append(")")
			' Appending scope_identity() to the same batch makes ExecuteScalar return the identity
			' value created by this insert. For example, if the new row gets key 57, DocumentId
			' becomes 57.
			insertQuery.Append(" select scope_identity()")
			' create a DBCommand, based on the InsertSql statement
			cmd = database.GetSqlStringCommand(insertQuery.ToString())
			' add parameters to the command
			If p_document.SchemePurposeId IsNot Nothing Then
				ValueToInsert = p_document.SchemePurposeId
			Else
				ValueToInsert = DBNull.Value
			End If
			' One parameter is added for each placeholder in the values list, whether or not the
			' property was set.
			database.AddInParameter(cmd, database.BuildParameterName("SchemePurposeId"), DbType.Int32, ValueToInsert)
			If p_document.DocumentName IsNot Nothing Then
				ValueToInsert = p_document.DocumentName
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("DocumentName"), DbType.String, ValueToInsert)
			If p_document.Remarks IsNot Nothing Then
				ValueToInsert = p_document.Remarks
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, ValueToInsert)
			If p_document.IsActive IsNot Nothing Then
				ValueToInsert = p_document.IsActive
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("IsActive"), DbType.Boolean, ValueToInsert)
			If p_document.CreatedBy IsNot Nothing Then
				ValueToInsert = p_document.CreatedBy
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, ValueToInsert)
			' DateTime.MinValue is treated here as "no date", the same as Nothing.
			If p_document.CreatedOn IsNot Nothing AndAlso p_document.CreatedOn.Value <> DateTime.MinValue Then
				ValueToInsert = p_document.CreatedOn
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, ValueToInsert)
			If p_document.LastModifiedBy IsNot Nothing Then
				ValueToInsert = p_document.LastModifiedBy
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, ValueToInsert)
			If p_document.LastModifiedOn IsNot Nothing AndAlso p_document.LastModifiedOn.Value <> DateTime.MinValue Then
				ValueToInsert = p_document.LastModifiedOn
			Else
				ValueToInsert = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, ValueToInsert)
			Try
				' Without a transaction, the Database object opens and closes its own connection.
				' With a transaction, the command runs on that transaction's connection, and
				' committing or rolling back is left to the caller. CInt converts the numeric
				' scope_identity result into Int32.
				If transaction Is Nothing Then
					DocumentId = CInt(database.ExecuteScalar(cmd))
				Else
					DocumentId = CInt(database.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed. This keeps a
				' caller's transaction connection open for the statements that follow.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub
#End Region

#Region "UpdateMethods"
		''' <summary>
		''' A Nothing criteria makes the full Update match the row by p_document.DocumentId.
		''' </summary>
		Public Shared Function Update(p_document As p_document) As Int32
			Return Update(p_document, CStr(Nothing), CType(Nothing, DbTransaction), String.Empty)
		End Function
		Public Shared Function Update(p_document As p_document, transaction As DbTransaction) As Int32
			Return Update(p_document, CStr(Nothing), transaction, String.Empty)
		End Function
		Public Shared Function Update(p_document As p_document, transaction As DbTransaction, connectionStringName As String) As Int32
			Return Update(p_document, CStr(Nothing), transaction, connectionStringName)
		End Function
		Public Shared Function Update(p_document As p_document, criteria As String) As Int32
			Return Update(p_document, criteria, CType(Nothing, DbTransaction), String.Empty)
		End Function
		Public Shared Function Update(p_document As p_document, criteria As String, connectionStringName As String) As Int32
			Return Update(p_document, criteria, CType(Nothing, DbTransaction), connectionStringName)
		End Function
		Public Shared Function Update(p_document As p_document, criteria As String, transaction As DbTransaction) As Int32
			Return Update(p_document, criteria, transaction, String.Empty)
		End Function
		Public Shared Function Update(p_document As p_document, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
			' Create the database object, passing in the Connection string name or nothing to use default 
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim updateQuery As New StringBuilder
			
			If p_document.SchemePurposeId IsNot Nothing Then
				' A comma goes before a column only when an earlier column has already been
				' written, so the list never starts with a separator.
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("SchemePurposeId = {0}", database.BuildParameterName("SchemePurposeId"))
			End If
			If p_document.DocumentName IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("DocumentName = {0}", database.BuildParameterName("DocumentName"))
			End If
			If p_document.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If
			If p_document.IsActive IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("IsActive = {0}", database.BuildParameterName("IsActive"))
			End If
			If p_document.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If p_document.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If p_document.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If p_document.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
					updateQuery.Append(", ")
				End If
				updateQuery.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If

			' When no property is set, the method returns 0 without building a command or touching
			' the database.
			If updateQuery.Length = 0 Then
				Return 0
			End If

			' When criteria is given, it is appended as the where clause exactly as written and
			' replaces the DocumentId match. The DocumentId parameter is then left out below.
			If String.IsNullOrEmpty(criteria) Then
				updateQuery.AppendFormat("  where  DocumentId = {0}", database.BuildParameterName("DocumentId"))
			Else
				updateQuery.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is added only after the emptiness check, so that check
			' measured just the SET list.
			updateQuery.Insert(0, "update p_document set ")
			cmd = database.GetSqlStringCommand(updateQuery.ToString())
			
			If p_document.SchemePurposeId IsNot Nothing Then
				' Int32.MinValue is the marker for writing NULL into SchemePurposeId. DocumentName
				' and Remarks have no such marker, so an empty string is written as an empty
				' string.
				If p_document.SchemePurposeId.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("SchemePurposeId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("SchemePurposeId"), DbType.Int32, p_document.SchemePurposeId)
				End If
			End If
			' The order of the AddInParameter calls follows the order used in the SET list. Each
			' parameter is added under the same condition that put its column in that list.
			If p_document.DocumentName IsNot Nothing Then
				database.AddInParameter(cmd, database.BuildParameterName("DocumentName"), DbType.String, p_document.DocumentName)
			End If
			If p_document.Remarks IsNot Nothing Then
				database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, p_document.Remarks)
			End If
			If p_document.IsActive IsNot Nothing Then
				database.AddInParameter(cmd, database.BuildParameterName("IsActive"), DbType.Boolean, p_document.IsActive)
			End If
			If p_document.CreatedBy IsNot Nothing Then
				If p_document.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, p_document.CreatedBy)
				End If
			End If
			' Unlike Insert, Update puts CreatedOn in the SET list even when it holds
			' DateTime.MinValue, and then writes NULL for it.
			If p_document.CreatedOn IsNot Nothing Then
				If p_document.CreatedOn.Value = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_document.CreatedOn)
				End If
			End If
			If p_document.LastModifiedBy IsNot Nothing Then
				If p_document.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_document.LastModifiedBy)
				End If
			End If
			If p_document.LastModifiedOn IsNot Nothing Then
				If p_document.LastModifiedOn.Value = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_document.LastModifiedOn)
				End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("DocumentId"), DbType.Int32, p_document.DocumentId)
			End If
			Try
				' ExecuteNonQuery returns the number of rows changed, which becomes the method's
				' result. A key match on a missing row gives 0.
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(cmd)
				Else
					Return database.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "DeleteMethods"
		''' <summary>
		''' Deletes the single row whose DocumentId matches the object's DocumentId.
		''' </summary>
		Public Shared Function Delete(p_document As p_document) As Int32
			Return Delete(p_document, CStr(Nothing), CType(Nothing, DbTransaction), String.Empty)
		End Function
		Public Shared Function Delete(p_document As p_document, transaction As DbTransaction) As Int32
			Return Delete(p_document, CStr(Nothing), transaction, String.Empty)
		End Function
		Public Shared Function Delete(p_document As p_document, transaction As DbTransaction, connectionStringName As String) As Int32
			Return Delete(p_document, CStr(Nothing), transaction, connectionStringName)
		End Function
		''' <summary>
		''' These criteria-only overloads pass Nothing as the document, so the criteria must not be
		''' empty. Otherwise the full Delete reads DocumentId from that Nothing object.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Int32
			Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), String.Empty)
		End Function
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), connectionStringName)
		End Function
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <summary>
		''' With empty criteria, deletes by p_document.DocumentId. Otherwise criteria becomes the
		''' where clause as written. Returns the number of rows deleted.
		''' </summary>
		Public Shared Function Delete(p_document As p_document, criteria As String, transaction As DbTransaction, connectionStringName As String) As Int32
			' Create the database object, passing in the Connection string name or nothing to use default 
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			Dim deleteSql As New StringBuilder
			deleteSql.AppendFormat("delete from p_document")
			If String.IsNullOrEmpty(criteria) Then
				deleteSql.AppendFormat(" where DocumentId =  {0}", database.BuildParameterName("DocumentId"))
			Else
				deleteSql.AppendFormat(" where {0}", criteria)
			End If

			' The command is created before the key parameter is added, because AddInParameter
			' attaches the parameter to this command.
			cmd = database.GetSqlStringCommand(deleteSql.ToString())

			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("DocumentId"), DbType.Int32, p_document.DocumentId)
			End If
			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(cmd)
				Else
					Return database.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert and Update, the connection is closed only when no caller
				' transaction owns it.
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "RetrieveMethods"
		''' <summary>
		''' Selects every column and adds " where " plus criteria only when criteria is not empty.
		''' For example, "IsActive = 1" gives "select * from p_document where IsActive = 1". Never
		''' returns Nothing: a query that matches no rows gives an empty list.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_document)
			Dim database As Database
			Dim retrieveSql As String = "select * from p_document"

			If Not String.IsNullOrEmpty(criteria) Then
				retrieveSql = retrieveSql & " where " & criteria
			End If
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing

			Try
				' The reader is consumed completely by BuildList before it is closed in Finally,
				' so every object is built while the reader is still open.
				dataReader = database.ExecuteReader(CommandType.Text, retrieveSql)
				Return BuildList(dataReader)

			Catch ex As Exception
				Throw ex
			Finally
				' Closing the reader also frees the connection that Database.ExecuteReader opened
				' for it.
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

        Public Shared Function Retrieve() As List(Of p_document)
            Return Retrieve(String.Empty, String.Empty)
        End Function
		Public Shared Function Retrieve(criteria As String) As List(Of p_document)
			Return Retrieve(criteria, String.Empty)
		End Function
		''' <summary>
		''' Builds the criteria text from the integer key, so key 42 becomes "DocumentId = 42".
		''' Returns the first match, or Nothing when no row matches.
		''' </summary>
		Public Shared Function RetrieveByKey(documentid As Int32, connectionStringName As String) As p_document
			Dim p_documents As List(Of p_document) = Retrieve(String.Format("DocumentId = {0}", documentid), connectionStringName)
			If p_documents.Count = 0 Then
				Return Nothing
			Else
                Return p_documents(0)
            End If
		End Function
        Public Shared Function RetrieveByKey(documentid As Int32) As p_document
            Return RetrieveByKey(documentid, String.Empty)
        End Function
#End Region

		''' <summary>
		''' Reads each row by column name, so the reader must contain all nine columns, which
		''' "select *" provides. A NULL column is skipped, leaving that property at the value it has
		''' on a new p_document.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of p_document)
			Dim p_documentList As New List(Of p_document)
			Dim p_document As p_document
			' Each row gets a new p_document instance, so the list never holds the same object
			' twice.
			While dataReader.Read()
				p_document = New p_document()
				If Not IsDBNull(dataReader("DocumentId")) Then
					p_document.DocumentId = CInt(dataReader("DocumentId"))
				End If
				If Not IsDBNull(dataReader("SchemePurposeId")) Then
					p_document.SchemePurposeId = CInt(dataReader("SchemePurposeId"))
				End If
				If Not IsDBNull(dataReader("DocumentName")) Then
					p_document.DocumentName = CStr(dataReader("DocumentName"))
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					p_document.Remarks = CStr(dataReader("Remarks"))
				End If
				If Not IsDBNull(dataReader("IsActive")) Then
					p_document.IsActive = CBool(dataReader("IsActive"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_document.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_document.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_document.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_document.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				p_documentList.Add(p_document)
			End While
			Return p_documentList
		End Function
		
#Region "ExtendedMethod"
		
		''' <summary>
		''' Copies each row into a new p_document by setting every public property from the column
		''' with the same name. The table therefore needs a column for each property, holding a
		''' value the property can accept. An empty table returns Nothing, not an empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_document)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim p_documentList As New List(Of p_document)
			Dim p_document As New p_document()
			' The property list is read once from a template instance and reused for every row.
			Dim properties() As PropertyInfo = p_document.GetType().GetProperties()
			For count As Int32 = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(count)
				p_document = New p_document()
				For Each pro As PropertyInfo In properties
					' A DBNull cell becomes Nothing on the property.
					If dr(pro.Name) Is DBNull.Value Then
						pro.SetValue(p_document, Nothing, Nothing)
					Else
						pro.SetValue(p_document, dr(pro.Name), Nothing)
					End If
				Next
				p_documentList.Add(p_document)
			Next
			p_document = Nothing
			properties = Nothing
			Return p_documentList
		End Function
		''' <summary>
		''' Builds one DataColumn for each public property of the first element and one DataRow for
		''' each list element, turning Nothing values into DBNull. An empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_documentList As List(Of p_document)) As DataTable
			If p_documentList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As PropertyInfo = p_documentList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim count As Int32 = 0
			While count < properties.Length
				Dim [property] As PropertyInfo = properties(count)
				' For a generic property type such as Nullable(Of Int32), whose name is
				' "System.Nullable`1[System.Int32]", the text from the first "[" onward is kept
				' and the brackets are removed. This gives "System.Int32", which Type.GetType
				' resolves without throwing and ignoring case.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name,
						[Type].GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				count += 1
			End While
			Dim dr As DataRow
			count = 0
			While count < p_documentList.Count
				Dim p_document As p_document = p_documentList(count)
				dr = dt.NewRow()
				For Each [property] As PropertyInfo In properties
					' GetValue is called once to test for Nothing and again to store the value.
					If [property].GetValue(p_document, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(p_document, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				count += 1
			End While
			dr = Nothing
			properties = Nothing
			Return dt
		End Function
#End Region
		
	End Class
#End Region

End Namespace
