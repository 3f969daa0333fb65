#Region " Imports "

Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the l_Category table through the Enterprise Library Database class and
''' maps them to and from l_Category objects. The Insert, Update and Delete overloads forward to one
''' full overload per operation, and the Retrieve overloads forward to one full Retrieve. Each full
''' overload resolves the database, using ConfigManager.ConnectionStringName when no name is given,
''' then builds SQL text with provider-specific parameter names and runs it either on its own or
''' inside a DbTransaction the caller supplies. Criteria strings are placed verbatim after "where".
''' BuildList turns reader rows into objects, while ToListOfObjects and ToDataTable convert between
''' DataTables and lists by reflecting over l_Category's properties.
''' </summary>
Public Class l_CategoryDalc
#Region " Insert "

    ''' <summary>
    ''' Uses the default connection and no transaction; the generated key is written to a local and
    ''' dropped.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_category As l_Category)

        Dim CategoryId As Decimal = 0
        Insert(l_category, CType(Nothing, DbTransaction), String.Empty, CategoryId)

    End Sub

    Public Shared Sub Insert(ByVal l_category As l_Category, ByVal connectionStringName As String)

        Dim CategoryId As Decimal = 0
        Insert(l_category, CType(Nothing, DbTransaction), connectionStringName, CategoryId)

    End Sub

    ''' <summary>
    ''' CategoryId is passed ByRef, so after the call it holds the identity value the database
    ''' generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_category As l_Category, ByRef CategoryId As Decimal)

        Insert(l_category, CType(Nothing, DbTransaction), String.Empty, CategoryId)

    End Sub

    Public Shared Sub Insert(ByVal l_category As l_Category, ByVal connectionStringName As String, ByRef CategoryId As Decimal)

        Insert(l_category, CType(Nothing, DbTransaction), connectionStringName, CategoryId)

    End Sub

    ''' <summary>
    ''' The transaction is passed through to ExecuteScalar, and the connection is left open
    ''' afterwards for the caller's commit or rollback.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_category As l_Category, ByVal transaction As DbTransaction, ByRef CategoryId As Decimal)

        Insert(l_category, transaction, String.Empty, CategoryId)

    End Sub

    Public Shared Sub Insert(ByVal l_category As l_Category, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim CategoryId As Decimal = 0
        Insert(l_category, transaction, connectionStringName, CategoryId)

    End Sub

    Public Shared Sub Insert(ByVal l_category As l_Category, ByVal transaction As DbTransaction)

        Dim CategoryId As Decimal = 0
        Insert(l_category, transaction, String.Empty, CategoryId)

    End Sub

    ''' <summary>
    ''' Sends a single batch that inserts the row and then selects scope_identity(), so one
    ''' ExecuteScalar round trip both stores the row and returns its new key. CategoryId is not in
    ''' the column list, which leaves the database to assign it. All six parameters are always bound
    ''' because the text always names all six.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_category As l_Category, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CategoryId As Decimal)

        Dim db As Database
        ' A null or empty name means "use the configured default", so passing String.Empty and
        ' passing Nothing behave the same.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim paramValue As Object

        Dim strSqlQuery As New StringBuilder()
        ' The column list and the values list must stay in the same order, since the values are
        ' matched to columns by position.
        strSqlQuery.Append("insert into l_Category(")
        strSqlQuery.Append("[CategoryName], [IssueDays], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        strSqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same name must be used
        ' here and when the parameter is added below, or the placeholder will not bind.
        strSqlQuery.AppendFormat("{0}", db.BuildParameterName("CategoryName"))
        strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("IssueDays"))
        strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        strSqlQuery.Append(")")
        ' scope_identity() returns the identity produced in this scope, so the scalar result of
        ' the batch is the new CategoryId even if other inserts run elsewhere.
        strSqlQuery.Append(" select scope_identity()")

        sqlCommand = db.GetSqlStringCommand(strSqlQuery.ToString())

        ' A missing field is bound as DBNull, which stores NULL. Unlike Update, Insert never skips
        ' a column.
        If Not (l_category.CategoryName Is Nothing) Then
            paramValue = l_category.CategoryName
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CategoryName"), DbType.String, paramValue)

        ' Nullable fields are tested with HasValue. For example, IssueDays holding 30 binds 30,
        ' while IssueDays holding Nothing binds DBNull.
        If l_category.IssueDays.HasValue Then
            paramValue = l_category.IssueDays
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("IssueDays"), DbType.Decimal, paramValue)

        If l_category.CreatedBy.HasValue Then
            paramValue = l_category.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' DateTime.MinValue counts as "not set" here, so a default-initialised date is stored as
        ' NULL rather than being sent as a literal minimum date.
        If l_category.CreatedOn.HasValue AndAlso l_category.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = l_category.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If l_category.LastModifyBy.HasValue Then
            paramValue = l_category.LastModifyBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)

        If l_category.LastModifiedOn.HasValue AndAlso l_category.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = l_category.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try

            If transaction Is Nothing Then
                ' The scalar comes back as a numeric value, and CType converts it to the Decimal
                ' key type.
                CategoryId = CType(db.ExecuteScalar(sqlCommand), Decimal)
            Else
                CategoryId = CType(db.ExecuteScalar(sqlCommand, transaction), Decimal)
            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' The connection is closed only when this method owns it. With a transaction, the
            ' connection belongs to the caller and must stay open for further commands and the
            ' commit.
            If transaction Is Nothing Then
                If (sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                    sqlCommand.Connection.Close()
                End If
            End If

        End Try

    End Sub

#End Region

#Region " Update "

    ''' <summary>
    ''' No criteria is passed, so the full overload updates the single row whose CategoryId matches
    ''' the object's key.
    ''' </summary>
    Public Shared Function Update(ByVal l_category As l_Category) As Integer

        Update = Update(l_category, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function

    Public Shared Function Update(ByVal l_category As l_Category, ByVal transaction As DbTransaction) As Integer

        Update = Update(l_category, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal l_category As l_Category, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Update = Update(l_category, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' With criteria, the same SET values apply to every row the criteria matches, and the object's
    ''' CategoryId is ignored.
    ''' </summary>
    Public Shared Function Update(ByVal l_category As l_Category, ByVal criteria As String) As Integer

        Update = Update(l_category, criteria, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function

    Public Shared Function Update(ByVal l_category As l_Category, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Update = Update(l_category, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

    End Function

    Public Shared Function Update(ByVal l_category As l_Category, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Update = Update(l_category, criteria, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal l_category As l_Category, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim strSqlQuery As New StringBuilder()

        ' A CategoryName of empty string is not Nothing, so it is written as an empty value rather
        ' than skipped.
        If Not (l_category.CategoryName Is Nothing) Then
            ' A comma is added only when a clause is already present, so the first clause has no
            ' leading separator.
            If (Not String.IsNullOrEmpty(strSqlQuery.ToString())) Then
                strSqlQuery.Append(", ")
            End If
            strSqlQuery.AppendFormat("CategoryName = {0}", db.BuildParameterName("CategoryName"))
        End If

        If l_category.IssueDays.HasValue Then
            If (Not String.IsNullOrEmpty(strSqlQuery.ToString())) Then
                strSqlQuery.Append(", ")
            End If
            strSqlQuery.AppendFormat("IssueDays = {0}", db.BuildParameterName("IssueDays"))
        End If

        If l_category.CreatedBy.HasValue Then
            If (Not String.IsNullOrEmpty(strSqlQuery.ToString())) Then
                strSqlQuery.Append(", ")
            End If
            strSqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Here any CreatedOn value produces a clause, including DateTime.MinValue. The parameter
        ' step below turns that sentinel into NULL.
        If l_category.CreatedOn.HasValue Then
            If (Not String.IsNullOrEmpty(strSqlQuery.ToString())) Then
                strSqlQuery.Append(", ")
            End If
            strSqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If l_category.LastModifyBy.HasValue Then
            If (Not String.IsNullOrEmpty(strSqlQuery.ToString())) Then
                strSqlQuery.Append(", ")
            End If
            strSqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If

        If l_category.LastModifiedOn.HasValue Then
            If (Not String.IsNullOrEmpty(strSqlQuery.ToString())) Then
                strSqlQuery.Append(", ")
            End If
            strSqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When no field is populated, the method returns 0 without creating a command. A caller
        ' cannot tell this apart from an update that matched no rows.
        If strSqlQuery.Length = 0 Then
            Return 0
        End If

        ' Without criteria the key parameter is used. Otherwise the criteria text is appended as
        ' written, and no key parameter is bound (see the matching check below).
        If String.IsNullOrEmpty(criteria) Then
            strSqlQuery.AppendFormat("  where  CategoryId = {0}", db.BuildParameterName("CategoryId"))
        Else
            strSqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted only at the end because the empty check above
        ' depends on the builder holding nothing but SET clauses.
        strSqlQuery.Insert(0, "update l_Category set ")

        sqlCommand = db.GetSqlStringCommand(strSqlQuery.ToString())

        ' Each parameter condition mirrors the clause condition above it. A placeholder left
        ' without its parameter would make the command fail when it runs.
        If Not (l_category.CategoryName Is Nothing) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("CategoryName"), DbType.String, l_category.CategoryName)
        End If

        If l_category.IssueDays.HasValue Then
            ' Decimal.MinValue is the sentinel for "set to NULL"; any other value is bound as
            ' given.
            If (l_category.IssueDays.Value = Decimal.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("IssueDays"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("IssueDays"), DbType.Decimal, l_category.IssueDays)
            End If
        End If

        If l_category.CreatedBy.HasValue Then
            ' Int32.MinValue plays the same role for the integer columns.
            If (l_category.CreatedBy.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, l_category.CreatedBy)
            End If
        End If

        If l_category.CreatedOn.HasValue Then
            If (l_category.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, l_category.CreatedOn)
            End If
        End If

        If l_category.LastModifyBy.HasValue Then
            If (l_category.LastModifyBy.Value = Int32.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, l_category.LastModifyBy)
            End If
        End If

        If l_category.LastModifiedOn.HasValue Then
            If (l_category.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_category.LastModifiedOn)
            End If
        End If

        ' This condition must match the one that chose the where clause, so that the key parameter
        ' exists exactly when its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("CategoryId"), DbType.Decimal, l_category.CategoryId)
        End If

        Try

            Dim Result As Integer

            If transaction Is Nothing Then

                ' ExecuteNonQuery returns the number of rows the update touched, which becomes the
                ' method's result.
                Result = db.ExecuteNonQuery(sqlCommand)

            Else

                Result = db.ExecuteNonQuery(sqlCommand, transaction)

            End If

            Return Result

        Catch ex As Exception

            Throw ex

        Finally

            ' Same ownership rule as Insert: the connection is closed only when no transaction was
            ' supplied.
            If transaction Is Nothing Then
                If ((sqlCommand.Connection IsNot Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open)) Then
                    sqlCommand.Connection.Close()
                End If
            End If

        End Try

    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes the single row whose CategoryId equals the object's key.
    ''' </summary>
    Public Shared Function Delete(ByVal l_category As l_Category) As Integer

        Delete = Delete(l_category, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function

    Public Shared Function Delete(ByVal l_category As l_Category, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(l_category, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal l_category As l_Category, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Delete = Delete(l_category, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria overloads pass Nothing for the object. The full overload reads the object only when
    ''' the criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Delete = Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Delete = Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Builds "delete from l_Category" followed by either a key condition or the caller's criteria,
    ''' and returns the number of rows removed. Example: criteria "IssueDays &gt; 30" gives "delete
    ''' from l_Category where IssueDays &gt; 30".
    ''' </summary>
    Public Shared Function Delete(ByVal l_category As l_Category, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand
        Dim NumRowsAffected As Integer

        Dim strSqlQuery As New System.Text.StringBuilder()

        strSqlQuery.AppendFormat("delete from l_Category")

        ' This check and the one below must agree so that the CategoryId placeholder and its
        ' parameter appear together.
        If String.IsNullOrEmpty(criteria) Then
            strSqlQuery.AppendFormat(" where CategoryId =  {0}", db.BuildParameterName("CategoryId"))
        Else
            strSqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(strSqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' The key comes from the object's CategoryId, so the object must already carry the key
            ' of the row to remove.
            db.AddInParameter(sqlCommand, db.BuildParameterName("CategoryId"), DbType.Decimal, l_category.CategoryId)
        End If

        Try

            If transaction Is Nothing Then

                NumRowsAffected = db.ExecuteNonQuery(sqlCommand)

            Else

                NumRowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)

            End If

            Return NumRowsAffected

        Catch ex As Exception

            Throw ex

        Finally

            ' The connection is closed here only when the method opened it outside a transaction.
            If transaction Is Nothing Then
                If ((sqlCommand.Connection IsNot Nothing) AndAlso (sqlCommand.Connection.State = ConnectionState.Open)) Then
                    sqlCommand.Connection.Close()
                End If
            End If

        End Try

    End Function

#End Region

#Region " Select Methods "

    ''' <summary>
    ''' Runs "select * from l_Category", with " where " plus the criteria appended when criteria is
    ''' given. Empty criteria returns every row. The reader is never passed to the caller: BuildList
    ''' reads it completely, and Finally closes it even when mapping throws.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of l_Category)

        ' Item 1 : Create a Database object.
        Dim db As Database
        Dim dataReader As DbDataReader = Nothing
        Dim selectQuery As String = "select * from l_Category"

        ' Criteria is concatenated as raw SQL text, so it must be a valid condition on
        ' l_Category's columns.
        If Not String.IsNullOrEmpty(criteria) Then
            selectQuery += " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Try

            ' Item 3 : Get your DataReader here.
            dataReader = CType(db.ExecuteReader(CommandType.Text, selectQuery), DbDataReader)

            ' Item 4 : Return the retrieved record(s).
            Return BuildList(dataReader)

        Catch ex As Exception

            Throw ex

        Finally

            ' dataReader starts as Nothing, so this guard covers the case where ExecuteReader
            ' itself failed.
            If Not dataReader Is Nothing Then
                ' Item 5 : Close the DataReader here.
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows from the default database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of l_Category)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of l_Category)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Formats the key into a criteria string. For example, categoryid 12 gives "CategoryId = 12".
    ''' Returns the first matching object, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal categoryid As Decimal, ByVal connectionStringName As String) As l_Category

        Dim l_categoryList As List(Of l_Category) = Retrieve(String.Format("CategoryId = {0}", categoryid), connectionStringName)
        If l_categoryList.Count = 0 Then
            Return Nothing
        End If
        Return l_categoryList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal categoryid As Decimal) As l_Category

        Return RetrieveByKey(categoryid, String.Empty)

    End Function

#End Region

#Region " Helper Methods "

    ''' <summary>
    ''' Reads rows until Read returns False and builds one l_Category per row, reading columns by
    ''' name. Every column named here must therefore be in the result set, which select * provides.
    ''' A DBNull column is skipped, so that property keeps the value a new l_Category gives it. An
    ''' empty reader yields an empty list, not Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of l_Category)

        Dim l_categoryList As New List(Of l_Category)

        While dataReader.Read()

            Dim category As New l_Category()

            ' CType converts the provider value to the property type. CategoryId and IssueDays are
            ' read as Decimal, and the user columns as Int32.
            If Not IsDBNull(dataReader("CategoryId")) Then _
             category.CategoryId = CType(dataReader("CategoryId"), Decimal)

            If Not IsDBNull(dataReader("CategoryName")) Then _
             category.CategoryName = CType(dataReader("CategoryName"), String)

            If Not IsDBNull(dataReader("IssueDays")) Then _
             category.IssueDays = CType(dataReader("IssueDays"), Decimal)

            If Not IsDBNull(dataReader("CreatedBy")) Then _
             category.CreatedBy = CType(dataReader("CreatedBy"), Int32)

            If Not IsDBNull(dataReader("CreatedOn")) Then _
             category.CreatedOn = CType(dataReader("CreatedOn"), DateTime)

            If Not IsDBNull(dataReader("LastModifyBy")) Then _
             category.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)

            If Not IsDBNull(dataReader("LastModifiedOn")) Then _
             category.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

            l_categoryList.Add(category)

        End While

        Return l_categoryList

    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows. For each row it creates an
    ''' l_Category and, for every public property, reads the column with the same name. The table
    ''' therefore needs a column for each property, and values are assigned as stored, so their
    ''' types must fit the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of l_Category)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim l_categoryList As List(Of l_Category) = New List(Of l_Category)()
        Dim category As l_Category = New l_Category()
        ' The property list is read once and reused for every row instead of being looked up again
        ' per row.
        Dim properties() As Reflection.PropertyInfo = category.GetType.GetProperties()
        Dim dr As DataRow
        Dim columnName As String
        Dim drCount As Integer = 0

        While (drCount < dt.Rows.Count)
            dr = dt.Rows(drCount)
            category = New l_Category()
            For Each info As Reflection.PropertyInfo In properties
                columnName = info.Name
                ' DBNull cells are assigned as Nothing, which leaves Nullable properties without a
                ' value.
                If dr(columnName) Is DBNull.Value Then
                    info.SetValue(category, Nothing, Nothing)
                Else
                    info.SetValue(category, dr(columnName), Nothing)
                End If
            Next
            l_categoryList.Add(category)
            drCount += 1
        End While
        category = Nothing
        properties = Nothing
        Return l_categoryList

    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. Columns are created from the properties of the first
    ''' item's runtime type, and then each item becomes one row, with Nothing values stored as
    ''' DBNull.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal l_categoryList As List(Of l_Category)) As DataTable

        If l_categoryList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As Reflection.PropertyInfo = l_categoryList.Item(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim colIndex As Integer = 0

        While (colIndex < properties.Length)
            Dim info As Reflection.PropertyInfo = properties(colIndex)
            ' DataColumn cannot take a Nullable type, so the inner type name is cut out of the
            ' type's text. For example, "System.Nullable`1[System.Decimal]" becomes
            ' "System.Decimal", which is then resolved case-insensitively without throwing.
            If info.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString.Substring(info.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
            colIndex += 1
        End While

        Dim dr As DataRow
        Dim category As l_Category

        colIndex = 0
        ' colIndex is reset and reused here as the row index into the list.
        While (colIndex < l_categoryList.Count)
            category = l_categoryList.Item(colIndex)
            dr = dt.NewRow()
            For Each info As Reflection.PropertyInfo In properties
                ' A property with no value becomes DBNull, so the table records a missing value
                ' rather than Nothing.
                If info.GetValue(category, Nothing) Is Nothing Then
                    dr.Item(info.Name) = DBNull.Value
                Else
                    dr.Item(info.Name) = info.GetValue(category, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            colIndex += 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
