Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' Reads and writes rows of the x_OverdueLetterTemplate table through the Enterprise Library
	''' Database abstraction, mapping each column to a property of the x_OverdueLetterTemplate
	''' model. Each group of Insert, Update and Delete overloads funnels into one full-parameter
	''' worker, and the Retrieve and RetrieveByKey overloads funnel into the two-argument Retrieve.
	''' The workers use ConfigManager.ConnectionStringName when the connection name is empty.
	''' Insert, Update and Delete run on a DbTransaction when one is passed, and then leave its
	''' connection for the caller to commit or roll back. Criteria strings for Update, Delete and
	''' Retrieve are appended verbatim after "where". BuildList turns a data reader into model
	''' objects, while ToListOfObjects and ToDataTable convert between lists and DataTables by
	''' reflection over the model's public properties.
	''' </summary>
	Public Class x_OverdueLetterTemplateDalc
		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate)
			' Overloads without a ByRef id pass this local to receive the generated key, and the
			' value is then dropped.
			Dim ret As Integer = 0
			Insert(x_overduelettertemplate, Nothing, String.Empty, ret)
		End Sub

		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal connectionStringName As String)
			Dim ret As Integer = 0
			Insert(x_overduelettertemplate, Nothing, connectionStringName, ret)
		End Sub

		''' <summary>
		''' The new row's identity value is written back through the ByRef argument once the insert
		''' succeeds.
		''' </summary>
		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByRef OverdueLetterTemplateId As Integer)
			Insert(x_overduelettertemplate, Nothing, String.Empty, OverdueLetterTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal connectionStringName As String, ByRef OverdueLetterTemplateId As Integer)
			Insert(x_overduelettertemplate, Nothing, connectionStringName, OverdueLetterTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction, ByRef OverdueLetterTemplateId As Integer)
			Insert(x_overduelettertemplate, transaction, String.Empty, OverdueLetterTemplateId)
		End Sub

		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim ret As Integer = 0
			Insert(x_overduelettertemplate, transaction, connectionStringName, ret)
		End Sub

		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction)
			Dim ret As Integer = 0
			Insert(x_overduelettertemplate, transaction, String.Empty, ret)
		End Sub

		Public Shared Sub Insert(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef OverdueLetterTemplateId As Integer)
			Dim db As Database
			' Nothing or String.Empty selects the default connection name; the convenience
			' overloads pass String.Empty on purpose to reach this branch.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder
			sqlQuery.Append("insert into x_OverdueLetterTemplate(")
			' OverdueLetterTemplateId is left out of the column list so the database generates it;
			' any id already set on the model is ignored by Insert.
			sqlQuery.Append("[LetterTemplateName], [LetterFormat], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			' Each placeholder comes from BuildParameterName, which adds the provider's parameter
			' prefix, and the same call names the parameter added below, so text and parameter
			' always match.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("LetterTemplateName"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LetterFormat"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			' scope_identity() is appended to the same batch, so ExecuteScalar returns the
			' identity created by this insert rather than the rows-affected count.
			sqlQuery.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			' Unlike Update, Insert writes every column, and a property that is Nothing is sent as
			' DBNull so the column is stored as NULL.
			Dim objecttobeinsert As Object
			If Not (x_overduelettertemplate.LetterTemplateName Is Nothing) Then
				objecttobeinsert = x_overduelettertemplate.LetterTemplateName
			Else
				objecttobeinsert = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LetterTemplateName"), DbType.String, objecttobeinsert)
			If Not (x_overduelettertemplate.LetterFormat Is Nothing) Then
				objecttobeinsert = x_overduelettertemplate.LetterFormat
			Else
				objecttobeinsert = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LetterFormat"), DbType.String, objecttobeinsert)
			If Not (x_overduelettertemplate.CreatedBy Is Nothing) Then
				objecttobeinsert = x_overduelettertemplate.CreatedBy
			Else
				objecttobeinsert = DBNull.Value
			End If
			' Int32.MinValue in CreatedBy or LastModifiedBy is sent as an ordinary value here;
			' only Update treats it as a request for NULL.
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objecttobeinsert)
			' A date equal to DateTime.MinValue counts as unset and is stored as NULL, the same as
			' Nothing.
			If Not (x_overduelettertemplate.CreatedOn Is Nothing) AndAlso x_overduelettertemplate.CreatedOn.Value <> DateTime.MinValue Then
				objecttobeinsert = x_overduelettertemplate.CreatedOn
			Else
				objecttobeinsert = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objecttobeinsert)
			If Not (x_overduelettertemplate.LastModifiedBy Is Nothing) Then
				objecttobeinsert = x_overduelettertemplate.LastModifiedBy
			Else
				objecttobeinsert = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objecttobeinsert)
			If Not (x_overduelettertemplate.LastModifiedOn Is Nothing) AndAlso x_overduelettertemplate.LastModifiedOn.Value <> DateTime.MinValue Then
				objecttobeinsert = x_overduelettertemplate.LastModifiedOn
			Else
				objecttobeinsert = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objecttobeinsert)
			Try
				If (transaction Is Nothing) Then
					' scope_identity() yields a decimal, so CInt narrows it; a returned 42D
					' becomes 42 in OverdueLetterTemplateId.
					OverdueLetterTemplateId = CInt(db.ExecuteScalar(dbCommand))
				Else
					OverdueLetterTemplateId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Only the no-transaction path closes the command's connection, and only if one is
				' still attached and open; a caller's transaction connection must stay open until
				' that caller commits or rolls back.
				If transaction Is Nothing Then
					If (Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate) As Integer
			' Nothing criteria makes the worker match the row by the model's
			' OverdueLetterTemplateId.
			Dim ret As Integer = Update(x_overduelettertemplate, Nothing, Nothing, String.Empty)
			Return ret
		End Function

		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction) As Integer
			Dim ret As Integer = Update(x_overduelettertemplate, Nothing, transaction, String.Empty)
			Return ret
		End Function

		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim ret As Integer = Update(x_overduelettertemplate, Nothing, transaction, connectionStringName)
			Return ret
		End Function

		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal criteria As String) As Integer
			' With criteria, the where clause is taken verbatim and may match any number of rows,
			' all receiving the same set values.
			Dim ret As Integer = Update(x_overduelettertemplate, criteria, Nothing, String.Empty)
			Return ret
		End Function

		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim ret As Integer = Update(x_overduelettertemplate, criteria, Nothing, connectionStringName)
			Return ret
		End Function

		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim ret As Integer = Update(x_overduelettertemplate, criteria, transaction, String.Empty)
			Return ret
		End Function

		''' <summary>
		''' Returns the rows-affected count from ExecuteNonQuery, or 0 when the model has no
		''' property to write.
		''' </summary>
		Public Shared Function Update(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder
			' The SET list holds only properties that are not Nothing, so Nothing means leave the
			' column unchanged here, unlike Insert where it writes NULL.
			If Not (x_overduelettertemplate.LetterTemplateName Is Nothing) Then
				' The builder is empty only before the first assignment, so this decides whether a
				' comma is needed; with only LetterFormat and LastModifiedBy set the list becomes
				' "LetterFormat = p1, LastModifiedBy = p2", with p1 and p2 the prefixed parameter
				' names.
				If Not (String.IsNullOrEmpty(sqlQuery.ToString)) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LetterTemplateName = {0}", db.BuildParameterName("LetterTemplateName"))
			End If
			If Not (x_overduelettertemplate.LetterFormat Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlQuery.ToString)) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LetterFormat = {0}", db.BuildParameterName("LetterFormat"))
			End If
			If Not (x_overduelettertemplate.CreatedBy Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlQuery.ToString)) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If Not (x_overduelettertemplate.CreatedOn Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlQuery.ToString)) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If Not (x_overduelettertemplate.LastModifiedBy Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlQuery.ToString)) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If Not (x_overduelettertemplate.LastModifiedOn Is Nothing) Then
				If Not (String.IsNullOrEmpty(sqlQuery.ToString)) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' With every property Nothing there is nothing to set, so no command runs and 0 is
			' returned, the same value as an update that matched no rows.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Without criteria the single row is matched by the model's key parameter; with
			' criteria the text is used as written and the model's id is not used.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  OverdueLetterTemplateId = {0}", db.BuildParameterName("OverdueLetterTemplateId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted only now, because the emptiness checks above
			' rely on the builder holding nothing but assignments.
			sqlQuery.Insert(0, "update x_OverdueLetterTemplate set ")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			' Parameters are added under the same Nothing checks that built the SET list, so every
			' placeholder gets exactly one parameter.
			If Not (x_overduelettertemplate.LetterTemplateName Is Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LetterTemplateName"), DbType.String, x_overduelettertemplate.LetterTemplateName)
			End If
			If Not (x_overduelettertemplate.LetterFormat Is Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LetterFormat"), DbType.String, x_overduelettertemplate.LetterFormat)
			End If
			If Not (x_overduelettertemplate.CreatedBy Is Nothing) Then
				' Int32.MinValue is the way to clear CreatedBy through Update: it is sent as
				' DBNull, since a Nothing property is skipped altogether.
				If (x_overduelettertemplate.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_overduelettertemplate.CreatedBy)
				End If
			End If
			If Not (x_overduelettertemplate.CreatedOn Is Nothing) Then
				' DateTime.MinValue plays the same role for dates and writes NULL into the column.
				If (x_overduelettertemplate.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_overduelettertemplate.CreatedOn)
				End If
			End If
			If Not (x_overduelettertemplate.LastModifiedBy Is Nothing) Then
				If (x_overduelettertemplate.LastModifiedBy.Value = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_overduelettertemplate.LastModifiedBy)
				End If
			End If
			If Not (x_overduelettertemplate.LastModifiedOn Is Nothing) Then
				If (x_overduelettertemplate.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_overduelettertemplate.LastModifiedOn)
				End If
			End If
			' The key parameter is only added when the where clause above uses its placeholder,
			' keeping the parameter list in step with the text.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OverdueLetterTemplateId"), DbType.Int32, x_overduelettertemplate.OverdueLetterTemplateId)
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
				' As in Insert, the connection is closed only when the command did not run on a
				' caller's transaction.
				If transaction Is Nothing Then
					If (Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Delete(ByVal x_overduelettertemplate As x_OverdueLetterTemplate) As Integer
			' Model-based overloads delete by the model's OverdueLetterTemplateId, so the model
			' must not be Nothing.
			Dim ret As Integer = Delete(x_overduelettertemplate, Nothing, Nothing, String.Empty)
			Return ret
		End Function

		Public Shared Function Delete(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction) As Integer
			Dim ret As Integer = Delete(x_overduelettertemplate, Nothing, transaction, String.Empty)
			Return ret
		End Function

		Public Shared Function Delete(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim ret As Integer = Delete(x_overduelettertemplate, Nothing, transaction, connectionStringName)
			Return ret
		End Function

		Public Shared Function Delete(ByVal criteria As String) As Integer
			' Criteria-only overloads pass Nothing for the model, so they need non-empty criteria;
			' empty criteria would make the worker read the key from a Nothing model.
			Dim ret As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return ret
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim ret As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return ret
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim ret As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return ret
		End Function

		''' <summary>
		''' Returns the number of rows deleted; non-empty criteria replace the key match entirely
		''' and can remove many rows.
		''' </summary>
		Public Shared Function Delete(ByVal x_overduelettertemplate As x_OverdueLetterTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder
			sqlQuery.AppendFormat("delete from x_OverdueLetterTemplate")
			' The where clause follows the same rule as Update: key placeholder without criteria,
			' verbatim criteria otherwise.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where OverdueLetterTemplateId =  {0}", db.BuildParameterName("OverdueLetterTemplateId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			' The key parameter exists only when the placeholder above was written.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OverdueLetterTemplateId"), DbType.Int32, x_overduelettertemplate.OverdueLetterTemplateId)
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
				If transaction Is Nothing Then
					If (Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_OverdueLetterTemplate)
			' BuildList reads the seven mapped columns by name, so extra columns are ignored but
			' every mapped one must be present in the result.
			Dim sqlQuery As String = "select * from x_OverdueLetterTemplate"
			' Empty or Nothing criteria returns every row in the table.
			If Not (String.IsNullOrEmpty(criteria)) Then
				sqlQuery = (sqlQuery + (" where " + criteria))
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' Retrieve has no transaction overload; the reader always runs on its own
				' connection from the chosen Database.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				' BuildList reads the reader to its end before the Finally block runs, so the
				' returned list no longer depends on the reader.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether BuildList finishes or throws partway through.
				If (Not (dataReader Is Nothing) AndAlso Not (dataReader.IsClosed)) Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of x_OverdueLetterTemplate)
			Dim ret As List(Of x_OverdueLetterTemplate) = Retrieve(String.Empty, String.Empty)
			Return ret
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_OverdueLetterTemplate)
			Dim ret As List(Of x_OverdueLetterTemplate) = Retrieve(criteria, String.Empty)
			Return ret
		End Function

		Public Shared Function RetrieveByKey(ByVal overduelettertemplateid As Int32) As x_OverdueLetterTemplate
			Dim ret As x_OverdueLetterTemplate = RetrieveByKey(overduelettertemplateid, String.Empty)
			Return ret
		End Function

		Public Shared Function RetrieveByKey(ByVal overduelettertemplateid As Int32, ByVal connectionStringName As String) As x_OverdueLetterTemplate
			' The key is formatted into a criteria string, so id 7 gives "where
			' OverdueLetterTemplateId = 7"; the first matching row is returned, or Nothing when
			' none matches.
			Dim coll As List(Of x_OverdueLetterTemplate) = Retrieve(String.Format("OverdueLetterTemplateId = {0}", overduelettertemplateid), connectionStringName)
			If (coll.Count = 0) Then
				Return Nothing
			Else
				Return coll(0)
			End If
		End Function

		''' <summary>
		''' Builds one new model per row; a NULL column leaves its property at the model's default
		''' instead of assigning anything.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_OverdueLetterTemplate)
			Dim lst As List(Of x_OverdueLetterTemplate) = New List(Of x_OverdueLetterTemplate)
			While dataReader.Read
				Dim x_overduelettertemplate As x_OverdueLetterTemplate = New x_OverdueLetterTemplate
				If Not (IsDBNull(dataReader("OverdueLetterTemplateId"))) Then
					' CInt, CStr and CDate convert the boxed column values; a column whose value
					' cannot convert throws and ends the whole read.
					x_overduelettertemplate.OverdueLetterTemplateId = CInt(dataReader("OverdueLetterTemplateId"))
				End If
				If Not (IsDBNull(dataReader("LetterTemplateName"))) Then
					x_overduelettertemplate.LetterTemplateName = CStr(dataReader("LetterTemplateName"))
				End If
				If Not (IsDBNull(dataReader("LetterFormat"))) Then
					x_overduelettertemplate.LetterFormat = CStr(dataReader("LetterFormat"))
				End If
				If Not (IsDBNull(dataReader("CreatedBy"))) Then
					x_overduelettertemplate.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not (IsDBNull(dataReader("CreatedOn"))) Then
					x_overduelettertemplate.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
					x_overduelettertemplate.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
					x_overduelettertemplate.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				lst.Add(x_overduelettertemplate)
			End While
			Return lst
		End Function

		''' <summary>
		''' Returns Nothing rather than an empty list for a table with no rows, so callers must
		''' check for Nothing before iterating.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_OverdueLetterTemplate)
			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If
			Dim coll As List(Of x_OverdueLetterTemplate) = New List(Of x_OverdueLetterTemplate)
			Dim x_overduelettertemplate As x_OverdueLetterTemplate = New x_OverdueLetterTemplate
			' Properties are read once from a sample instance and reused for every row; each
			' public property needs a column of the same name, and SetValue assigns the raw column
			' value without converting it.
			Dim props() As PropertyInfo = x_overduelettertemplate.GetType.GetProperties
			Dim row As DataRow
			Dim i As Int32 = 0
			While (i < dt.Rows.Count)
				row = dt.Rows(i)
				' A fresh instance per row keeps list entries from sharing state.
				x_overduelettertemplate = New x_OverdueLetterTemplate
				For Each p As PropertyInfo In props
					If row(p.Name) Is DBNull.Value Then
						' DBNull is turned into Nothing because SetValue cannot store DBNull in a
						' typed property.
						p.SetValue(x_overduelettertemplate, Nothing, Nothing)
					Else
						p.SetValue(x_overduelettertemplate, row(p.Name), Nothing)
					End If
				Next
				coll.Add(x_overduelettertemplate)
				i = (i + 1)
			End While
			x_overduelettertemplate = Nothing
			props = Nothing
			Return coll
		End Function

		''' <summary>
		''' Returns Nothing for an empty list, and the column set comes from the first element's
		''' runtime type.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_overduelettertemplateList As List(Of x_OverdueLetterTemplate)) As DataTable
			If (x_overduelettertemplateList.Count = 0) Then
				Return Nothing
			End If
			Dim props() As PropertyInfo = x_overduelettertemplateList(0).GetType.GetProperties
			Dim dt As DataTable = New DataTable
			Dim row As DataRow
			Dim i As Int32 = 0
			While (i < props.Length)
				Dim [property] As PropertyInfo = props(i)
				' For a generic type such as Nullable(Of Int32), ToString gives
				' "System.Nullable`1[System.Int32]"; cutting from "[" and dropping the brackets
				' leaves "System.Int32", because DataColumn cannot use Nullable types directly.
				' Type.GetType is called without throwing and ignoring case.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i = (i + 1)
			End While
			i = 0
			While (i < x_overduelettertemplateList.Count)
				Dim x_overduelettertemplate As x_OverdueLetterTemplate = x_overduelettertemplateList(i)
				row = dt.NewRow
				Dim j As Int32 = 0
				While (j < props.Length)
					Dim [property] As PropertyInfo = props(j)
					' A nullable property with no value comes back from GetValue as Nothing and is
					' stored as DBNull, the value a DataRow uses for missing data.
					If ([property].GetValue(x_overduelettertemplate, Nothing) Is Nothing) Then
						row([property].Name) = DBNull.Value
					Else
						row([property].Name) = [property].GetValue(x_overduelettertemplate, Nothing)
					End If
					j = (j + 1)
				End While
				' Rows are added in list order, so row i of the table matches element i of the
				' list.
				dt.Rows.Add(row)
				i = (i + 1)
			End While
			row = Nothing
			props = Nothing
			Return dt
		End Function
	End Class
End Namespace
