Imports Pelravia.Bank.Model
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.sqlclient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the l_ItemType table: each operation picks a database from a
	''' connection string name, builds the SQL text with provider-specific parameter names, runs it
	''' alone or inside a caller's transaction, and maps between table rows and l_ItemType objects.
	''' </summary>
	Public Class l_ItemTypeDalc

		
        ''' <summary>
        ''' Every Insert overload forwards to the four-argument version below, filling the missing
        ''' arguments with Nothing for the transaction, an empty string for the connection name and
        ''' a local identity variable.
        ''' </summary>
        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType)
			
			' Assigning Nothing to a Decimal gives 0, and because this variable is local the
			' identity it receives is discarded once the call returns.
			Dim ItemTypeId As Decimal = Nothing
			Insert(l_itemtype, Nothing, String.Empty, ItemTypeId)
        End Sub

        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByVal connectionStringName As String)
			
			Dim ItemTypeId As Decimal = Nothing
            Insert(l_itemtype, Nothing, connectionStringName, ItemTypeId)
        End Sub

        ''' <summary>
        ''' The ByRef ItemTypeId lets the caller read back the identity value the database produced
        ''' for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByRef ItemTypeId As Decimal)
            Insert(l_itemtype, Nothing, String.Empty, ItemTypeId)
        End Sub

        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByVal connectionStringName As String, ByRef ItemTypeId As Decimal)
            Insert(l_itemtype, Nothing, connectionStringName, ItemTypeId)
        End Sub


        ''' <summary>
        ''' When a transaction is passed, the command runs on that transaction's connection, and
        ''' this method leaves that connection open for the caller to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction, ByRef ItemTypeId As Decimal)
            Insert(l_itemtype, transaction, String.Empty, ItemTypeId)
        End Sub

        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim ItemTypeId As Decimal = Nothing
            Insert(l_itemtype, transaction, connectionStringName, ItemTypeId)
        End Sub

        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction)
            Dim ItemTypeId As Decimal = Nothing
            Insert(l_itemtype, transaction, String.Empty, ItemTypeId)
        End Sub


        ''' <summary>
        ''' Writes every column except ItemTypeId, then reads back the generated key through
        ''' ItemTypeId; a null or empty connectionStringName falls back to
        ''' ConfigManager.ConnectionStringName.
        ''' </summary>
        Public Shared Sub Insert(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ItemTypeId As Decimal)
            Dim database As Database
            ' The same fallback to the configured connection name appears in Update, Delete and
            ' Retrieve, so an empty string always means the default database.
            If string.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim parameterValue As Object
             Dim sqlCommand As StringBuilder = new StringBuilder
             sqlCommand.Append("insert into l_ItemType(")
             sqlCommand.Append("[ItemType], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
             sqlCommand.Append(") values( ")
             ' BuildParameterName adds the provider's parameter prefix, so against SQL Server
             ' "ItemType" becomes "@ItemType"; the same call is used again when the parameter is
             ' added, so the names in the text and in the collection match.
             sqlCommand.AppendFormat("{0}",database.BuildParameterName("ItemType"))
             sqlCommand.AppendFormat(", {0}",database.BuildParameterName("CreatedBy"))
             sqlCommand.AppendFormat(", {0}",database.BuildParameterName("CreatedOn"))
             sqlCommand.AppendFormat(", {0}",database.BuildParameterName("LastModifyBy"))
             sqlCommand.AppendFormat(", {0}",database.BuildParameterName("LastModifiedOn"))
             sqlCommand.Append(")")
            ' The identity query runs in the same batch as the insert, so scope_identity returns
            ' the key of this row and not a key produced elsewhere; ExecuteScalar then returns it
            ' as the first column of the first row.
            sqlCommand.Append(" select scope_identity()")
            cmd = database.GetSqlStringCommand(sqlCommand.ToString())
            ' A property that is Nothing is sent as DBNull, so the column is stored as NULL rather
            ' than the parameter being left out.
            If Not l_itemtype.ItemType Is Nothing Then
                parameterValue = l_itemtype.ItemType
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(cmd,database.BuildParameterName("ItemType"), DbType.String, parameterValue)
            ' The integer columns are only tested for HasValue here; Int32.MinValue is written
            ' as-is, while Update turns that value into NULL.
            If l_itemtype.CreatedBy.HasValue Then
                parameterValue = l_itemtype.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(cmd,database.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
            ' DateTime.MinValue is treated like a missing value and stored as NULL; for example, a
            ' CreatedOn of 01/01/0001 inserts NULL.
            If l_itemtype.CreatedOn.HasValue AndAlso l_itemtype.CreatedOn.Value <> DateTime.MinValue Then
                parameterValue = l_itemtype.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(cmd,database.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
            If l_itemtype.LastModifyBy.HasValue Then
                parameterValue = l_itemtype.LastModifyBy
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(cmd,database.BuildParameterName("LastModifyBy"), DbType.Int32, parameterValue)
            If l_itemtype.LastModifiedOn.HasValue AndAlso l_itemtype.LastModifiedOn.Value <> DateTime.MinValue Then
                parameterValue = l_itemtype.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If
            database.AddInParameter(cmd,database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
            ' ExecuteScalar returns an Object holding the new key, and it is converted to Decimal
            ' when assigned to the ByRef ItemTypeId.
            Try
                If transaction Is Nothing Then
                    ItemTypeId = database.ExecuteScalar(cmd)
                Else
                    ItemTypeId = database.ExecuteScalar(cmd,transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method opened it, that is, when no
                ' transaction was passed; with a transaction the caller owns the connection.
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub

		
		''' <summary>
		''' The Update overloads pass Nothing as the criteria unless one is supplied, so by default
		''' the row is matched on l_itemtype.ItemTypeId.
		''' </summary>
		Public Shared Function Update(ByVal l_itemtype As l_ItemType) As Integer
			Return Update(l_itemtype, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(l_itemtype, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(l_itemtype, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(ByVal l_itemtype As l_ItemType, ByVal criteria As String) As Integer
			Return Update(l_itemtype, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal l_itemtype As l_ItemType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(l_itemtype, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal l_itemtype As l_ItemType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(l_itemtype, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Performs a partial update: only properties that hold a value go into the SET clause, so
		''' Nothing means "leave unchanged", while Int32.MinValue or DateTime.MinValue means "set to
		''' NULL". Returns the affected row count.
		''' </summary>
		Public Shared Function Update(ByVal l_itemtype As l_ItemType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionstringname as string) As Integer
			Dim database As  Database
			If string.IsNullOrEmpty(connectionstringname) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionstringname)
			End If
			Dim cmd As DbCommand
			Dim Count As Integer

            Dim sqlCommand As StringBuilder = new StringBuilder

            ' Each SET item is preceded by ", " only if the builder already has text, so the list
            ' never starts with a comma whatever subset of properties is set.
            If Not l_itemtype.ItemType Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ItemType = {0}", database.BuildParameterName("ItemType"))
            End If
            If l_itemtype.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If
            If l_itemtype.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If
            If l_itemtype.LastModifyBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifyBy = {0}", database.BuildParameterName("LastModifyBy"))
            End If
            If l_itemtype.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property holds a value there is nothing to set, so 0 is returned without
            ' opening a connection or running any SQL.
            If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Return 0
            End If

			' A non-empty criteria string is appended verbatim after " where " and replaces the
			' key match, so it can affect any number of rows.
			If string.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  ItemTypeId = {0}", database.BuildParameterName("ItemTypeId"))
			Else
                sqlCommand.AppendFormat(" where {0}", criteria)
			End If
            ' The "update ... set" prefix is inserted at position 0 only now, because the
            ' emptiness checks above depend on the builder holding nothing but SET items. Example:
            ' ItemType "Bond" and LastModifyBy 5 give "update l_ItemType set ItemType = @ItemType,
            ' LastModifyBy = @LastModifyBy  where  ItemTypeId = @ItemTypeId".
            sqlCommand.Insert(0, "update l_ItemType set ")
            cmd = database.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under the same conditions that put their columns into the SET
            ' clause, so every placeholder in the text has a parameter.
            If Not l_itemtype.ItemType Is Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("ItemType"), DbType.String, l_itemtype.ItemType)
            End If
            If l_itemtype.CreatedBy.HasValue Then
                ' Int32.MinValue is the marker for clearing the column: it is sent as DBNull
                ' instead of the number.
                If l_itemtype.CreatedBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, l_itemtype.CreatedBy)
                End If
            End If
            If l_itemtype.CreatedOn.HasValue Then
                If l_itemtype.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, l_itemtype.CreatedOn)
                End If
            End If
            If l_itemtype.LastModifyBy.HasValue Then
                If l_itemtype.LastModifyBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifyBy"), DbType.Int32, l_itemtype.LastModifyBy)
                End If
            End If
            If l_itemtype.LastModifiedOn.HasValue Then
                If l_itemtype.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_itemtype.LastModifiedOn)
                End If
            End If

			' The key parameter is added only when the key match was written into the WHERE
			' clause; in that case l_itemtype.ItemTypeId supplies its value.
			If string.IsNullOrEmpty(criteria) Then
                database.AddInParameter(cmd, database.BuildParameterName("ItemTypeId"), DbType.Decimal, l_itemtype.ItemTypeId)
			End If

			Try
				If transaction Is Nothing Then
					Count = database.ExecuteNonQuery(cmd)
				Else
					Count = database.ExecuteNonQuery(cmd, transaction)
				End If
				
			Catch Ex As Exception
				Throw Ex
			Finally
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
			Return Count
		End Function
		
		
		''' <summary>
		''' The entity-based Delete overloads match on l_itemtype.ItemTypeId, because they pass
		''' Nothing as the criteria.
		''' </summary>
		Public Shared Function Delete(ByVal l_itemtype As l_ItemType) As Integer
			Return Delete(l_itemtype, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(l_itemtype, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal l_itemtype As l_ItemType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(l_itemtype, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria-only overloads pass Nothing for the entity, which the main Delete accepts
		''' because it then never reads l_itemtype.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function


		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes the row matched by the entity's key, or every row matched by a non-empty
		''' criteria string, and returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal l_itemtype As l_ItemType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionstringname as string) As Integer
			Dim database As Database
			If string.IsNullOrEmpty(connectionstringname) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionstringname)
			End If
			Dim cmd As DbCommand
			Dim Count As Integer
            Dim sqlCommand As StringBuilder = new StringBuilder
            sqlCommand.AppendFormat("delete from l_ItemType")
			If string.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ItemTypeId =  {0}", database.BuildParameterName("ItemTypeId"))
			Else
                sqlCommand.AppendFormat(" where {0}", criteria)
			End If
            cmd = database.GetSqlStringCommand(sqlCommand.ToString())
			' On this branch l_itemtype is dereferenced, so an entity must be supplied whenever
			' the criteria is empty.
			If string.IsNullOrEmpty(criteria) Then
                database.AddInParameter(cmd, database.BuildParameterName("ItemTypeId"), DbType.Decimal, l_itemtype.ItemTypeId)
			End If
			
			Try
				If transaction Is Nothing Then
					Count = database.ExecuteNonQuery(cmd)
				Else
					Count = database.ExecuteNonQuery(cmd, transaction)
				End If
			Catch Ex As Exception
				Throw Ex
			Finally
				If transaction Is Nothing Then
					If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
			Return Count

		End Function

		
		''' <summary>
		''' Runs "select *" with an optional WHERE text taken verbatim from criteria; an empty
		''' criteria returns every row.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName as string) As List(Of l_ItemType)
			Dim database As  Database
			Dim IDataReader As DbDataReader
			Dim sqlCommand As String = "select * from l_ItemType"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " + criteria
			End If
			If string.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			IDataReader = Nothing
			Try
				IDataReader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				' BuildList reads the whole result into a list before the Finally block runs, so
				' the reader can be closed safely without losing data.
				Return BuildList(IDataReader)
			Catch Ex As Exception
				Throw Ex
			Finally
				' The reader may still be Nothing if ExecuteReader threw, so it is checked before
				' being closed.
				If (Not IDataReader Is Nothing) AndAlso (Not IDataReader.IsClosed) Then
					IDataReader.Close()
				End If
			End Try
		End Function

		
		Public Shared Function Retrieve() As List(Of l_ItemType)
			Dim l_itemtypeList As List(Of l_ItemType) = Retrieve(String.Empty, String.Empty)
			Return  l_itemtypeList
		End Function


		
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of l_ItemType)
			Dim l_itemtypeList As List(Of l_ItemType) = Retrieve(criteria, String.Empty)
			Return  l_itemtypeList
		End Function

		#Region "Key"
		
		''' <summary>
		''' The key is formatted into the criteria text, and the first matching row is returned, or
		''' Nothing when there is none; for example, 12 gives "ItemTypeId = 12".
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal itemtypeid As Decimal, ByVal connectionStringName as string) As l_ItemType
			Dim l_itemtypeList As List(Of l_ItemType) = Retrieve(String.Format("ItemTypeId = {0}", itemtypeid), connectionStringName)
			If l_itemtypeList.Count = 0 Then
				Return Nothing
			End If
				Return l_itemtypeList(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal itemtypeid As Decimal) As l_ItemType
			Return RetrieveByKey(itemtypeid, String.Empty)
		End Function
		#End Region

        ''' <summary>
        ''' Reads one l_ItemType per row by column name; a NULL column leaves the matching property
        ''' at Nothing, and an empty result gives an empty list.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of l_ItemType)
            Dim l_itemtypeList As List(Of l_ItemType) = new List(Of l_ItemType)
            Dim l_itemtype As l_ItemType
            While dataReader.Read()
                l_itemtype = new l_ItemType()
                If Not IsDBNull(dataReader("ItemTypeId")) Then
                    l_itemtype.ItemTypeId = CType(dataReader("ItemTypeId"), Decimal)
                End If
                If Not IsDBNull(dataReader("ItemType")) Then
                    l_itemtype.ItemType = CType(dataReader("ItemType"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    l_itemtype.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    l_itemtype.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    l_itemtype.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    l_itemtype.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                l_itemtypeList.Add(l_itemtype)
            End While
             Return  l_itemtypeList
        End Function


		''' <summary>
		''' Copies each DataTable row into a new l_ItemType by matching property names to column
		''' names, so dt needs a column for every property. An empty table returns Nothing, not an
		''' empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of l_ItemType)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim l_itemtypeList As List(Of l_ItemType) = New List(Of l_ItemType)
			Dim dr As DataRow
			Dim l_itemtype As l_ItemType = new l_ItemType
			' The property list is read once from a throwaway instance and reused for every row.
			Dim objectType As PropertyInfo() = l_itemtype.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				l_itemtype = New l_ItemType
				For Each currentProperty As PropertyInfo In objectType
					' A DBNull cell sets the property to Nothing; any other value is passed to
					' SetValue as stored in the row.
					If dr(currentProperty.Name) Is DBNull.Value Then
						currentProperty.SetValue(l_itemtype, Nothing, Nothing)
					Else
						currentProperty.SetValue(l_itemtype, dr(currentProperty.Name), Nothing)
					End If
				Next
				l_itemtypeList.Add(l_itemtype)
			Next
			l_itemtype = Nothing
			objectType = Nothing
			Return l_itemtypeList
		End Function
		
		''' <summary>
		''' Builds a DataTable with one column per public property of the first item, then one row
		''' per item; an empty list returns Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal l_itemtypeList As List(Of l_ItemType)) As DataTable
			If l_itemtypeList.Count = 0 Then
				Return Nothing
			End If
			Dim objectType As PropertyInfo() = l_itemtypeList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable
			Dim ctr As Integer = 0
				While ctr < objectType.Length
					Dim currentProperty As PropertyInfo = objectType(ctr)
					' DataColumn cannot take a Nullable type, so the inner type name is cut out of
					' the type's string form; for example, "System.Nullable`1[System.Decimal]"
					' becomes "System.Decimal" after taking the text from "[" and removing the
					' brackets.
					If currentProperty.PropertyType.IsGenericType Then
						dt.Columns.Add(New DataColumn(currentProperty.Name, System.Type.GetType(currentProperty.PropertyType.ToString.Substring(currentProperty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New DataColumn(currentProperty.Name, currentProperty.PropertyType))
					End If
					ctr += 1
				End While
			
			ctr = 0
			Dim dr As DataRow
			While ctr < l_itemtypeList.Count
				Dim l_itemtype As l_ItemType = l_itemtypeList(ctr)
				dr = dt.NewRow
				Dim i As Integer = 0
				While i < objectType.Length
					Dim currentProperty As PropertyInfo = objectType(i)
					' A property holding Nothing is stored as DBNull, which the column accepts
					' because DataColumn allows nulls by default.
					If currentProperty.GetValue(l_itemtype, Nothing) Is Nothing Then
							dr(currentProperty.Name) = DBNull.Value
					Else		
							dr(currentProperty.Name) = currentProperty.GetValue(l_itemtype, Nothing)
					End If
					i += 1
				End While
			
				dt.Rows.Add(dr)
				ctr += 1
			End While
			dr = Nothing
			objectType = Nothing
			Return dt
		End Function

	End Class
End Namespace
