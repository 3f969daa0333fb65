Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Collections
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.OleDb


Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access routines for the i_Object table. Each operation has one full overload
    ''' that does the work and several shorter overloads that forward to it with Nothing for the
    ''' transaction or criteria and String.Empty for the connection string name. Rows are mapped to
    ''' and from Pelravia.Bank.Model.i_Object by explicit column names, and DataTable conversion is
    ''' done by reflection over the model's public properties.
    ''' </summary>
    Public Class i_ObjectDalc

        ''' <summary>
        ''' Forwards to the full overload with no transaction and the configured default connection;
        ''' the generated key is written to a local and then discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object)
            Dim ObjectId As Integer = 0
            Insert(i_object, Nothing, String.Empty, ObjectId)
        End Sub


        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal connectionstringName As String)
            Dim ObjectId As Integer = 0
            Insert(i_object, Nothing, connectionstringName, ObjectId)
        End Sub

        ''' <summary>
        ''' Same as the simplest overload, but the new identity value comes back to the caller
        ''' through ObjectId.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByRef ObjectId As Integer)
            Insert(i_object, Nothing, String.Empty, ObjectId)
        End Sub

        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal connectionstringName As String, ByRef ObjectId As Integer)
            Insert(i_object, Nothing, connectionstringName, ObjectId)
        End Sub


        ''' <summary>
        ''' Pass an open transaction to run the insert inside it. The caller then owns the
        ''' connection, which is not closed here.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction, ByRef ObjectId As Integer)
            Insert(i_object, transaction, String.Empty, ObjectId)
        End Sub


        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction, ByVal connectionstringName As String)
            Dim ObjectId As Integer = 0
            Insert(i_object, transaction, connectionstringName, ObjectId)
        End Sub


        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction)
            Dim ObjectId As Integer = 0
            Insert(i_object, transaction, String.Empty, ObjectId)
        End Sub


        ''' <summary>
        ''' Builds a parameterised INSERT of the six non-key columns, runs it with ExecuteScalar and
        ''' stores the new key in ObjectId. ObjectId is not inserted because the table generates it.
        ''' An empty or Nothing connectionstringName selects ConfigManager.ConnectionStringName; any
        ''' other value names a configured connection string.
        ''' </summary>
        Public Shared Sub Insert(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction, ByVal connectionstringName As String, ByRef ObjectId As Integer)
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionstringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionstringName)
            End If
            Dim sqlCommand As DbCommand = Nothing
            Dim value As Object
            ' The column list and the parameter list must stay in the same order, because the
            ' VALUES clause matches columns by position, not by name.
            Dim sb As StringBuilder = New StringBuilder()
            sb.Append("insert into i_Object(")
            sb.Append("[InventoryCategoryId], [ParamName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sb.Append(") values( ")
            sb.AppendFormat("{0}", db.BuildParameterName("InventoryCategoryId"))
            sb.AppendFormat(", {0}", db.BuildParameterName("ParamName"))
            sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sb.Append(")")
            ' Sending a second statement in the same batch makes the scalar result the identity
            ' just created in this scope. CType then turns the numeric scope_identity result into
            ' an Integer.
            sb.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(sb.ToString())
            ' On insert, a property with no value is sent as an explicit NULL rather than left
            ' out. Every parameter named in the SQL therefore always exists, and NULL is stored
            ' for any value that is not set.
            If (i_object.InventoryCategoryId.HasValue = True) Then
                value = i_object.InventoryCategoryId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, value)
            If (Not i_object.ParamName Is Nothing) Then
                value = i_object.ParamName
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ParamName"), DbType.String, value)
            If (i_object.CreatedBy.HasValue = True) Then
                value = i_object.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
            If (i_object.CreatedOn.HasValue = True) Then
                value = i_object.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
            If (i_object.LastModifiedBy.HasValue = True) Then
                value = i_object.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
            If (i_object.LastModifiedOn.HasValue = True) Then
                value = i_object.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
            ' If the insert fails, ObjectId keeps the value it had on entry, such as the 0 set up
            ' by the forwarding overloads.
            Try
                If (transaction Is Nothing) Then
                    ObjectId = CType(db.ExecuteScalar(sqlCommand), Integer)
                Else
                    ObjectId = CType(db.ExecuteScalar(sqlCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method ran without a transaction. A
                ' transaction's connection must stay open so the caller can commit or roll back.
                If (transaction Is Nothing) Then
                    If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub


        ''' <summary>
        ''' Updates the row whose ObjectId matches i_object.ObjectId, with no transaction and the
        ''' default connection. Returns the number of affected rows.
        ''' </summary>
        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object) As Integer
            Return Update(i_object, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction) As Integer
            Return Update(i_object, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction, ByVal connectionstringName As String) As Integer
            Return Update(i_object, Nothing, transaction, connectionstringName)
        End Function

        ''' <summary>
        ''' criteria is raw SQL placed after WHERE in place of the key match, so every matching row
        ''' gets the same new values.
        ''' </summary>
        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal criteria As String) As Integer
            Return Update(i_object, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal criteria As String, ByVal connectionstringName As String) As Integer
            Return Update(i_object, criteria, Nothing, connectionstringName)
        End Function

        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal criteria As String, ByVal transaction As Data.Common.DbTransaction) As Integer
            Return Update(i_object, criteria, transaction, String.Empty)
        End Function


        Public Shared Function Update(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal criteria As String, ByVal transaction As Data.Common.DbTransaction, ByVal connectionstringName As String) As Integer
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionstringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionstringName)
            End If
            Dim sqlCommand As DbCommand = Nothing
            Dim sb As StringBuilder = New StringBuilder()
            ' A separator is added only when the builder already holds an assignment, so the first
            ' assignment gets no leading comma.
            If (i_object.InventoryCategoryId.HasValue = True) Then
                If (String.IsNullOrEmpty(sb.ToString()) = False) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("InventoryCategoryId = {0}", db.BuildParameterName("InventoryCategoryId"))
            End If
            If (Not i_object.ParamName Is Nothing) Then
                If (String.IsNullOrEmpty(sb.ToString()) = False) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("ParamName = {0}", db.BuildParameterName("ParamName"))
            End If
            If (i_object.CreatedBy.HasValue = True) Then
                If (String.IsNullOrEmpty(sb.ToString()) = False) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (i_object.CreatedOn.HasValue = True) Then
                If (String.IsNullOrEmpty(sb.ToString()) = False) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (i_object.LastModifiedBy.HasValue = True) Then
                If (String.IsNullOrEmpty(sb.ToString()) = False) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (i_object.LastModifiedOn.HasValue = True) Then
                If (String.IsNullOrEmpty(sb.ToString()) = False) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' Returns 0 when no property has a value, without touching the database. This avoids
            ' sending "update i_Object set" with nothing to set.
            If (sb.Length = 0) Then
                Return 0
            End If
            If (String.IsNullOrEmpty(criteria)) Then
                sb.AppendFormat("  where  ObjectId = {0}", db.BuildParameterName("ObjectId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            ' The UPDATE prefix is inserted at position 0 only now, so that the empty-builder
            ' checks above could test for the first assignment.
            sb.Insert(0, "update i_Object set ")
            sqlCommand = db.GetSqlStringCommand(sb.ToString())

            ' Parameters are added under the same conditions that added their assignments to the
            ' SQL. The two condition sets must stay in step, or the command will name a parameter
            ' that is never supplied.
            If (i_object.InventoryCategoryId.HasValue = True) Then
                ' Int32.MinValue means "write NULL" for integer columns: a value of -2147483648
                ' stores NULL instead of that number. A Nothing value leaves the column unchanged.
                If (i_object.InventoryCategoryId.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("InventoryCategoryId"), DbType.Int32, i_object.InventoryCategoryId)
                End If
            End If
            ' ParamName has no NULL marker here: a Nothing value leaves the column unchanged, and
            ' any other string, including an empty one, is written as it is.
            If (Not i_object.ParamName Is Nothing) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ParamName"), DbType.[String], i_object.ParamName)
            End If
            If (i_object.CreatedBy.HasValue = True) Then
                If (i_object.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_object.CreatedBy)
                End If
            End If
            If (i_object.CreatedOn.HasValue = True) Then
                ' For DateTime, the default value (Nothing converted to DateTime) means "write
                ' NULL". Any other date is stored as given.
                If (i_object.CreatedOn.Value = Nothing) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_object.CreatedOn)
                End If
            End If
            If (i_object.LastModifiedBy.HasValue = True) Then
                If (i_object.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_object.LastModifiedBy)
                End If
            End If
            If (i_object.LastModifiedOn.HasValue = True) Then
                If (i_object.LastModifiedOn.Value = Nothing) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_object.LastModifiedOn)
                End If
            End If
            ' The key parameter is needed only when the WHERE clause was built from ObjectId. With
            ' custom criteria, i_object.ObjectId is ignored.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ObjectId"), DbType.Int32, i_object.ObjectId)
            End If
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As with insert, a transaction's connection is left open for its owner.
                If (transaction Is Nothing) Then
                    If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row whose ObjectId equals i_object.ObjectId. i_object must not be Nothing on
        ''' this path.
        ''' </summary>
        Public Shared Function Delete(ByVal i_object As Pelravia.Bank.Model.i_Object) As Integer
            Return Delete(i_object, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction) As Integer
            Return Delete(i_object, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal transaction As Data.Common.DbTransaction, ByVal connectionstringName As String) As Integer
            Return Delete(i_object, Nothing, transaction, connectionstringName)
        End Function

        ''' <summary>
        ''' Deletes every row matching the raw WHERE text in criteria. No model object is needed
        ''' because the key parameter is not used.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function


        Public Shared Function Delete(ByVal criteria As String, ByVal connectionstringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionstringName)
        End Function


        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key when criteria is empty, or by the raw criteria text otherwise. Returns
        ''' the number of rows removed. When criteria is empty, i_object must be supplied because
        ''' its ObjectId fills the only parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal i_object As Pelravia.Bank.Model.i_Object, ByVal criteria As String, ByVal transaction As Data.Common.DbTransaction, ByVal connectionstringName As String) As Integer
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionstringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionstringName)
            End If
            Dim sqlCommand As DbCommand = Nothing
            Dim sb As StringBuilder = New StringBuilder()
            sb.AppendFormat("delete from i_Object")
            ' The same emptiness test is repeated below to decide whether the key parameter is
            ' added. Both tests must stay alike, so the SQL and its parameters agree.
            If (String.IsNullOrEmpty(criteria)) Then
                sb.AppendFormat(" where ObjectId =  {0}", db.BuildParameterName("ObjectId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = db.GetSqlStringCommand(sb.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ObjectId"), DbType.Int32, i_object.ObjectId)

            End If
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If (Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Runs "select * from i_Object", with criteria appended as a raw WHERE clause when it is
        ''' not empty, and maps each row through BuildList. Empty criteria returns every row, and no
        ''' match returns an empty list.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionstringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)
            Dim sqlQuery As String = "select * from i_Object"
            If (String.IsNullOrEmpty(criteria) = False) Then
                sqlQuery += " where " + criteria
            End If
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionstringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionstringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' BuildList reads all rows before the Finally block runs, so closing the reader
                ' afterwards does not cut the list short.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed only if ExecuteReader returned one and it is still open.
                If (dataReader Is Nothing = False AndAlso dataReader.IsClosed = False) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Formats the integer key into the criteria text, for example "ObjectId = 42". Returns the
        ''' first matching object, or Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal objectid As Integer, ByVal connectionstringName As String) As Pelravia.Bank.Model.i_Object
            Dim items As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object) = Retrieve(String.Format("ObjectId = {0}", objectid), connectionstringName)

            If items.Count = 0 Then
                Return Nothing
            Else
                Return items(0)
            End If

        End Function

        Public Shared Function RetrieveByKey(ByVal objectid As Integer) As Pelravia.Bank.Model.i_Object
            Return RetrieveByKey(objectid, String.Empty)
        End Function

        ''' <summary>
        ''' Copies each reader row into a new i_Object by column name. The query must therefore
        ''' return all seven named columns; a missing one makes the reader's indexer throw.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)
            Dim items As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object) = New System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)()
            Dim item As Pelravia.Bank.Model.i_Object
            While (dataReader.Read())
                item = New Pelravia.Bank.Model.i_Object()
                ' A NULL column is skipped, so the property keeps its default of Nothing. CType
                ' requires the column's stored type to convert to the property's type.
                If (Not IsDBNull(dataReader("ObjectId"))) Then
                    item.ObjectId = CType(dataReader("ObjectId"), Integer)
                End If
                If (Not IsDBNull(dataReader("InventoryCategoryId"))) Then
                    item.InventoryCategoryId = CType(dataReader("InventoryCategoryId"), Integer)
                End If
                If (Not IsDBNull(dataReader("ParamName"))) Then
                    item.ParamName = CType(dataReader("ParamName"), String)
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    item.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    item.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    item.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    item.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                items.Add(item)
            End While
            Return items
        End Function


        ''' <summary>
        ''' Converts a DataTable to model objects by setting each public property from the column
        ''' with the same name. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)

            If (dt.Rows.Count = 0) Then
                Return Nothing
            Else

                Dim _i_ObjectList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)
                Dim _i_Object As New Pelravia.Bank.Model.i_Object()
                ' The property list is read once from a template instance and reused for every
                ' row.
                Dim properties As System.Reflection.PropertyInfo() = _i_Object.[GetType]().GetProperties()
                Dim row As DataRow

                For iRowCnt As Integer = 0 To dt.Rows.Count - 1 Step 1
                    row = dt.Rows(iRowCnt)
                    _i_Object = New Pelravia.Bank.Model.i_Object()

                    For Each _PropertyInfo As System.Reflection.PropertyInfo In properties

                        ' Every public property of i_Object needs a column of the same name in dt,
                        ' or the row indexer throws. A DBNull cell sets the property to Nothing,
                        ' and any other cell value must already match the property's type for
                        ' SetValue to succeed.
                        If (row(_PropertyInfo.Name) Is DBNull.Value) Then
                            _PropertyInfo.SetValue(_i_Object, Nothing, Nothing)
                        Else
                            _PropertyInfo.SetValue(_i_Object, row(_PropertyInfo.Name), Nothing)
                        End If
                    Next

                    _i_ObjectList.Add(_i_Object)
                Next
                _i_Object = Nothing
                properties = Nothing
                Return _i_ObjectList
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item, then one row
        ''' per item. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal i_objectList As System.Collections.Generic.List(Of Pelravia.Bank.Model.i_Object)) As DataTable
            If (i_objectList.Count = 0) Then
                Return Nothing
            Else
                ' Columns come from the first item's runtime type. Items of another type with
                ' different properties would not line up with these columns.
                Dim properties As System.Reflection.PropertyInfo() = i_objectList.Item(0).[GetType]().GetProperties()
                Dim dt As New DataTable()
                Dim row As DataRow

                For i As Integer = 0 To properties.Length - 1 Step 1
                    Dim _Property As System.Reflection.PropertyInfo = properties(i)
                    If _Property.PropertyType.IsGenericType Then
                        ' DataColumn cannot hold a Nullable type, so the element type is taken
                        ' from the type's name. For example, "System.Nullable`1[System.Int32]" is
                        ' cut at "[" and stripped of brackets to give "System.Int32". Type.GetType
                        ' is called with throwOnError False and ignoreCase True.
                        dt.Columns.Add(New DataColumn(((_Property.Name)), Type.[GetType](_Property.PropertyType.ToString().Substring(_Property.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(((_Property.Name)), _Property.PropertyType))
                    End If
                Next

                For i As Integer = 0 To i_objectList.Count - 1 Step 1

                    Dim _i_Object As Pelravia.Bank.Model.i_Object = i_objectList.Item(i)
                    row = dt.NewRow()
                    For iPropCnTr As Integer = 0 To properties.Length - 1 Step 1
                        Dim _PropertyInfo As System.Reflection.PropertyInfo = properties(iPropCnTr)
                        ' A property value of Nothing is stored as DBNull.Value, since a DataRow
                        ' marks missing values with DBNull.
                        If _PropertyInfo.GetValue(_i_Object, Nothing) Is Nothing Then
                            row(((_PropertyInfo.Name))) = DBNull.Value
                        Else
                            row(((_PropertyInfo.Name))) = _PropertyInfo.GetValue(_i_Object, Nothing)
                        End If
                    Next
                    dt.Rows.Add(row)
                Next
                row = Nothing
                properties = Nothing
                Return dt
            End If
        End Function


    End Class

End Namespace
