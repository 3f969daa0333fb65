Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Static data access for the b_BankList table: each operation builds SQL text, chooses its
''' database from a connection string name or the configured default, and closes the connection
''' itself only when the caller has not passed a transaction.
''' </summary>
Public Class b_BankListDalc


#Region "Insert Method"

    ''' <summary>
    ''' The Insert overloads without a ByRef BankListId pass a local variable to the full overload,
    ''' so the id the database generates is thrown away. Pass BankListId when the caller needs the
    ''' new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_banklist As b_BankList)
        Dim BankListId As Integer = 0
        Insert(b_banklist, Nothing, String.Empty, BankListId)
    End Sub

    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByVal connectionStringName As String)
        Dim BankListId As Integer = 0
        Insert(b_banklist, Nothing, connectionStringName, BankListId)
    End Sub

    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByRef BankListId As Integer)
        Insert(b_banklist, Nothing, String.Empty, BankListId)
    End Sub

    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByVal connectionStringName As String, ByRef BankListId As Integer)
        Insert(b_banklist, Nothing, connectionStringName, BankListId)
    End Sub

    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction, ByRef BankListId As Integer)
        Insert(b_banklist, transaction, String.Empty, BankListId)
    End Sub

    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim BankListId As Integer = 0
        Insert(b_banklist, transaction, connectionStringName, BankListId)
    End Sub

    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction)
        Dim BankListId As Integer = 0
        Insert(b_banklist, transaction, String.Empty, BankListId)
    End Sub

    ''' <summary>
    ''' Inserts all seven data columns in one batch. The trailing "select scope_identity()" makes
    ''' ExecuteScalar return the identity value created by this insert, and that value is written to
    ''' BankListId through ByRef. The key comes only from the database and is never read from
    ''' b_banklist.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BankListId As Integer)
        Dim db As Database
        ' A Nothing or empty connectionStringName falls back to
        ' ConfigManager.ConnectionStringName. Every full overload in this class repeats this
        ' choice, so a caller that passes String.Empty always reaches the configured default
        ' database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim paramValue As Object

        Dim sqlQuery As New StringBuilder()

        sqlQuery.Append("insert into b_BankList(")
        sqlQuery.Append("[BankCode], [BankName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [FateDays]")
        sqlQuery.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, so the placeholder text here
        ' matches the names given to AddInParameter below. For example, a provider that uses "@"
        ' gives "@BankCode" in both places.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("BankCode"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("BankName"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("FateDays"))

        sqlQuery.Append(")")
        ' scope_identity() runs in the same batch and scope as the insert. Identity values created
        ' in other scopes, such as by triggers, do not change what is returned.
        sqlQuery.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' In Insert a property left as Nothing is written as SQL NULL. This differs from Update,
        ' where Nothing leaves the column out of the statement.
        If (b_banklist.BankCode IsNot Nothing) Then
            paramValue = b_banklist.BankCode
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BankCode"), DbType.String, paramValue)

        If (b_banklist.BankName IsNot Nothing) Then
            paramValue = b_banklist.BankName
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BankName"), DbType.String, paramValue)

        If (b_banklist.CreatedBy IsNot Nothing) Then
            paramValue = b_banklist.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' An unset date is stored as NULL, whether it is Nothing or DateTime.MinValue. For
        ' example, a CreatedOn that still holds the default DateTime value is inserted as NULL
        ' instead of the year 1 date.
        If (b_banklist.CreatedOn IsNot Nothing AndAlso b_banklist.CreatedOn.Value <> DateTime.MinValue) Then
            paramValue = b_banklist.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If (b_banklist.LastModifiedBy IsNot Nothing) Then
            paramValue = b_banklist.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If (b_banklist.LastModifiedOn IsNot Nothing AndAlso b_banklist.LastModifiedOn.Value <> DateTime.MinValue) Then
            paramValue = b_banklist.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        If (b_banklist.FateDays IsNot Nothing) Then
            paramValue = b_banklist.FateDays
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FateDays"), DbType.Int32, paramValue)


        ' With no transaction, the Database object opens and uses its own connection. With a
        ' transaction, the command runs on the transaction's connection, so commit and rollback
        ' stay with the caller.
        Try
            If (transaction Is Nothing) Then
                BankListId = CInt(db.ExecuteScalar(dbCommand))
            Else
                BankListId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls without a transaction. Closing it inside a
            ' transaction would end work the caller still has to commit or roll back.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' For the Update overloads without criteria, Nothing is passed and the full overload matches
    ''' the row by b_banklist.BankListId.
    ''' </summary>
    Public Shared Function Update(ByVal b_banklist As b_BankList) As Integer
        Return Update(b_banklist, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction) As Integer
        Return Update(b_banklist, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_banklist, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_banklist As b_BankList, ByVal criteria As String) As Integer
        Return Update(b_banklist, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_banklist As b_BankList, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_banklist, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_banklist As b_BankList, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_banklist, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_banklist As b_BankList, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlQuery As New StringBuilder()
        If (b_banklist.BankCode IsNot Nothing) Then
            ' The builder holds only SET assignments at this point, so a non-empty builder means
            ' an earlier assignment exists and a comma separator is needed.
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("BankCode = {0}", db.BuildParameterName("BankCode"))
        End If
        If (b_banklist.BankName IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("BankName = {0}", db.BuildParameterName("BankName"))
        End If
        If (b_banklist.CreatedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (b_banklist.CreatedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (b_banklist.LastModifiedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (b_banklist.LastModifiedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If (b_banklist.FateDays IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("FateDays = {0}", db.BuildParameterName("FateDays"))
        End If

        ' When every property is Nothing, no SET clause exists and 0 is returned. No command is
        ' built and no connection is opened.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Non-empty criteria are appended verbatim as SQL text after "where". They are not
        ' parameterized, and BankListId is then ignored.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlQuery.AppendFormat("  where  BankListId = {0}", db.BuildParameterName("BankListId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted only after the length check and the comma logic.
        ' Both of those rely on the builder holding nothing but the SET list.
        sqlQuery.Insert(0, "update b_BankList set ")

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Each parameter is added under the same Nothing test that added its SET assignment, so
        ' every placeholder in the statement has exactly one bound value. Any change to one block
        ' must be mirrored in the other. The string columns have no sentinel, so an empty string
        ' is written as an empty string.
        If (b_banklist.BankCode IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BankCode"), DbType.String, b_banklist.BankCode)
        End If
        If (b_banklist.BankName IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BankName"), DbType.String, b_banklist.BankName)
        End If
        If (b_banklist.CreatedBy IsNot Nothing) Then
            ' Integer.MinValue acts as the "write NULL" marker, because Nothing already means
            ' "skip this column".
            If (b_banklist.CreatedBy = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_banklist.CreatedBy)
            End If
        End If
        If (b_banklist.CreatedOn IsNot Nothing) Then
            ' DateTime.MinValue acts as the "write NULL" marker for CreatedOn. The same rule
            ' applies to LastModifiedOn below.
            If (b_banklist.CreatedOn = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_banklist.CreatedOn)
            End If
        End If
        If (b_banklist.LastModifiedBy IsNot Nothing) Then
            If (b_banklist.LastModifiedBy = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_banklist.LastModifiedBy)
            End If
        End If
        If (b_banklist.LastModifiedOn IsNot Nothing) Then
            If (b_banklist.LastModifiedOn = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_banklist.LastModifiedOn)
            End If
        End If
        If (b_banklist.FateDays IsNot Nothing) Then
            If (b_banklist.FateDays = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FateDays"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FateDays"), DbType.Int32, b_banklist.FateDays)
            End If
        End If
        ' BankListId is bound only when the WHERE clause uses the key placeholder, which happens
        ' only when criteria is empty. This matches the branch at the start of the statement.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, b_banklist.BankListId)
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
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' The Delete overloads that take a b_BankList delete by its BankListId. The overloads that
    ''' take criteria pass Nothing as the entity and use the criteria text instead.
    ''' </summary>
    Public Shared Function Delete(ByVal b_banklist As b_BankList) As Integer
        Return Delete(b_banklist, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_banklist, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_banklist As b_BankList, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_banklist, Nothing, transaction, connectionStringName)
    End Function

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
    ''' The statement always has a WHERE clause, either key equality or the caller's criteria, so no
    ''' path deletes the table unconditionally. Precondition: when criteria is Nothing or empty,
    ''' b_banklist must not be Nothing, because its BankListId is read to bind the key. The function
    ''' returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal b_banklist As b_BankList, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlQuery As New StringBuilder()
        sqlQuery.AppendFormat("delete from b_BankList")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlQuery.AppendFormat(" where BankListId =  {0}", db.BuildParameterName("BankListId"))
        Else
            ' The criteria text is placed after "where" exactly as given, so it must be a complete
            ' SQL condition for this table.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, b_banklist.BankListId)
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
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Method"

    ''' <summary>
    ''' Reads rows with "select *" plus an optional verbatim WHERE condition. Empty criteria return
    ''' every row of the table. BuildList reads the whole result set before the Finally block runs,
    ''' so the returned list does not depend on the reader.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_BankList)
        Dim sqlQuery As String = "select * from b_BankList"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlQuery &= " where " & criteria
        End If
        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' DirectCast requires the reader returned by ExecuteReader to be a DbDataReader.
            ' BuildList's signature needs that type.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally, so it is released whether BuildList succeeds or
            ' throws.
            If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Retrieve with no arguments returns all rows from the default database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_BankList)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_BankList)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The key is formatted into the criteria text. Because it is an Integer, only digits and a
    ''' minus sign can appear. For example, 42 gives "select * from b_BankList where BankListId =
    ''' 42". The function returns Nothing when no row matches, otherwise the first row of the list.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal banklistid As Integer, ByVal connectionStringName As String) As b_BankList
        Dim listb_BankList As List(Of b_BankList) = Retrieve(String.Format("BankListId = {0}", banklistid), connectionStringName)
        If listb_BankList.Count = 0 Then
            Return Nothing
        End If
        Return listb_BankList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal banklistid As Integer) As b_BankList
        Return RetrieveByKey(banklistid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each row to a new b_BankList by column name, so the result set must contain all eight
    ''' named columns. A NULL column leaves that property at the value a new b_BankList starts with.
    ''' DirectCast unboxes only the exact type, so each column's value must come back as Integer,
    ''' String or DateTime as written here. A wider numeric column, for instance, would fail the
    ''' cast.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_BankList)
        Dim listb_BankList As New List(Of b_BankList)
        Dim b_banklist As b_BankList
        While dataReader.Read()
            b_banklist = New b_BankList()

            If (Not IsDBNull(dataReader("BankListId"))) Then
                b_banklist.BankListId = DirectCast(dataReader("BankListId"), Integer)
            End If
            If (Not IsDBNull(dataReader("BankCode"))) Then
                b_banklist.BankCode = DirectCast(dataReader("BankCode"), String)
            End If
            If (Not IsDBNull(dataReader("BankName"))) Then
                b_banklist.BankName = DirectCast(dataReader("BankName"), String)
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                b_banklist.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                b_banklist.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                b_banklist.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                b_banklist.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader("FateDays"))) Then
                b_banklist.FateDays = DirectCast(dataReader("FateDays"), Integer)
            End If
            listb_BankList.Add(b_banklist)
        End While
        Return listb_BankList
    End Function

#End Region

#Region "ToList / ToDataTable"

    ''' <summary>
    ''' Converts by reflection. Every public property of b_BankList must have a column with the same
    ''' name in the table, or the DataRow indexer throws. An empty table returns Nothing, not an
    ''' empty list, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_BankList)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim b_banklistList As New List(Of b_BankList)
        ' This instance is only used to read the property list. Each row gets its own new object
        ' in the loop.
        Dim b_banklist As New b_BankList()
        Dim dataRow As DataRow
        Dim fields() As System.Reflection.PropertyInfo = b_banklist.GetType().GetProperties()
        For Each dataRow In dt.Rows
            b_banklist = New b_BankList()
            For Each propertyInfo As System.Reflection.PropertyInfo In fields
                ' A DBNull cell becomes Nothing. Other values are passed to SetValue unconverted,
                ' so each column's type must be assignable to its property.
                If dataRow(propertyInfo.Name) Is DBNull.Value Then
                    propertyInfo.SetValue(b_banklist, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(b_banklist, dataRow(propertyInfo.Name), Nothing)
                End If
            Next
            b_banklistList.Add(b_banklist)
        Next
        b_banklist = Nothing
        fields = Nothing
        Return b_banklistList
    End Function

    ''' <summary>
    ''' Builds one column per public property of the first element's runtime type, then one row per
    ''' element. An empty list returns Nothing, not an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_banklistList As List(Of b_BankList)) As DataTable
        If b_banklistList.Count = 0 Then
            Return Nothing
        End If
        Dim fields() As System.Reflection.PropertyInfo = b_banklistList(0).GetType().GetProperties()
        Dim dataTable As New DataTable()
        For i As Integer = 0 To fields.Length - 1 Step 1
            Dim propertyInfo As System.Reflection.PropertyInfo = fields(i)
            ' A DataColumn cannot use a Nullable type, so the element type is taken from the
            ' type's name. For example, "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
            ' after Substring, then "System.Int32" after the brackets are removed. Type.GetType
            ' resolves that name without throwing and ignoring case.
            If propertyInfo.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
        Next
        Dim dataRow As DataRow
        For Each b_banklist As b_BankList In b_banklistList
            dataRow = dataTable.NewRow()
            For Each propertyInfo As System.Reflection.PropertyInfo In fields
                ' A property that is Nothing becomes DBNull, which keeps the DataTable's null
                ' convention the same as ToListOfObjects expects when reading back.
                If propertyInfo.GetValue(b_banklist, Nothing) Is Nothing Then
                    dataRow(propertyInfo.Name) = DBNull.Value
                Else
                    dataRow(propertyInfo.Name) = propertyInfo.GetValue(b_banklist, Nothing)
                End If
            Next
            dataTable.Rows.Add(dataRow)
        Next
        dataRow = Nothing
        fields = Nothing
        Return dataTable
    End Function

#End Region

End Class
End Namespace
