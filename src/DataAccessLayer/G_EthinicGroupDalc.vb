Imports Pelravia.Bank.Model
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
''' <summary>
''' Shared insert, update, delete and query methods for the g_EthinicGroup table, plus reflection
''' converters between entities and a DataTable. Every database method picks its Database the same
''' way: a null or empty connection-string name falls back to ConfigManager.ConnectionStringName. A
''' command runs on the transaction if one is passed; otherwise it uses its own connection, which
''' the Finally block closes.
''' </summary>
Public Class g_EthinicGroupDalc

#Region "Public Static Methods."
    
    ''' <summary>
    ''' Uses the configured default connection and no transaction. Each Insert overload funnels into
    ''' the four-argument version below.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_ethinicgroup As g_EthinicGroup)
        Insert(g_ethinicgroup, Nothing, String.Empty)
    End Sub

    Public Shared Sub Insert(ByVal g_ethinicgroup As g_EthinicGroup, ByVal connectionStringName As String)
        Insert(g_ethinicgroup, Nothing, connectionStringName)
    End Sub

    Public Shared Sub Insert(ByVal g_ethinicgroup As g_EthinicGroup, ByVal transaction As DbTransaction)
        Insert(g_ethinicgroup, transaction, String.Empty)
    End Sub

    ''' <summary>
    ''' Builds an INSERT that names all six columns, so every column is written even when the entity
    ''' leaves it empty: a Nothing string or an unset Nullable is sent as DBNull. Unlike Update, a
    ''' property that was never set cannot be skipped here.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_ethinicgroup As g_EthinicGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim obj As Object
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into g_EthinicGroup(")
        sqlCommand.Append("[EthenicGroupId], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' Placeholder names come from db.BuildParameterName, so the prefix matches the provider;
        ' with SqlDatabase, "EthenicGroupId" becomes "@EthenicGroupId". The same call is repeated
        ' in AddInParameter, which keeps the names in the SQL text and in the parameter collection
        ' identical.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("EthenicGroupId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        ' A Nothing key is sent as NULL; whether the row is then accepted is decided by the table,
        ' not here.
        If Not g_ethinicgroup.EthenicGroupId Is Nothing Then
            obj = g_ethinicgroup.EthenicGroupId
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EthenicGroupId"), DbType.String, obj)
        If Not g_ethinicgroup.Name Is Nothing Then
            obj = g_ethinicgroup.Name
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, obj)
        If g_ethinicgroup.CreatedBy.HasValue = True Then
            obj = g_ethinicgroup.CreatedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
        ' A CreatedOn holding DateTime.MinValue is written as NULL, the same as no value. The
        ' Int32 columns get no such check here: Integer.MinValue is inserted as a number, whereas
        ' Update maps it to NULL.
        If g_ethinicgroup.CreatedOn.HasValue = True AndAlso g_ethinicgroup.CreatedOn.Value <> DateTime.MinValue Then
            obj = g_ethinicgroup.CreatedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
        If g_ethinicgroup.LastModifiedBy.HasValue = True Then
            obj = g_ethinicgroup.LastModifiedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
        If g_ethinicgroup.LastModifiedOn.HasValue = True AndAlso g_ethinicgroup.LastModifiedOn.Value <> DateTime.MinValue Then
            obj = g_ethinicgroup.LastModifiedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)
        Try
            If transaction Is Nothing Then
                ' The scalar result is discarded, so Insert reports nothing back to the caller.
                db.ExecuteScalar(dbCommand)
            Else
                db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. With a transaction,
            ' the caller owns the connection and still has to commit or roll back on it.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The Update overloads pass Nothing for criteria when the row should be matched by its key,
    ''' and String.Empty for the connection name to use the configured default.
    ''' </summary>
    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup) As Integer
        Return Update(g_ethinicgroup, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
    End Function

    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup, ByVal transaction As DbTransaction) As Integer
        Return Update(g_ethinicgroup, CType(Nothing, String), transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(g_ethinicgroup, CType(Nothing, String), transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup, ByVal criteria As String) As Integer
        Return Update(g_ethinicgroup, criteria, CType(Nothing, DbTransaction), String.Empty)
    End Function

    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(g_ethinicgroup, criteria, CType(Nothing, DbTransaction), connectionStringName)
    End Function

    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(g_ethinicgroup, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Partial update: only properties that carry a value enter the SET list, so a Nothing Name or
    ''' an unset Nullable leaves that column untouched. To clear a column to NULL, set CreatedBy or
    ''' LastModifiedBy to Integer.MinValue, or a date to DateTime.MinValue; Name cannot be cleared
    ''' this way. Returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal g_ethinicgroup As g_EthinicGroup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim recordCount As Integer
        Dim sqlSetCmd As New StringBuilder

        ' Each block adds ", " only when the builder already holds text, so the first assignment
        ' has no leading comma. Example: Name = "A" and LastModifiedOn set, with the others empty,
        ' gives "Name = @Name, LastModifiedOn = @LastModifiedOn".
        If Not g_ethinicgroup.Name Is Nothing Then
            If Not String.IsNullOrEmpty(sqlSetCmd.ToString) Then
                sqlSetCmd.Append(", ")
            End If
            sqlSetCmd.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If
        If g_ethinicgroup.CreatedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlSetCmd.ToString) Then
                sqlSetCmd.Append(", ")
            End If
            sqlSetCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If g_ethinicgroup.CreatedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlSetCmd.ToString) Then
                sqlSetCmd.Append(", ")
            End If
            sqlSetCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If g_ethinicgroup.LastModifiedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlSetCmd.ToString) Then
                sqlSetCmd.Append(", ")
            End If
            sqlSetCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If g_ethinicgroup.LastModifiedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlSetCmd.ToString) Then
                sqlSetCmd.Append(", ")
            End If
            sqlSetCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' With nothing to assign there is no statement: 0 is returned as if no row matched, and no
        ' connection is opened.
        If String.IsNullOrEmpty(sqlSetCmd.ToString) Then
            Return 0
        End If
        ' Without criteria, the row is matched by EthenicGroupId, which is never itself updated.
        ' With criteria, the text is appended as written as the WHERE clause, and no key parameter
        ' is added.
        If String.IsNullOrEmpty(criteria) Then
            sqlSetCmd.AppendFormat("  where  EthenicGroupId = {0}", db.BuildParameterName("EthenicGroupId"))
        Else
            sqlSetCmd.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix goes in at position 0 only now, because the emptiness checks above
        ' rely on the builder holding nothing but SET clauses. Continuing the example: "update
        ' g_EthinicGroup set Name = @Name, LastModifiedOn = @LastModifiedOn  where  EthenicGroupId
        ' = @EthenicGroupId".
        sqlSetCmd.Insert(0, "update g_EthinicGroup set ")
        dbCommand = db.GetSqlStringCommand(sqlSetCmd.ToString)

        ' Parameters are added under exactly the same conditions as the SET clauses above. If the
        ' two ever differ, a placeholder would have no value or a parameter would go unused.
        If Not g_ethinicgroup.Name Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, g_ethinicgroup.Name)
        End If
        If g_ethinicgroup.CreatedBy.HasValue = True Then
            ' Integer.MinValue works as an explicit "set to NULL" marker, distinct from an unset
            ' Nullable, which skips the column entirely.
            If g_ethinicgroup.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_ethinicgroup.CreatedBy)
            End If
        End If
        If g_ethinicgroup.CreatedOn.HasValue = True Then
            If g_ethinicgroup.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_ethinicgroup.CreatedOn)
            End If
        End If
        If g_ethinicgroup.LastModifiedBy.HasValue = True Then
            If g_ethinicgroup.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_ethinicgroup.LastModifiedBy)
            End If
        End If
        If g_ethinicgroup.LastModifiedOn.HasValue = True Then
            If g_ethinicgroup.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_ethinicgroup.LastModifiedOn)
            End If
        End If
        ' Mirrors the WHERE choice above: the key parameter exists only when the key clause was
        ' written.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EthenicGroupId"), DbType.[String], g_ethinicgroup.EthenicGroupId)
        End If
        Try
            If transaction Is Nothing Then
                recordCount = db.ExecuteNonQuery(dbCommand)
            Else
                recordCount = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed here only when the command did not run inside
            ' the caller's transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return recordCount
    End Function

    Public Shared Function Delete(ByVal g_ethinicgroup As g_EthinicGroup) As Integer
        Return Delete(g_ethinicgroup, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
    End Function

    Public Shared Function Delete(ByVal g_ethinicgroup As g_EthinicGroup, ByVal transaction As DbTransaction) As Integer
        Return Delete(g_ethinicgroup, CType(Nothing, String), transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal g_ethinicgroup As g_EthinicGroup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(g_ethinicgroup, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes by key when criteria is null or empty, reading EthenicGroupId from the entity.
    ''' Otherwise criteria becomes the WHERE clause as written and the entity is never read, which
    ''' is why the criteria overloads pass Nothing for it. Returns the number of rows affected.
    ''' </summary>
    Public Shared Function Delete(ByVal g_ethinicgroup As g_EthinicGroup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim recordsAffected As Integer
        Dim sqlCommand As New StringBuilder

        ' Both branches below add a WHERE clause, so this method never issues a delete without a
        ' condition.
        sqlCommand.AppendFormat("delete from g_EthinicGroup")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where EthenicGroupId =  {0}", db.BuildParameterName("EthenicGroupId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EthenicGroupId"), DbType.String, g_ethinicgroup.EthenicGroupId)
        End If
        Try
            If transaction Is Nothing Then
                recordsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return recordsAffected
    End Function

    ''' <summary>
    ''' Appends criteria as written after " where "; null or empty criteria returns every row.
    ''' BuildList maps the rows, and the Finally block closes the reader even if mapping throws.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_EthinicGroup)
        Dim sqlCommand As String = "select * from g_EthinicGroup"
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
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of g_EthinicGroup)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_EthinicGroup)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks the row up through a key parameter; a Nothing id is sent as an empty string. Returns
    ''' the first mapped row, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal ethenicgroupid As String, ByVal connectionStringName As String) As g_EthinicGroup
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(String.Format("select * from g_EthinicGroup where EthenicGroupId = {0}", db.BuildParameterName("EthenicGroupId")))
        db.AddInParameter(dbCommand, db.BuildParameterName("EthenicGroupId"), DbType.String, If(ethenicgroupid, String.Empty))
        Dim g_ethinicgroupList As List(Of g_EthinicGroup)
        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(dbCommand)
            g_ethinicgroupList = BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
        ' BuildList returns an empty list, not Nothing, when there are no rows, so the count is
        ' what decides the Nothing result.
        If g_ethinicgroupList.Count = 0 Then
            Return Nothing
        End If
        Return g_ethinicgroupList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal ethenicgroupid As String) As g_EthinicGroup
        Return RetrieveByKey(ethenicgroupid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads each column by name, so the query must return all six columns, which select * does. A
    ''' NULL column leaves the property at its default: Nothing for the strings, an empty Nullable
    ''' for the rest. The caller owns the reader and closes it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_EthinicGroup)
        Dim g_ethinicgroupList As New List(Of g_EthinicGroup)
        While dataReader.Read()
            Dim g_ethinicgroup As New g_EthinicGroup()
            If Not IsDBNull(dataReader("EthenicGroupId")) Then
                g_ethinicgroup.EthenicGroupId = CType(dataReader("EthenicGroupId"), String)
            End If
            If Not IsDBNull(dataReader("Name")) Then
                g_ethinicgroup.Name = CType(dataReader("Name"), String)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                g_ethinicgroup.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                g_ethinicgroup.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                g_ethinicgroup.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                g_ethinicgroup.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If
            g_ethinicgroupList.Add(g_ethinicgroup)
        End While
        Return g_ethinicgroupList
    End Function
    ''' <summary>
    ''' Maps a DataTable back to entities by matching each public property name to a column of the
    ''' same name; a property with no matching column makes the DataRow indexer throw. DBNull
    ''' becomes Nothing. An empty table returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_EthinicGroup)

        If dt.Rows.Count = 0 Then Return Nothing
        Dim g_ethinicgroupList As New List(Of g_EthinicGroup)
        Dim g_ethinicgroup As New g_EthinicGroup()

        ' The property array is read once, from a throwaway instance, and reused for every row.
        Dim properties() As Reflection.PropertyInfo = g_ethinicgroup.GetType().GetProperties()

        For Each dr As DataRow In dt.Rows
            g_ethinicgroup = New g_EthinicGroup()
            For Each pi As Reflection.PropertyInfo In properties
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(g_ethinicgroup, Nothing, Nothing)
                Else
                    pi.SetValue(g_ethinicgroup, dr(pi.Name), Nothing)
                End If
            Next
            g_ethinicgroupList.Add(g_ethinicgroup)
        Next

        g_ethinicgroup = Nothing
        properties = Nothing
        Return g_ethinicgroupList
    End Function
    ''' <summary>
    ''' Builds one column per public property, taking the types from the first item, and one row per
    ''' entity, with Nothing written as DBNull. An empty list returns Nothing, so callers must check
    ''' for it before using the table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_ethinicgroupList As List(Of g_EthinicGroup)) As DataTable

        If g_ethinicgroupList.Count = 0 Then Return Nothing
        Dim g_ethinicgroup As g_EthinicGroup
        Dim dt As DataTable
        Dim dr As DataRow
        Dim properties() As Reflection.PropertyInfo = g_ethinicgroupList(0).GetType().GetProperties()

        dt = New DataTable

        For Each pi As Reflection.PropertyInfo In properties
            ' A DataColumn does not accept a Nullable type, so the inner type name is cut out of
            ' the type's string form. For example, "System.Nullable`1[System.Int32]" becomes
            ' "[System.Int32]" from the "[" onward, then "System.Int32" once the brackets are
            ' removed, which Type.GetType resolves while ignoring case.
            If pi.PropertyType.IsGenericType Then
                Dim typeExpression As String = pi.PropertyType.ToString
                typeExpression = typeExpression.Substring(typeExpression.IndexOf("["))
                typeExpression = typeExpression.Replace("[", "")
                typeExpression = typeExpression.Replace("]", "")
                dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(typeExpression, False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next

        For Each g_ethinicgroup In g_ethinicgroupList
            dr = dt.NewRow
            For Each pi As Reflection.PropertyInfo In properties
                If pi.GetValue(g_ethinicgroup, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(g_ethinicgroup, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next

        dr = Nothing
        properties = Nothing
        Return dt
    End Function
#End Region

End Class

End Namespace
