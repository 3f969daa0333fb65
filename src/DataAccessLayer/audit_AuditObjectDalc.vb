Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Common.Configuration
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Data.Common
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Provides shared create, update, delete and read operations on the audit_AuditObject table
''' through the Enterprise Library Database class, plus conversion between DataTable and List(Of
''' audit_AuditObject) by reflection. Every Insert, Update and Delete overload fills in defaults and
''' forwards to the single four-argument overload of the same name. That overload resolves the
''' database, builds the SQL text, binds object values as parameters, executes, and closes the
''' command's connection when no transaction is given. Retrieve and RetrieveByKey all go through
''' Retrieve(criteria, connectionStringName), whose reader BuildList turns into objects. Criteria
''' strings are placed after WHERE as raw SQL text. The class keeps no state between calls.
''' </summary>
Public Class audit_AuditObjectDalc

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Sub Insert(ByVal audit_auditobject As audit_AuditObject)
        Dim AuditObjectId As Integer
        AuditObjectId = 0
        ' The identity value returned by the full overload lands in this local and is dropped;
        ' callers who need the new key use an overload with a ByRef AuditObjectId.
        audit_AuditObjectDalc.Insert(audit_auditobject, Nothing, String.Empty, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByVal connectionStringName As String)
        Dim AuditObjectId As Integer
        AuditObjectId = 0
        audit_AuditObjectDalc.Insert(audit_auditobject, Nothing, connectionStringName, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByRef AuditObjectId As Integer)
        ' AuditObjectId is passed ByRef, so the caller's variable receives the new identity once
        ' the insert has run.
        audit_AuditObjectDalc.Insert(audit_auditobject, Nothing, String.Empty, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByVal connectionStringName As String, ByRef AuditObjectId As Integer)
        audit_AuditObjectDalc.Insert(audit_auditobject, Nothing, connectionStringName, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Shared Overloads Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction, ByRef AuditObjectId As Integer)
        ' An empty connection string name makes the full overload fall back to the default
        ' configured connection.
        Insert(audit_auditobject, transaction, String.Empty, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    ''' This method accept a transaction object
    '''</Summary>
    Public Overloads Shared Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim AuditObjectId As Integer
        AuditObjectId = 0
        audit_AuditObjectDalc.Insert(audit_auditobject, transaction, connectionStringName, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Shared Overloads Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction)
        Dim AuditObjectId As Integer
        AuditObjectId = 0
        audit_AuditObjectDalc.Insert(audit_auditobject, transaction, String.Empty, AuditObjectId)
    End Sub

    '''<Summary>
    ''' Inserts a record into the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Sub Insert(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AuditObjectId As Integer)


        Dim genericDatabase As Database = Nothing

        ' A null or empty connectionStringName selects ConfigManager.ConnectionStringName as the
        ' default; any other value must be a name DatabaseFactory can resolve.
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim genericDbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' On SQL Server, where BuildParameterName prefixes @, the finished text reads: insert into
        ' audit_AuditObject([Changes], [CreatedOn]) values( @Changes, @CreatedOn) select
        ' scope_identity(). AuditObjectId is left out because the database generates it.
        sqlCommand.Append("insert into audit_AuditObject(")
        sqlCommand.Append("[Changes], [CreatedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", genericDatabase.BuildParameterName("Changes"))
        sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
        sqlCommand.Append(")")

        ' Running scope_identity in the same batch makes ExecuteScalar return the identity created
        ' by this insert rather than one created in another scope, such as a trigger.
        sqlCommand.Append(" select scope_identity()")

        genericDbCommand = genericDatabase.GetSqlStringCommand(sqlCommand.ToString)

        Dim obj As Object

        ' A Nothing Changes is sent as DBNull; an empty string is sent as an empty string, not as
        ' NULL.
        If audit_auditobject.Changes IsNot Nothing Then
            obj = audit_auditobject.Changes
        Else
            obj = System.DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Changes"), DbType.[String], obj)


        ' Both an unset CreatedOn and DateTime.MinValue are stored as NULL, so MinValue acts as a
        ' no-date marker; any other value is sent as given.
        If audit_auditobject.CreatedOn.HasValue AndAlso audit_auditobject.CreatedOn.Value <> DateTime.MinValue Then
            obj = audit_auditobject.CreatedOn
        Else
            obj = System.DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
        Try
            If transaction Is Nothing Then
                ' ExecuteScalar yields the scope_identity result, which CInt converts to the
                ' Integer written back through the ByRef AuditObjectId.
                AuditObjectId = CInt(genericDatabase.ExecuteScalar(genericDbCommand))
            Else
                ' With a transaction the command runs on that transaction's connection, so the
                ' insert commits or rolls back together with the caller's other work.
                AuditObjectId = CInt(genericDatabase.ExecuteScalar(genericDbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' An open connection on the command is closed only when no transaction was passed; a
            ' transaction's connection stays open because the transaction still needs it for
            ' commit or rollback.
            If transaction Is Nothing Then

                If genericDbCommand.Connection IsNot Nothing Then

                    If genericDbCommand.Connection.State = ConnectionState.Open Then
                        genericDbCommand.Connection.Close()
                    End If

                End If

            End If

        End Try

    End Sub

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Function Update(ByVal audit_auditobject As audit_AuditObject) As Integer
        ' Nothing for criteria makes the full overload match the row by
        ' audit_auditobject.AuditObjectId.
        Return audit_AuditObjectDalc.Update(audit_auditobject, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    '''</Summary>
    Public Shared Overloads Function Update(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction) As Integer
        Return audit_AuditObjectDalc.Update(audit_auditobject, Nothing, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    '''</Summary>
    Public Shared Overloads Function Update(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return audit_AuditObjectDalc.Update(audit_auditobject, Nothing, transaction, connectionStringName)
    End Function

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Function Update(ByVal audit_auditobject As audit_AuditObject, ByVal criteria As String) As Integer
        ' Criteria replaces the key match, so every row that satisfies it receives the same
        ' values.
        Return audit_AuditObjectDalc.Update(audit_auditobject, criteria, Nothing, String.Empty)
    End Function

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Function Update(ByVal audit_auditobject As audit_AuditObject, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return audit_AuditObjectDalc.Update(audit_auditobject, criteria, Nothing, connectionStringName)
    End Function

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    ''' This method accept a transaction object
    '''</Summary>
    Public Overloads Shared Function Update(ByVal audit_auditobject As audit_AuditObject, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return audit_AuditObjectDalc.Update(audit_auditobject, criteria, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' Updates a record in the audit_AuditObject table.
    ''' This method accept a transaction object
    '''</Summary>
    Public Overloads Shared Function Update(ByVal audit_auditobject As audit_AuditObject, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim genericDatabase As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim genericDbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' Only properties that are not Nothing become assignments, so here Nothing means leave the
        ' column unchanged, unlike Insert, where it means NULL.
        If audit_auditobject.Changes IsNot Nothing Then

            ' A comma is written only when an earlier assignment already sits in the builder.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Changes = {0}", genericDatabase.BuildParameterName("Changes"))
        End If
        If audit_auditobject.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
        End If

        ' With nothing to assign, no SQL runs and 0 rows are reported. This check comes before the
        ' update prefix is inserted, so the length counts only assignments.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria the row is matched through the key parameter; with criteria the text
        ' follows WHERE unchanged and no key parameter is added. On SQL Server, with Changes = "x"
        ' and CreatedOn unset, the text becomes: update audit_AuditObject set Changes = @Changes
        ' where  AuditObjectId = @AuditObjectId.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AuditObjectId = {0}", genericDatabase.BuildParameterName("AuditObjectId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand.Insert(0, "update audit_AuditObject set ")


        genericDbCommand = genericDatabase.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under the same conditions that produced the SET clauses, so each
        ' placeholder in the text has exactly one matching parameter.
        If audit_auditobject.Changes IsNot Nothing Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Changes"), DbType.String, audit_auditobject.Changes)
        End If
        If audit_auditobject.CreatedOn.HasValue Then

            ' Here DateTime.MinValue is the way to set CreatedOn to NULL, since Nothing leaves the
            ' column out altogether.
            If DateTime.Compare(audit_auditobject.CreatedOn.Value, DateTime.MinValue) = 0 Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, audit_auditobject.CreatedOn)
            End If
        End If

        ' The key parameter is needed only for the default WHERE clause; criteria text carries its
        ' own condition.
        If String.IsNullOrEmpty(criteria) Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AuditObjectId"), DbType.Int32, audit_auditobject.AuditObjectId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the affected row count: 0 when nothing matched, possibly
                ' several when criteria match many rows.
                Return genericDatabase.ExecuteNonQuery(genericDbCommand)
            Else
                Return genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' This is the same connection cleanup as Insert, skipped when the caller supplies a
            ' transaction.
            If transaction Is Nothing Then

                If genericDbCommand.Connection IsNot Nothing Then

                    If genericDbCommand.Connection.State = ConnectionState.Open Then
                        genericDbCommand.Connection.Close()
                    End If

                End If

            End If

        End Try

    End Function

    '''<Summary>
    ''' Deletes a record from the audit_AuditObject table by its primary key.
    '''</Summary>
    Public Overloads Shared Function Delete(ByVal audit_auditobject As audit_AuditObject) As Integer
        Return audit_AuditObjectDalc.Delete(audit_auditobject, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function

    '''<Summary>
    ''' Deletes a record from the audit_AuditObject table by its primary key.
    '''</Summary>
    Public Shared Overloads Function Delete(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction) As Integer
        Return audit_AuditObjectDalc.Delete(audit_auditobject, Nothing, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' Deletes a record from the audit_AuditObject table by its primary key.
    '''</Summary>
    Public Shared Overloads Function Delete(ByVal audit_auditobject As audit_AuditObject, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return audit_AuditObjectDalc.Delete(audit_auditobject, Nothing, transaction, connectionStringName)
    End Function

    '''<Summary>
    ''' Deletes the records matching the criteria from the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        ' Criteria must be non-empty here: the object passed on is Nothing, and empty criteria
        ' makes the full overload read its AuditObjectId.
        Return audit_AuditObjectDalc.Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    '''<Summary>
    ''' Deletes the records matching the criteria from the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return audit_AuditObjectDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    '''<Summary>
    ''' Deletes the records matching the criteria from the audit_AuditObject table.
    '''</Summary>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return audit_AuditObjectDalc.Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    '''<Summary>
    ''' Deletes records from the audit_AuditObject table by primary key or by criteria.
    '''</Summary>
    Public Overloads Shared Function Delete(ByVal audit_auditobject As audit_AuditObject, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        Dim genericDatabase As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim genericDbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from audit_AuditObject")

        ' Empty criteria deletes the single row whose key equals audit_auditobject.AuditObjectId.
        ' Otherwise the criteria text follows WHERE as given; criteria "Changes is null" gives:
        ' delete from audit_AuditObject where Changes is null.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AuditObjectId =  {0}", genericDatabase.BuildParameterName("AuditObjectId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        genericDbCommand = genericDatabase.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' audit_auditobject is dereferenced only on this branch, so it may be Nothing whenever
            ' criteria is supplied.
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AuditObjectId"), DbType.Int32, audit_auditobject.AuditObjectId)
        End If

        Try
            If transaction Is Nothing Then
                ' The returned row count is 0 when nothing matched and can exceed 1 for broad
                ' criteria.
                Return genericDatabase.ExecuteNonQuery(genericDbCommand)
            Else
                Return genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then

                If genericDbCommand.Connection IsNot Nothing Then

                    If genericDbCommand.Connection.State = ConnectionState.Open Then
                        genericDbCommand.Connection.Close()
                    End If

                End If

            End If

        End Try

    End Function

    '''<Summary>
    ''' Retrieves the records matching the criteria from the audit_AuditObject table.
    '''</Summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of audit_AuditObject)

        ' select * returns every column, and BuildList reads the columns by name; null or empty
        ' criteria returns the whole table.
        Dim sql As String = "select * from audit_AuditObject"

        If Not String.IsNullOrEmpty(criteria) Then
            sql = String.Concat(sql, " where ", criteria)
        End If

        Dim genericDatabase As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As DbDataReader = Nothing

        Try

            ' The text runs with no parameters, so any values inside criteria must already be
            ' written as SQL literals.
            reader = CType(genericDatabase.ExecuteReader(CommandType.Text, sql), DbDataReader)
            ' BuildList reads every row before returning, so the reader can be closed in Finally
            ' without losing data.
            Return BuildList(reader)

        Catch ex As Exception
            Throw ex
        Finally

            ' The reader is closed in Finally, so it also closes when BuildList throws after the
            ' reader was obtained.
            If reader IsNot Nothing Then

                If Not reader.IsClosed Then
                    reader.Close()
                End If

            End If

        End Try

    End Function

    '''<Summary>
    ''' Retrieves all records from the audit_AuditObject table.
    '''</Summary>
    Public Shared Function Retrieve() As List(Of audit_AuditObject)
        ' Empty criteria and an empty connection name return every row from the default
        ' connection.
        Return audit_AuditObjectDalc.Retrieve(String.Empty, String.Empty)
    End Function

    '''<Summary>
    ''' Retrieves a Specific records from the audit_AuditObject table.
    '''</Summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of audit_AuditObject)
        Return audit_AuditObjectDalc.Retrieve(criteria, String.Empty)
    End Function

    '''<Summary>
    ''' Retrieves a record from the audit_AuditObject table by its primary key.
    '''</Summary>
    Public Shared Function RetrieveByKey(ByVal auditobjectid As Integer, ByVal connectionStringName As String) As audit_AuditObject

        ' For auditobjectid 42 the query becomes select * from audit_AuditObject where
        ' AuditObjectId = 42; the id is an Integer, so only digits and a sign enter the text.
        Dim audit_auditobjectList As List(Of audit_AuditObject) = DataAccessLayer.audit_AuditObjectDalc.Retrieve(String.Format("AuditObjectId = {0}", auditobjectid), connectionStringName)

        ' No match returns Nothing; if several rows matched, only the first one read is returned.
        If audit_auditobjectList.Count = 0 Then
            Return Nothing
        End If

        Return audit_auditobjectList(0)

    End Function

    '''<Summary>
    ''' Retrieves a record from the audit_AuditObject table by its primary key.
    '''</Summary>
    Public Shared Function RetrieveByKey(ByVal auditobjectid As Integer) As audit_AuditObject

        Return audit_AuditObjectDalc.RetrieveByKey(auditobjectid, String.Empty)

    End Function


    '''<Summary>
    ''' BuildList is a method that builds a list of audit_AuditObject objects from a DataReader.
    '''</Summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of audit_AuditObject)

        Dim audit_auditobjectList As New List(Of audit_AuditObject)
        Dim auditObject As audit_AuditObject

        ' Each Read advances one row and creates a fresh object, so list order follows the order
        ' in which the reader returns rows.
        While dataReader.Read()

            auditObject = New audit_AuditObject()

            ' A DBNull column leaves the matching property at Nothing; other values are converted
            ' with CInt, CStr and CDate into the nullable properties.
            If Not IsDBNull(dataReader("AuditObjectId")) Then
                auditObject.AuditObjectId = CInt(dataReader("AuditObjectId"))
            End If

            If Not IsDBNull(dataReader("Changes")) Then
                auditObject.Changes = CStr(dataReader("Changes"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                auditObject.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            audit_auditobjectList.Add(auditObject)
        End While

        Return audit_auditobjectList
    End Function

    ''' <Summary>
    ''' Converts a DataTable to a list of custom objects.
    ''' </Summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of audit_AuditObject)


        ' An empty table returns Nothing rather than an empty list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim audit_auditobjectList As New List(Of audit_AuditObject)
        ' This first instance only supplies the property list; each row gets its own new object
        ' below.
        Dim auditObject As New audit_AuditObject
        Dim row As DataRow

        Dim pi() As PropertyInfo = auditObject.GetType().GetProperties()
        Dim rowCounter As Integer = 0
        For rowCounter = 0 To dt.Rows.Count - 1

            row = dt.Rows(rowCounter)
            auditObject = New audit_AuditObject()

            For Each info As PropertyInfo In pi

                ' Every public property is looked up as a column of the same name, so the table
                ' needs AuditObjectId, Changes and CreatedOn columns, or the row indexer throws.
                ' Column values must be assignable to the property types, for example Int32 to
                ' Integer?.
                If row(info.Name) Is DBNull.Value Then
                    info.SetValue(auditObject, Nothing, Nothing)
                Else
                    info.SetValue(auditObject, row(info.Name), Nothing)
                End If

            Next
            audit_auditobjectList.Add(auditObject)
        Next
        auditObject = Nothing
        pi = Nothing

        Return audit_auditobjectList


    End Function

    ''' <Summary>
    ''' Converts a List(Of T) to a DataTable.
    ''' </Summary>
    Public Shared Function ToDataTable(ByVal audit_auditobjectList As List(Of audit_AuditObject)) As DataTable


        ' An empty list returns Nothing rather than a table that has columns but no rows.
        If audit_auditobjectList.Count = 0 Then
            Return Nothing
        End If

        ' Columns come from the first item's runtime type, so every item is expected to have the
        ' same properties.
        Dim propertyInfos() As PropertyInfo = audit_auditobjectList(0).GetType().GetProperties()
        Dim table As New DataTable

        Dim counter As Integer = 0
        While counter < propertyInfos.Length

            ' DataColumn does not accept Nullable(Of T), so the underlying type is recovered from
            ' the type name. For Integer?, PropertyType.ToString gives
            ' System.Nullable`1[System.Int32]; the substring from the bracket, with brackets
            ' removed, is System.Int32, which Type.GetType resolves without throwing and ignoring
            ' case.
            If propertyInfos(counter).PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(propertyInfos(counter).Name, Type.GetType(propertyInfos(counter).PropertyType.ToString.Substring(propertyInfos(counter).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String are used as the column type unchanged.
                table.Columns.Add(New DataColumn(propertyInfos(counter).Name, propertyInfos(counter).PropertyType))
            End If
            counter += 1
        End While

        Dim row As DataRow
        counter = 0

        While counter < audit_auditobjectList.Count
            Dim auditObject As audit_AuditObject = audit_auditobjectList(counter)
            row = table.NewRow()

            For Each info As PropertyInfo In propertyInfos

                ' A Nothing property value becomes DBNull, the DataTable form of a missing value.
                If info.GetValue(auditObject, Nothing) Is Nothing Then
                    row(info.Name) = DBNull.Value
                Else
                    row(info.Name) = info.GetValue(auditObject, Nothing)
                End If

            Next
            table.Rows.Add(row)
            counter += 1
        End While
        row = Nothing
        propertyInfos = Nothing

        Return table

    End Function

End Class
End Namespace
