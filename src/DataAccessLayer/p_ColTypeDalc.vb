#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

#End Region

Namespace DataAccessLayer

	Public Class p_ColTypeDalc


#Region " Insert Method"


		''' <summary>
		''' Overloads without a ByRef ColTypeId pass a local variable so the full Insert can still
		''' write the new key, which is then discarded; an empty connection string name selects the
		''' configured default.
		''' </summary>
		Public Shared Sub Insert(ByVal p_coltype As p_ColType)
            Dim ColTypeId As Integer = 0
			Insert(p_coltype, Nothing, String.Empty, ColTypeId)
		End Sub
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByVal connectionStringName As String)
            Dim ColTypeId As Integer = 0 
			Insert(p_coltype, Nothing, connectionStringName, ColTypeId)
		End Sub
		''' <summary>
		''' The caller's ColTypeId receives the identity value generated for the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByRef ColTypeId As Integer)
			Insert(p_coltype, Nothing, String.Empty, ColTypeId)
		End Sub
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByVal connectionStringName As String, ByRef ColTypeId As Integer)
			Insert(p_coltype, Nothing, connectionStringName, ColTypeId)
		End Sub
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction, ByRef ColTypeId As Integer)
			Insert(p_coltype, transaction, String.Empty, ColTypeId)
		End Sub
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
         Dim ColTypeId As Integer = 0
			Insert(p_coltype, transaction, connectionStringName, ColTypeId)
		End Sub
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction)
			Dim ColTypeId As Integer = 0
            Insert(p_coltype, transaction, String.Empty, ColTypeId)
		End Sub
		''' <summary>
		''' Builds a parameterised insert over every non-key column, runs it and returns the
		''' generated key through ColTypeId; an empty or null connectionStringName falls back to
		''' ConfigManager.ConnectionStringName.
		''' </summary>
		Public Shared Sub Insert(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ColTypeId As Integer)

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String
            Dim paramValue As Object

			' ColTypeId is not in the column list, so the database must generate it for the
			' scope_identity query to return a value.
			Dim sqlInsertCommand As New StringBuilder

			sqlInsertCommand.Append("insert into p_ColType(")

			sqlInsertCommand.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy]," & _
				" [LastModifiedOn]")

			sqlInsertCommand.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so the same name must be
			' used here and in the matching AddInParameter call below.
			sqlInsertCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlInsertCommand.Append(")")
            ' The trailing select returns the identity created by this insert in the same batch,
            ' which is why the command runs through ExecuteScalar rather than ExecuteNonQuery.
            sqlInsertCommand.Append(" select scope_identity()")


			sqlCommand = sqlInsertCommand.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Every property that is Nothing is sent as DBNull.Value, so the column is stored as
			' NULL rather than skipped.
			If Not (p_coltype.Code Is Nothing) Then
				paramValue = p_coltype.Code
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, paramValue)
			If Not (p_coltype.Name Is Nothing) Then
				paramValue = p_coltype.Name
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, paramValue)
			If Not (p_coltype.Remarks Is Nothing) Then
				paramValue = p_coltype.Remarks
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)
			If p_coltype.Status IsNot Nothing Then
				paramValue = p_coltype.Status
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, paramValue)
			If p_coltype.CreatedBy IsNot Nothing Then
				paramValue = p_coltype.CreatedBy
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
			' A date equal to DateTime.MinValue is also sent as NULL, so an unset date is never
			' written as that value; the Int32 columns get no such check here.
			If p_coltype.CreatedOn IsNot Nothing AndAlso p_coltype.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = p_coltype.CreatedOn
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
			If p_coltype.LastModifiedBy IsNot Nothing Then
				paramValue = p_coltype.LastModifiedBy
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
			If p_coltype.LastModifiedOn IsNot Nothing AndAlso p_coltype.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = p_coltype.LastModifiedOn
			Else
			paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			Try

				If transaction Is Nothing Then
					' scope_identity comes back as a decimal, so CInt converts it; for example a
					' new row with key 42 sets ColTypeId to 42.
					ColTypeId = CInt(db.ExecuteScalar(dbCommand))

				Else
					ColTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when no transaction was supplied, because a
				' supplied transaction's connection belongs to the caller and must stay open until
				' commit or rollback.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub

#End Region

#Region "Update Overloaded Methods"


		''' <summary>
		''' Overloads without criteria target the single row whose ColTypeId matches the object's
		''' key, so that key must be set before calling.
		''' </summary>
		Public Shared Function Update(ByVal p_coltype As p_ColType) As Int32
			Return Update(p_coltype, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction) As Int32
			Return Update(p_coltype, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(p_coltype, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' With criteria the given text becomes the WHERE clause as written and may match any
		''' number of rows; the object's ColTypeId is then not used.
		''' </summary>
		Public Shared Function Update(ByVal p_coltype As p_ColType, ByVal criteria As String) As Int32
			Return Update(p_coltype, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal p_coltype As p_ColType, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(p_coltype, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal p_coltype As p_ColType, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(p_coltype, criteria, transaction, String.Empty)
		End Function

#End Region

#Region " Update Method "

		''' <summary>
		''' Writes only the properties that are not Nothing and returns the affected row count, so a
		''' caller can change one field by leaving the rest Nothing.
		''' </summary>
		Public Shared Function Update(ByVal p_coltype As p_ColType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim sqlUpdCommand As New StringBuilder

			' Each set property appends its assignment, with a comma only when the builder already
			' holds text; for example, only Name and Status set gives "Name = @Name, Status =
			' @Status" with a "@" prefix.
			If Not (p_coltype.Code Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If

			If Not (p_coltype.Name Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If

			If Not (p_coltype.Remarks Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If

			If Not (p_coltype.Status Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If

			If Not (p_coltype.CreatedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If Not (p_coltype.CreatedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If Not (p_coltype.LastModifiedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If Not (p_coltype.LastModifiedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(sqlUpdCommand.ToString()) Then
					sqlUpdCommand.Append(", ")
				End If

				sqlUpdCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' When every property is Nothing there is nothing to set, so 0 is returned and the
			' database is never opened.
			If sqlUpdCommand.Length = 0 Then
				Return 0
			End If

			' Without criteria the statement is keyed on ColTypeId, and the matching parameter is
			' added further down under the same condition.
			If String.IsNullOrEmpty(criteria) Then
                sqlUpdCommand.AppendFormat("  where  ColTypeId = {0}", db.BuildParameterName("ColTypeId"))
			Else
				sqlUpdCommand.AppendFormat(" where {0}", criteria)
			End If

			' The prefix is inserted last because the SET list is built first so the empty case
			' can be detected before any SQL is finished.
			sqlUpdCommand.Insert(0, "update p_ColType set ")

			sqlCommand = sqlUpdCommand.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' Parameters are added under exactly the same conditions as the SET list above, so
			' every placeholder in the text gets a value.
			If Not (p_coltype.Code Is Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_coltype.Code)
			End If
			If Not (p_coltype.Name Is Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_coltype.Name)
			End If
			If Not (p_coltype.Remarks Is Nothing) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_coltype.Remarks)
			End If
			If Not (p_coltype.Status Is Nothing) Then
				' Int32.MinValue in a set property means "store NULL": the column appears in the
				' SET list but receives DBNull.Value.
				If (p_coltype.Status = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_coltype.Status)
				End If
			End If
			If Not (p_coltype.CreatedBy Is Nothing) Then
				If (p_coltype.CreatedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_coltype.CreatedBy)
				End If
			End If
			If Not (p_coltype.CreatedOn Is Nothing) Then
				' DateTime.MinValue works the same way for the dates, giving a way to clear a
				' column, because Nothing leaves it unchanged.
				If (p_coltype.CreatedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_coltype.CreatedOn)
				End If
			End If
			If Not (p_coltype.LastModifiedBy Is Nothing) Then
				If (p_coltype.LastModifiedBy = Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_coltype.LastModifiedBy)
				End If
			End If
			If Not (p_coltype.LastModifiedOn Is Nothing) Then
				If (p_coltype.LastModifiedOn = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_coltype.LastModifiedOn)
				End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ColTypeId"), DbType.Int32, p_coltype.ColTypeId)

			End If

			Try

				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the update changed, which is 0 if
					' no row matched the key or criteria.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, only a connection the method opened itself is closed; one tied to
				' a transaction stays open for the caller.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try


		End Function

#End Region

#Region "Delete Overloaded Methods"

		''' <summary>
		''' Deleting by object needs a non-Nothing p_coltype, because its ColTypeId supplies the
		''' key.
		''' </summary>
		Public Shared Function Delete(ByVal p_coltype As p_ColType) As Int32
			Return Delete(p_coltype, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction) As Int32
			Return Delete(p_coltype, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal p_coltype As p_ColType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(p_coltype, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the object, which the full Delete never reads
		''' when criteria is present.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

#End Region

#Region " Delete Method "

		''' <summary>
		''' Deletes the row matching p_coltype.ColTypeId when criteria is empty, or every row
		''' matching the criteria text otherwise, and returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal p_coltype As p_ColType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim sqlDelCommand As New StringBuilder

			sqlDelCommand.AppendFormat("delete from p_ColType")

			' An empty criteria string falls back to the key comparison, so p_coltype must then be
			' non-Nothing.
			If String.IsNullOrEmpty(criteria) Then
                sqlDelCommand.AppendFormat(" where ColTypeId =  {0}", db.BuildParameterName("ColTypeId"))
			Else
				sqlDelCommand.AppendFormat(" where {0}", criteria)
			End If


			sqlCommand = sqlDelCommand.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			' The key parameter is added only in the same case that placed its placeholder in the
			' SQL text.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ColTypeId"), DbType.Int32, p_coltype.ColTypeId)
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
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Function

#End Region

#Region "Retrieve Overloaded Method"

		''' <summary>
		''' Returns every row of p_ColType, or those matching the criteria text appended after
		''' "where", as a list that is empty when nothing matches.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_ColType)

			Dim sqlCommand As String = "select * from p_ColType"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				' With no command object to close, the reader is the only thing holding the
				' connection, so closing it in Finally releases the connection.
				dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

				' Build the list [of objects] from the reader
				Return BuildList(dataReader)

			Catch ex As Exception
				Throw ex
			Finally
				If (dataReader Is Nothing) = False AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try

		End Function

		Public Shared Function Retrieve() As List(Of p_ColType)

			Return Retrieve(String.Empty, String.Empty)

		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_ColType)

			Return Retrieve(criteria, String.Empty)

		End Function

#End Region

#Region "Retrieve Methods"

		Public Shared Function RetrieveByKey(ByVal coltypeid As Integer, ByVal connectionStringName As String) As p_ColType
			' The key becomes a criteria string, so key 5 queries "select * from p_ColType where
			' ColTypeId = 5".
			Dim p_coltypeList As List(Of p_ColType) = Retrieve(String.Format("ColTypeId = {0}", coltypeid), connectionStringName)
			' A missing key gives Nothing rather than an exception; when more than one row
			' matches, only the first is returned.
			If p_coltypeList.Count = 0 Then
				Return Nothing
			End If

			Return p_coltypeList(0)

		End Function

		Public Shared Function RetrieveByKey(ByVal coltypeid As Integer) As p_ColType

			Return RetrieveByKey(coltypeid, String.Empty)

		End Function

		''' <summary>
		''' BuildList method uses a datareader as argument and returns a list of Objects after binding the reader
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_ColType)
			' Reads each column by name, so the query must return all nine columns; select * in
			' Retrieve provides them.
			Dim p_coltypeList As New List(Of p_ColType)
			Dim p_coltype As p_ColType
			While dataReader.Read()
				p_coltype = New p_ColType()

				' A NULL column is skipped and leaves the property at its default on the new
				' object, while other values are converted with CInt, CStr or CDate.
				If Not IsDBNull(dataReader("ColTypeId")) Then
					p_coltype.ColTypeId = CInt(dataReader("ColTypeId"))
				End If
				If Not IsDBNull(dataReader("Code")) Then
					p_coltype.Code = CStr(dataReader("Code"))
				End If
				If Not IsDBNull(dataReader("Name")) Then
					p_coltype.Name = CStr(dataReader("Name"))
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					p_coltype.Remarks = CStr(dataReader("Remarks"))
				End If
				If Not IsDBNull(dataReader("Status")) Then
					p_coltype.Status = CInt(dataReader("Status"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					p_coltype.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					p_coltype.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					p_coltype.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					p_coltype.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				p_coltypeList.Add(p_coltype)
			End While

			Return p_coltypeList

		End Function
#End Region

#Region "Data Transfer Methods"

		''' <summary>
		''' Maps rows to objects by matching each public property of p_ColType to a column of the
		''' same name, so the table must have a column for every property.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_ColType)
			' An empty table gives Nothing rather than an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim p_coltypeList As New List(Of p_ColType)
			Dim p_coltype As New p_ColType
			Dim dr As DataRow
			' This first instance only supplies the property list, which is read once and reused
			' for every row.
			Dim p_coltypePropertyArr As PropertyInfo() = p_coltype.GetType().GetProperties()

			For loopCounter As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(loopCounter)
				p_coltype = New p_ColType()

				For Each pi As PropertyInfo In p_coltypePropertyArr
					'Looping through property array of the p_ColType object
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(p_coltype, Nothing, Nothing)
					Else
						pi.SetValue(p_coltype, dr(pi.Name), Nothing)
					End If
				Next
				p_coltypeList.Add(p_coltype)
			Next

			p_coltype = Nothing
			p_coltypePropertyArr = Nothing
			Return p_coltypeList
		End Function

		''' <summary>
		''' Builds a table with one column per public property of p_ColType and one row per list
		''' item; an empty list gives Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal p_coltypeList As List(Of p_ColType)) As DataTable			
			If p_coltypeList.Count = 0 Then
				Return Nothing
			End If

			' The property list comes from the first item and serves both the columns and every
			' row.
			Dim p_coltypePropertyArr As PropertyInfo() = p_coltypeList(0).GetType().GetProperties()

			Dim dt As New DataTable
			Dim loopCtr As Integer = 0
			'Looping through PropertyArray adding column in dt datatable with ColumnName and ColumnType
			For loopCtr = 0 To p_coltypePropertyArr.Length - 1
				Dim pi As PropertyInfo = p_coltypePropertyArr(loopCtr)

				If pi.PropertyType.IsGenericType Then
					' A DataColumn cannot use a Nullable type, so the underlying type is taken
					' from the type name: "System.Nullable`1[System.Int32]" is cut at the first
					' "[" and stripped of brackets, giving "System.Int32", which Type.GetType
					' looks up case-insensitively without throwing.
					dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
			Next
			Dim dr As DataRow
			' transferring data from p_ColType objects to DataTable
			For loopCtr = 0 To p_coltypeList.Count - 1
				Dim p_coltype As p_ColType = p_coltypeList(loopCtr)
				dr = dt.NewRow()
				For Each pi As PropertyInfo In p_coltypePropertyArr
					' A property that is Nothing becomes DBNull.Value in the row, mirroring
					' ToListOfObjects, which turns DBNull back into Nothing.
					If pi.GetValue(p_coltype, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(p_coltype, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next

			dr = Nothing
			p_coltypePropertyArr = Nothing
			Return dt
		End Function

#End Region


	End Class

End Namespace
