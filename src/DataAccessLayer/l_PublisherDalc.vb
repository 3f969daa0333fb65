Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports AdDataAccessComponent

Namespace DataAccessLayer
''' <summary>
''' Static data-access class for the l_Publisher table. Each public method is a thin overload that
''' fills in defaults and forwards to one full worker per operation (Insert, Update, Delete,
''' Retrieve). An empty connection string name means the database named by
''' ConfigManager.ConnectionStringName is used.
''' </summary>
Public Class l_PublisherDalc

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Use this overload when the generated key is not needed; the local PublisherID only receives
    ''' the value and is then dropped.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_publisher As l_Publisher)
        Dim PublisherID As Decimal = Nothing
        Insert(l_publisher, Nothing, String.Empty, PublisherID)
    End Sub
    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByVal connectionStringName As String)
        Dim PublisherID As Decimal = Nothing
        Insert(l_publisher, Nothing, connectionStringName, PublisherID)
    End Sub


    ''' <summary>
    ''' The identity value created by the insert is returned only through the ByRef PublisherID
    ''' argument. The PublisherID property of the passed entity is not updated.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByRef PublisherID As Decimal)


        Insert(l_publisher, Nothing, String.Empty, PublisherID)

    End Sub

    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByVal connectionStringName As String, ByRef PublisherID As Decimal)


        Insert(l_publisher, Nothing, connectionStringName, PublisherID)

    End Sub

    ''' <summary>
    ''' Passing a transaction makes the command run on the transaction's connection, and the worker
    ''' then leaves that connection open for the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction, ByRef PublisherID As Decimal)
        Insert(l_publisher, transaction, String.Empty, PublisherID)
    End Sub
    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim PublisherID As Decimal = Nothing
        Insert(l_publisher, transaction, connectionStringName, PublisherID)
    End Sub


    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction)
        Dim PublisherID As Decimal = Nothing
        Insert(l_publisher, transaction, String.Empty, PublisherID)
    End Sub

    ''' <summary>
    ''' Worker for all Insert overloads. It builds a parameterised INSERT of the five writable
    ''' columns and leaves PublisherID to the database. It then runs ExecuteScalar so the trailing
    ''' scope_identity() select returns the new key, which is converted with CDec into PublisherID.
    ''' </summary>
    Public Shared Sub Insert(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PublisherID As Decimal)



        Dim db As Database
        ' Null or empty falls back to the configured default connection; the same selection is
        ' repeated in Update, Delete and Retrieve.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim dbParam As Object

        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into l_Publisher(")
        ' PublisherID is left out of the column list because it is generated by the database and
        ' read back below.
        sqlCommand.Append("[PublisherName], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("PublisherName"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sqlCommand.Append(")")
        ' Appended to the same batch so ExecuteScalar's first column of the first row is the
        ' identity created by this insert in this scope.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Every column gets a parameter even when the entity has no value, because the SQL text
        ' above always names all five; missing values are sent as DBNull.
        If Not l_publisher.PublisherName Is Nothing Then
            dbParam = l_publisher.PublisherName
        Else
            dbParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PublisherName"), DbType.String, dbParam)

        If l_publisher.CreatedBy.HasValue Then
            dbParam = l_publisher.CreatedBy
        Else
            dbParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParam)

        ' DateTime.MinValue is treated like an unset date and stored as NULL, so an entity built
        ' with a default DateTime does not write that value into the column.
        If l_publisher.CreatedOn.HasValue AndAlso l_publisher.CreatedOn.Value <> DateTime.MinValue Then
            dbParam = l_publisher.CreatedOn
        Else
            dbParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam)

        If l_publisher.LastModifyBy.HasValue Then
            dbParam = l_publisher.LastModifyBy
        Else
            dbParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, dbParam)

        If l_publisher.LastModifiedOn.HasValue AndAlso l_publisher.LastModifiedOn.Value <> DateTime.MinValue Then
            dbParam = l_publisher.LastModifiedOn
        Else
            dbParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam)


        ' ExecuteScalar without a transaction lets the Database object open and manage its own
        ' connection; with a transaction the command joins it.
        Try
            If transaction Is Nothing Then
                PublisherID = CDec(db.ExecuteScalar(dbCommand))
            Else
                PublisherID = CDec(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction
            ' connection must stay open so later commands and the commit can use it.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' This overload and the transaction-only overloads below pass no criteria, so the row is
    ''' matched by the entity's PublisherID.
    ''' </summary>
    Public Shared Function Update(ByVal l_publisher As l_Publisher) As Integer

        Return Update(l_publisher, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction) As Integer

        Return Update(l_publisher, Nothing, transaction, String.Empty)

    End Function


    Public Shared Function Update(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(l_publisher, Nothing, transaction, connectionStringName)

    End Function

    Public Shared Function Update(ByVal l_publisher As l_Publisher, ByVal criteria As String) As Integer

        Return Update(l_publisher, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal l_publisher As l_Publisher, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(l_publisher, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal l_publisher As l_Publisher, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(l_publisher, criteria, transaction, String.Empty)

    End Function
    ''' <summary>
    ''' Worker for all Update overloads; returns the number of rows affected. Only properties that
    ''' hold a value become SET items. Nothing means leave the column as it is, and the MinValue
    ''' sentinels mean set the column to NULL.
    ''' </summary>
    Public Shared Function Update(ByVal l_publisher As l_Publisher, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' The SET list is built first without the "update ... set" prefix, so an empty builder
        ' means no item has been written yet and decides whether a comma separator is needed.
        If Not (l_publisher.PublisherName Is Nothing) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PublisherName = {0}", db.BuildParameterName("PublisherName"))
        End If
        If l_publisher.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        ' Unlike Insert, a CreatedOn of DateTime.MinValue still produces a SET item here; the
        ' parameter step below turns it into NULL.
        If l_publisher.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If l_publisher.LastModifyBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If l_publisher.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' When no property has a value there is nothing to update, so the method returns 0 rows
        ' affected without opening a connection.
        If sqlCommand.Length = 0 Then
            Return 0
        End If
        ' With no criteria the row is matched by key. Otherwise the criteria text is appended
        ' as-is after WHERE and is expected to be a complete SQL condition. On SQL Server, setting
        ' only PublisherName gives "update l_Publisher set PublisherName = @PublisherName  where
        ' PublisherID = @PublisherID".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  PublisherID = {0}", db.BuildParameterName("PublisherID"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is added last, after the emptiness check above has used the builder's length.
        sqlCommand.Insert(0, "update l_Publisher set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If Not l_publisher.PublisherName Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PublisherName"), DbType.String, l_publisher.PublisherName)
        End If
        If l_publisher.CreatedBy.HasValue Then
            ' Int32.MinValue is the marker for writing NULL to an int column. For example,
            ' CreatedBy = Int32.MinValue sends DBNull, while CreatedBy = 5 sends 5.
            If l_publisher.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, l_publisher.CreatedBy)
            End If
        End If
        If l_publisher.CreatedOn.HasValue Then
            If l_publisher.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, l_publisher.CreatedOn)
            End If
        End If
        If l_publisher.LastModifyBy.HasValue Then
            If l_publisher.LastModifyBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, l_publisher.LastModifyBy)
            End If
        End If
        If l_publisher.LastModifiedOn.HasValue Then
            If l_publisher.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_publisher.LastModifiedOn)
            End If
        End If

        ' The PublisherID parameter is added only in the key-matching case, so its presence
        ' matches the WHERE clause chosen above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PublisherID"), DbType.Decimal, l_publisher.PublisherID)
        End If

        Dim returnValue As Integer
        Try
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Entity-based overloads delete by the entity's PublisherID, and only that property is read.
    ''' </summary>
    Public Shared Function Delete(ByVal l_publisher As l_Publisher) As Integer

        Return Delete(l_publisher, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction) As Integer

        Return Delete(l_publisher, Nothing, transaction, String.Empty)

    End Function
    Public Shared Function Delete(ByVal l_publisher As l_Publisher, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(l_publisher, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Criteria-based overloads pass Nothing for the entity; the worker reads the entity only when
    ''' criteria is empty, so the null entity is never touched on this path.
    ''' </summary>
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
    ''' Worker for all Delete overloads; returns the number of rows removed. The criteria text, when
    ''' given, replaces the key match and may affect many rows.
    ''' </summary>
    Public Shared Function Delete(ByVal l_publisher As l_Publisher, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from l_Publisher")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where PublisherID =  {0}", db.BuildParameterName("PublisherID"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Mirrors the WHERE choice above: the key parameter exists only when the statement refers
        ' to it.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PublisherID"), DbType.Decimal, l_publisher.PublisherID)
        End If

        Dim returnValue As Integer
        Try
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue

    End Function

    ''' <summary>
    ''' Worker for the Retrieve overloads. It selects every column of l_Publisher, optionally
    ''' filtered by the given condition text, and maps the rows through BuildList. An empty criteria
    ''' returns all rows, and no match returns an empty list rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of l_Publisher)

        Dim sqlCommand As String = "select * from l_Publisher"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The reader is materialised into a full list before the method returns, so the
            ' Finally block can close it safely.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader here also releases the connection the Database object opened for
            ' it.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of l_Publisher)

        Return Retrieve(String.Empty, String.Empty)

    End Function


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of l_Publisher)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Looks up one publisher by formatting the key into a criteria string for Retrieve. It returns
    ''' the first row found, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal publisherid As Decimal, ByVal connectionStringName As String) As l_Publisher

        Dim l_publisherList As List(Of l_Publisher) = Retrieve(String.Format("PublisherID = {0}", publisherid), connectionStringName)
        If l_publisherList.Count = 0 Then
            Return Nothing
        Else
            Return l_publisherList(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(ByVal publisherid As Decimal) As l_Publisher
        Return RetrieveByKey(publisherid, String.Empty)
    End Function


    ''' <summary>
    ''' Turns each reader row into a new l_Publisher by reading the six columns by name. A NULL
    ''' column leaves the matching property as Nothing. The select must therefore return all six
    ''' columns, which the "select *" in Retrieve provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of l_Publisher)

        Dim l_publisherList As New List(Of l_Publisher)

        Do While dataReader.Read

            Dim l_publisher As New l_Publisher()

            If Not IsDBNull(dataReader("PublisherID")) Then l_publisher.PublisherID = CType(dataReader("PublisherID"), Decimal)
            If Not IsDBNull(dataReader("PublisherName")) Then l_publisher.PublisherName = CType(dataReader("PublisherName"), String)
            If Not IsDBNull(dataReader("CreatedBy")) Then l_publisher.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not IsDBNull(dataReader("CreatedOn")) Then l_publisher.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifyBy")) Then l_publisher.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then l_publisher.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)


            l_publisherList.Add(l_publisher)

        Loop

        Return l_publisherList

    End Function

    ' << For preparing list of objects from a given datatable by matching the property name and database column name >> 
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of l_Publisher)

        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing.
        Dim l_publisherList As List(Of l_Publisher)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            l_publisherList = New List(Of l_Publisher)()
        End If
        Dim oneRow As DataRow
        Dim o As New l_Publisher()

        ' The property list is read once and reused for every row. Each public property name must
        ' exist as a column in the table, and the column value must be assignable to the
        ' property's type.
        Dim p() As System.Reflection.PropertyInfo = o.GetType().GetProperties
        For c As Integer = 0 To dt.Rows.Count - 1
            oneRow = dt.Rows(c)
            o = New l_Publisher()
            For Each pi As System.Reflection.PropertyInfo In p
                ' DBNull cannot be stored in a Nullable or String property, so it is converted to
                ' Nothing.
                If oneRow.Item(pi.Name) Is DBNull.Value Then
                    pi.SetValue(o, Nothing, Nothing)
                Else
                    pi.SetValue(o, oneRow.Item(pi.Name), Nothing)
                End If
            Next
            l_publisherList.Add(o)
        Next c
        o = Nothing
        p = Nothing

        Return l_publisherList

    End Function


    ' << Preparing datatable from the list of objects by matching the property name and datatable column name >>
    Public Shared Function ToDataTable(ByVal l_publisherList As List(Of l_Publisher)) As DataTable

        ' An empty list returns Nothing; the first item supplies the property list that defines
        ' the table's columns.
        If l_publisherList.Count = 0 Then
            Return Nothing
        End If

        Dim p() As System.Reflection.PropertyInfo = l_publisherList(0).GetType.GetProperties
        Dim dt As DataTable = New DataTable
        For c As Integer = 0 To (p.Length - 1)
            If p(c).PropertyType.IsGenericType Then
                ' DataColumn cannot use a Nullable type, so the underlying type is taken from the
                ' type's name. For Nullable(Of Decimal) the name
                ' "System.Nullable`1[System.Decimal]" is cut from "[" and stripped of brackets to
                ' give "System.Decimal". That name is resolved without throwing and ignoring case.
                dt.Columns.Add(New DataColumn(p(c).Name, Type.GetType(p(c).PropertyType.ToString.Substring(p(c).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(p(c).Name, p(c).PropertyType))
            End If
        Next
        Dim dl_publisher As l_Publisher
        Dim o As DataRow
        For d As Integer = 0 To l_publisherList.Count - 1
            dl_publisher = l_publisherList(d)
            o = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In p
                ' Nothing values become DBNull because DataRow cells do not hold Nothing for a
                ' typed column.
                If pi.GetValue(dl_publisher, Nothing) Is Nothing Then
                    o.Item(pi.Name) = DBNull.Value
                Else
                    o.Item(pi.Name) = pi.GetValue(dl_publisher, Nothing)
                End If
            Next
            dt.Rows.Add(o)
        Next d
        o = Nothing
        p = Nothing

        Return dt

    End Function

End Class

End Namespace
