Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


Namespace DataAccessLayer

    ''' <summary>
    ''' Static data access for the tempHead table. It inserts one entity per call, reads rows back
    ''' as entity lists, and converts between lists and DataTables by reflection. It keeps no state;
    ''' each call builds its own Database from a connection string name.
    ''' </summary>
    Public Class tempHeadDalc

        ''' <summary>
        ''' Uses the default connection and no transaction, so the insert stands on its own.
        ''' </summary>
        Public Shared Sub Insert(ByVal temphead As tempHead)
            Insert(temphead, Nothing, String.Empty)
        End Sub

        Public Shared Sub Insert(ByVal temphead As tempHead, ByVal connectionStringName As String)
            Insert(temphead, Nothing, connectionStringName)
        End Sub

        ''' <summary>
        ''' Joins the caller's transaction. The caller must commit or roll back, and the caller owns
        ''' the connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal temphead As tempHead, ByVal transaction As DbTransaction)
            Insert(temphead, transaction, String.Empty)
        End Sub

        ''' <summary>
        ''' Worker for every Insert overload. An empty or Nothing connectionStringName falls back to
        ''' ConfigManager.ConnectionStringName.
        ''' </summary>
        Public Shared Sub Insert(ByVal temphead As tempHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim _database As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _comm As DbCommand
            Dim _parameterValue As Object

            Dim query As New StringBuilder
            query.Append("insert into tempHead(")

            query.Append("[AccountHeadId], [ParentAccountHeadId], [HeadName]")
            query.Append(") values( ")

            ' Each placeholder comes from BuildParameterName, so the name in the SQL text matches
            ' the parameter added below, whatever prefix the provider uses.
            query.AppendFormat("{0}", _database.BuildParameterName("AccountHeadId"))
            query.AppendFormat(", {0}", _database.BuildParameterName("ParentAccountHeadId"))
            query.AppendFormat(", {0}", _database.BuildParameterName("HeadName"))
            query.Append(")")

            _comm = _database.GetSqlStringCommand(query.ToString())


            ' A Nullable with no value is sent as DBNull.Value, so the column is stored as NULL. A
            ' Nothing HeadName is handled the same way below.
            If temphead.AccountHeadId.HasValue Then
                _parameterValue = temphead.AccountHeadId
            Else
                _parameterValue = DBNull.Value
            End If
            _database.AddInParameter(_comm, _database.BuildParameterName("AccountHeadId"), DbType.Int32, _parameterValue)
            If temphead.ParentAccountHeadId.HasValue Then
                _parameterValue = temphead.ParentAccountHeadId
            Else
                _parameterValue = DBNull.Value
            End If
            _database.AddInParameter(_comm, _database.BuildParameterName("ParentAccountHeadId"), DbType.Int32, _parameterValue)
            If Not temphead.HeadName Is Nothing Then
                _parameterValue = temphead.HeadName
            Else
                _parameterValue = DBNull.Value
            End If
            _database.AddInParameter(_comm, _database.BuildParameterName("HeadName"), DbType.String, _parameterValue)

            ' The result of ExecuteScalar is discarded; the statement runs only for its effect.
            ' Any exception is rethrown.
            Try
                If transaction Is Nothing Then
                    _database.ExecuteScalar(_comm)
                Else
                    _database.ExecuteScalar(_comm, transaction)
                End If
            Catch _exception As Exception
                Throw _exception
            Finally
                ' Without a transaction, a connection still open on the command is closed here.
                ' With a transaction, the connection stays open because it belongs to the caller's
                ' transaction.
                If transaction Is Nothing Then
                    If (_comm.Connection IsNot Nothing AndAlso _comm.Connection.State = ConnectionState.Open) Then _comm.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' criteria is appended verbatim after " where ", so "ParentAccountHeadId = 3" gives
        ''' "select * from tempHead where ParentAccountHeadId = 3". An empty or Nothing criteria
        ''' returns every row, and an empty connection name uses the default.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of tempHead)

            Dim query As String = "select * from tempHead"
            If (Not String.IsNullOrEmpty(criteria)) Then
                query += " where " + criteria
            End If

            Dim _database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try

                dataReader = DirectCast(_database.ExecuteReader(CommandType.Text, query), DbDataReader)
                ' BuildList reads the reader to the end before the Finally block runs, so closing
                ' the reader there does not cut the list short.
                Return BuildList(dataReader)
            Catch _exception As Exception

                Throw _exception
            Finally

                If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then dataReader.Close()

            End Try

        End Function

        Public Shared Function Retrieve() As List(Of tempHead)
            Return Retrieve(String.Empty,String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of tempHead)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each row by column name, so a result set lacking AccountHeadId, ParentAccountHeadId
        ''' or HeadName throws. A NULL column leaves the property at its default: no value, or
        ''' Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of tempHead)

            Dim _tempheadList As New List(Of tempHead)
            Do While dataReader.Read()
                Dim _tempheadObject As New tempHead
                If Not IsDBNull(dataReader("AccountHeadId")) Then _tempheadObject.AccountHeadId = dataReader("AccountHeadId")
                If Not IsDBNull(dataReader("ParentAccountHeadId")) Then _tempheadObject.ParentAccountHeadId = dataReader("ParentAccountHeadId")
                If Not IsDBNull(dataReader("HeadName")) Then _tempheadObject.HeadName = dataReader("HeadName")
                _tempheadList.Add(_tempheadObject)
            Loop
            Return _tempheadList

        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the table has no rows. Every public property of
        ''' tempHead needs a column of the same name in dt, or the row indexer throws. Each non-null
        ''' value must also be assignable to the property's type.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of tempHead)

            If dt.Rows.Count = 0 Then Return Nothing
            'declare local variables
            Dim _tempheadList As New List(Of tempHead)
            Dim _tempheadObject As New tempHead
            ' The property list is read once and reused for every row.
            Dim _propertyInfo As Reflection.PropertyInfo() = _tempheadObject.GetType().GetProperties
            Dim _row As DataRow

            For index = 0 To dt.Rows.Count - 1

                ' Get each row
                _row = dt.Rows(index)

                ' A fresh entity per row, so list items never share one instance.
                _tempheadObject = New tempHead

                For Each prop In _propertyInfo
                    If _row(prop.Name) Is DBNull.Value Then
                        ' When there is DbNull value in database column, set Nothing in object
                        prop.SetValue(_tempheadObject, Nothing, Nothing)
                    Else
                        ' Set value in object, For very column in Row
                        prop.SetValue(_tempheadObject, _row(prop.Name), Nothing)
                    End If
                Next
                ' Add newly created object to List
                _tempheadList.Add(_tempheadObject)
            Next

            _tempheadObject = Nothing : _propertyInfo = Nothing
            Return _tempheadList
        End Function

        ''' <summary>
        ''' Returns Nothing for an empty list. Columns are built from the first item's public
        ''' properties, and every item is read against that schema.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal tempheadList As List(Of tempHead)) As DataTable

            If tempheadList.Count = 0 Then Return Nothing
            Dim _propertyInfo As Reflection.PropertyInfo() = tempheadList(0).GetType().GetProperties
            Dim _dataTable As New DataTable
            For index = 0 To _propertyInfo.Length - 1
                Dim prop As Reflection.PropertyInfo = _propertyInfo(index)
                ' A Nullable type is not usable as a column type, so the underlying type name is
                ' cut from the type's text. "System.Nullable`1[System.Int32]" becomes
                ' "[System.Int32]" after Substring, then "System.Int32" once the brackets are
                ' removed. Type.GetType then resolves it without throwing and ignoring case.
                If (prop.PropertyType.IsGenericType) Then
                    _dataTable.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    _dataTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next

            Dim _row As DataRow

            For index = 0 To tempheadList.Count - 1
                Dim _tempheadObject As tempHead = tempheadList(index)
                _row = _dataTable.NewRow
                For Each prop In _propertyInfo
                    ' A Nothing value, including a Nullable with no value, is written as
                    ' DBNull.Value, the value DataRow cells use for missing data.
                    If prop.GetValue(_tempheadObject, Nothing) Is Nothing Then
                        _row(prop.Name) = DBNull.Value
                    Else
                        _row(prop.Name) = prop.GetValue(_tempheadObject, Nothing)
                    End If
                Next
                _dataTable.Rows.Add(_row)
            Next

            _row = Nothing : _propertyInfo = Nothing

            Return _dataTable

        End Function

    End Class
End Namespace
