Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

Public Class LCAccountInfoDalc

#Region "Insert Method"

    ''' <summary>
    ''' Each overload passes defaults to the four-argument Insert: Nothing runs the insert on its
    ''' own connection, and an empty name selects the configured default connection string. Here the
    ''' id slot is a literal 0, so the generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo)
        Insert(lcaccountinfo, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal connectionStringName As String)
        Insert(lcaccountinfo, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' LCAccountInfoId is ByRef through the whole chain, so the caller's variable receives the key
    ''' generated by the database once the insert succeeds.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByRef LCAccountInfoId As Integer)
        Insert(lcaccountinfo, Nothing, String.Empty, LCAccountInfoId)
    End Sub

    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal connectionStringName As String, ByRef LCAccountInfoId As Integer)
        Insert(lcaccountinfo, Nothing, connectionStringName, LCAccountInfoId)
    End Sub

    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction, ByRef LCAccountInfoId As Integer)
        Insert(lcaccountinfo, transaction, String.Empty, LCAccountInfoId)
    End Sub


    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(lcaccountinfo, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction)

        Insert(lcaccountinfo, transaction, String.Empty, 0)
    End Sub
    ''' <summary>
    ''' Builds a parameterised insert for the six data columns, runs it with ExecuteScalar and
    ''' writes the new identity into LCAccountInfoId. LCAccountInfoId itself is never sent, because
    ''' the database generates it.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef LCAccountInfoId As Integer)

        Dim db As Database = Nothing
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so callers
        ' can pass String.Empty to mean the default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim objectValue As Object
        Dim queryInsert As New StringBuilder()
        queryInsert.Append("insert into LCAccountInfo(")
        queryInsert.Append("[LCApplicationId], [AccountId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        queryInsert.Append(") values( ")
        ' BuildParameterName adds the provider's prefix (for example "@" on SQL Server), so these
        ' placeholders match the names used in the AddInParameter calls below.
        queryInsert.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
        queryInsert.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
        queryInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        queryInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        queryInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
        queryInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        queryInsert.Append(")")
        ' The second statement in the batch returns the identity created by this insert in the
        ' same scope, which is why ExecuteScalar yields the new key. CInt is needed because SQL
        ' Server's scope_identity returns a numeric value rather than an integer.
        queryInsert.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(queryInsert.ToString)


        ' A property without a value is stored as NULL. For the integer columns only HasValue is
        ' checked, so Integer.MinValue would be written as an ordinary number here.
        If lcaccountinfo.LCApplicationId.HasValue Then
            objectValue = lcaccountinfo.LCApplicationId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, objectValue)
        If lcaccountinfo.AccountId.HasValue Then
            objectValue = lcaccountinfo.AccountId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, objectValue)
        If lcaccountinfo.CreatedBy.HasValue Then
            objectValue = lcaccountinfo.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
        ' Date columns are stored as NULL both when the value is Nothing and when it equals
        ' DateTime.MinValue.
        If lcaccountinfo.CreatedOn.HasValue AndAlso lcaccountinfo.CreatedOn.Value <> DateTime.MinValue Then
            objectValue = lcaccountinfo.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
        If lcaccountinfo.LastModifyBy.HasValue Then
            objectValue = lcaccountinfo.LastModifyBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, objectValue)
        If lcaccountinfo.LastModifiedOn.HasValue AndAlso lcaccountinfo.LastModifiedOn.Value <> DateTime.MinValue Then
            objectValue = lcaccountinfo.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

        Try
            ' With no transaction the library runs the command on a connection of its own.
            ' Otherwise the command is enlisted in the caller's transaction and its connection.
            If transaction Is Nothing Then
                LCAccountInfoId = CInt(db.ExecuteScalar(dbCommand))
            Else
                LCAccountInfoId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. A caller's
            ' transaction keeps its connection open so the caller can still commit or roll back.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Update overloads without a criteria string target the single row whose LCAccountInfoId
    ''' matches the object's key.
    ''' </summary>
    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo) As Integer
        Return Update(lcaccountinfo, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(lcaccountinfo, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(lcaccountinfo, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal criteria As String) As Integer
        Return Update(lcaccountinfo, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(lcaccountinfo, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(lcaccountinfo, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds "update LCAccountInfo set ..." from only the properties that have values and returns
    ''' the number of rows affected. A supplied criteria replaces the key match and may touch many
    ''' rows.
    ''' </summary>
    Public Shared Function Update(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        ' The SET list is built first and the "update ... set" prefix is added afterwards. This
        ' lets the length check below see only the assignments.
        Dim updateQuery As New StringBuilder()

        ' A Nothing property leaves its column unchanged. The ", " separator is added only when an
        ' earlier assignment already exists, so the list never starts with a comma.
        If lcaccountinfo.LCApplicationId.HasValue Then
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
                updateQuery.Append(", ")
            End If
            updateQuery.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
        End If
        If lcaccountinfo.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
                updateQuery.Append(", ")
            End If
            updateQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If lcaccountinfo.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
                updateQuery.Append(", ")
            End If
            updateQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If lcaccountinfo.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
                updateQuery.Append(", ")
            End If
            updateQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If lcaccountinfo.LastModifyBy.HasValue Then
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
                updateQuery.Append(", ")
            End If
            updateQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If lcaccountinfo.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(updateQuery.ToString()) Then
                updateQuery.Append(", ")
            End If
            updateQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' If no property has a value, there is nothing to set, so 0 is returned without creating a
        ' command or contacting the database.
        If updateQuery.Length = 0 Then
            Return 0
        End If
        ' With empty criteria the row is matched by a key parameter. Otherwise the criteria text
        ' is appended verbatim as the WHERE clause.
        If String.IsNullOrEmpty(criteria) Then
            updateQuery.AppendFormat("  where  LCAccountInfoId = {0}", db.BuildParameterName("LCAccountInfoId"))
        Else
            updateQuery.AppendFormat(" where {0}", criteria)
        End If

        ' Example: LCApplicationId = 5 and LastModifiedOn = DateTime.MinValue, with everything
        ' else Nothing and no criteria. With the "@" prefix this gives "update LCAccountInfo set
        ' LCApplicationId = @LCApplicationId, LastModifiedOn = @LastModifiedOn  where
        ' LCAccountInfoId = @LCAccountInfoId".
        updateQuery.Insert(0, "update LCAccountInfo set ")

        dbCommand = db.GetSqlStringCommand(updateQuery.ToString())
        ' Parameters are added under the same HasValue conditions as the SET list, so each
        ' placeholder gets exactly one value. Integer.MinValue or DateTime.MinValue acts as a
        ' sentinel that writes NULL, which is the only way to clear a column through Update. In
        ' the example above, LastModifiedOn is sent as DBNull.
        If lcaccountinfo.LCApplicationId.HasValue Then
            If lcaccountinfo.LCApplicationId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, lcaccountinfo.LCApplicationId)
            End If
        End If
        If lcaccountinfo.AccountId.HasValue Then
            If lcaccountinfo.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, lcaccountinfo.AccountId)
            End If
        End If
        If lcaccountinfo.CreatedBy.HasValue Then
            If lcaccountinfo.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, lcaccountinfo.CreatedBy)
            End If
        End If
        If lcaccountinfo.CreatedOn.HasValue Then
            If lcaccountinfo.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, lcaccountinfo.CreatedOn)
            End If
        End If
        If lcaccountinfo.LastModifyBy.HasValue Then
            If lcaccountinfo.LastModifyBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, lcaccountinfo.LastModifyBy)
            End If
        End If
        If lcaccountinfo.LastModifiedOn.HasValue Then
            If lcaccountinfo.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, lcaccountinfo.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only when the key placeholder was emitted. With criteria, the
        ' object's LCAccountInfoId is ignored.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LCAccountInfoId"), DbType.Int32, lcaccountinfo.LCAccountInfoId)
        End If

        ' The result is the affected-row count reported by ExecuteNonQuery.
        Dim result As Integer
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(dbCommand)
            Else
                result = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is left open when it belongs to the caller's
            ' transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return result

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' These overloads delete by the object's key. The criteria-only overloads below pass Nothing
    ''' for the object instead.
    ''' </summary>
    Public Shared Function Delete(ByVal lcaccountinfo As Model.LCAccountInfo) As Integer
        Return Delete(lcaccountinfo, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(lcaccountinfo, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(lcaccountinfo, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Only a non-empty criteria can be used here. Because the object is Nothing, an empty criteria
    ''' would reach the key lookup on a null reference.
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
    ''' Deletes either the one row matching lcaccountinfo.LCAccountInfoId or every row matching the
    ''' raw criteria text, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal lcaccountinfo As Model.LCAccountInfo, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim queryDelete As New StringBuilder()

        queryDelete.AppendFormat("delete from LCAccountInfo")
        ' Criteria takes precedence: when it is given, lcaccountinfo is never read and may be
        ' Nothing. Otherwise lcaccountinfo must be non-null.
        If String.IsNullOrEmpty(criteria) Then
            queryDelete.AppendFormat(" where LCAccountInfoId =  {0}", db.BuildParameterName("LCAccountInfoId"))
        Else
            queryDelete.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(queryDelete.ToString())
        ' This check mirrors the one above, so the parameter is added only when the key
        ' placeholder exists in the SQL.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LCAccountInfoId"), DbType.Int32, lcaccountinfo.LCAccountInfoId)
        End If

        Dim result As Integer
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(dbCommand)
            Else
                result = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return result

    End Function

#End Region

#Region "Retrive Methods"

    ''' <summary>
    ''' Selects every column of LCAccountInfo, filtered by the criteria text when one is given, and
    ''' maps the rows through BuildList. Empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.LCAccountInfo)
        Dim sql As String = "select * from LCAccountInfo"
        ' The criteria is concatenated into the SQL as written, so it must be a valid SQL boolean
        ' expression over this table's columns.
        If Not String.IsNullOrEmpty(criteria) Then
            sql &= " where " & criteria
        End If

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' The reader is consumed fully by BuildList before the Return completes. The Finally
            ' block still runs, closing the reader after the list is built or after a mapping
            ' error.
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of Model.LCAccountInfo)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.LCAccountInfo)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by key. The integer is formatted into the criteria, so 42 becomes "select *
    ''' from LCAccountInfo where LCAccountInfoId = 42".
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lcaccountinfoid As Integer, ByVal connectionStringName As String) As Model.LCAccountInfo
        Dim list As List(Of Model.LCAccountInfo) = Retrieve(String.Format("LCAccountInfoId = {0}", lcaccountinfoid), connectionStringName)
        ' A missing key gives Nothing rather than an exception. If several rows matched, only the
        ' first one read would be returned.
        If list.Count = 0 Then
            Return Nothing
        Else
            Return list(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal lcaccountinfoid As Integer) As Model.LCAccountInfo
        Return RetrieveByKey(lcaccountinfoid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads rows in order into new LCAccountInfo instances, looking up columns by name. The reader
    ''' therefore needs columns named LCAccountInfoId, LCApplicationId, AccountId, CreatedBy,
    ''' CreatedOn, LastModifyBy and LastModifiedOn.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Model.LCAccountInfo)
        Dim list As New List(Of Model.LCAccountInfo)
        While dataReader.Read()
            Dim instance As New Model.LCAccountInfo()
            ' A NULL column skips the assignment, so that property keeps whatever value a freshly
            ' constructed instance has.
            If Not IsDBNull(dataReader("LCAccountInfoId")) Then instance.LCAccountInfoId = CType(dataReader("LCAccountInfoId"), Integer)
            If Not IsDBNull(dataReader("LCApplicationId")) Then instance.LCApplicationId = CType(dataReader("LCApplicationId"), Integer)
            If Not IsDBNull(dataReader("AccountId")) Then instance.AccountId = CType(dataReader("AccountId"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then instance.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then instance.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifyBy")) Then instance.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then instance.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            list.Add(instance)
        End While
        Return list
    End Function

#End Region

#Region "ToListOfObjects Method"

    ''' <summary>
    ''' Maps a DataTable to LCAccountInfo objects by reflection: each public property is filled from
    ''' the column with the same name. A table with zero rows returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of LCAccountInfo)

        Dim row As DataRow
        Dim i As Integer
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim newList As New List(Of LCAccountInfo)

        Dim instance As New LCAccountInfo
        ' The property array is taken once from a throwaway instance and reused for every row.
        ' Every public property must have a matching column, or the row indexer throws.
        Dim propArr() As Reflection.PropertyInfo = instance.GetType.GetProperties

        For i = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            instance = New LCAccountInfo()
            For Each prop As Reflection.PropertyInfo In propArr
                ' DBNull becomes Nothing. Any other value is assigned as is, so its type must
                ' already be assignable to the property.
                If row(prop.Name) Is DBNull.Value Then
                    prop.SetValue(instance, Nothing, Nothing)
                Else
                    prop.SetValue(instance, row(prop.Name), Nothing)
                End If
            Next
            newList.Add(instance)
        Next

        instance = Nothing
        propArr = Nothing

        Return newList

    End Function

#End Region

#Region "ToDataTable"

    ''' <summary>
    ''' Builds a DataTable with one column per public property, using the runtime type of the first
    ''' item, and adds one row per list item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal lcaccountinfoList As List(Of LCAccountInfo)) As DataTable

        Dim row As DataRow
        Dim table As DataTable
        Dim i As Integer

        If lcaccountinfoList.Count = 0 Then
            Return Nothing
        End If

        Dim instance As LCAccountInfo
        ' Columns come from the first element's type only, so every item in the list is expected
        ' to expose the same properties.
        Dim propArr() As Reflection.PropertyInfo = lcaccountinfoList(0).GetType.GetProperties

        table = New DataTable

        i = 0
        Do While i < propArr.Length
            Dim prop As Reflection.PropertyInfo = propArr(i)
            ' DataColumn cannot hold a Nullable type, so the inner type name is taken from the
            ' generic type's text. For example "System.Nullable`1[System.Int32]" becomes
            ' "System.Int32", which is then resolved with a case-insensitive, non-throwing
            ' Type.GetType.
            If prop.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            i = i + 1
        Loop

        i = 0
        Do While i < lcaccountinfoList.Count

            instance = lcaccountinfoList.Item(i)
            row = table.NewRow()

            ' Each row is filled with the same property order used to create the columns.
            For Each prop As Reflection.PropertyInfo In propArr

                ' A property that returns Nothing is stored as DBNull, which is how an unset
                ' nullable value is represented in the table.
                If prop.GetValue(instance, Nothing) Is Nothing Then
                    row(prop.Name) = DBNull.Value
                Else
                    row(prop.Name) = prop.GetValue(instance, Nothing)
                End If

            Next

            table.Rows.Add(row)
            i = i + 1
        Loop

        row = Nothing
        propArr = Nothing

        Return table

    End Function

#End Region

End Class

End Namespace
