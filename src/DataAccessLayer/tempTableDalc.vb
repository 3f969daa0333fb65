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
    ''' Static data access for tempTable, whose only column is VarValue. It provides single-row
    ''' inserts, filtered reads into entity lists, and reflection-based DataTable conversion, and
    ''' keeps no state between calls.
    ''' </summary>
    Public Class tempTableDalc

        ''' <summary>
        ''' Default connection, no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal temptable As tempTable)
            Insert(temptable, Nothing, String.Empty)
        End Sub

        Public Shared Sub Insert(ByVal temptable As tempTable, ByVal connectionStringName As String)
            Insert(temptable, Nothing, connectionStringName)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction, which the caller commits or rolls back.
        ''' </summary>
        Public Shared Sub Insert(ByVal temptable As tempTable, ByVal transaction As DbTransaction)
            Insert(temptable, transaction, String.Empty)
        End Sub

        ''' <summary>
        ''' Shared by all Insert overloads. An empty or Nothing connection name selects
        ''' ConfigManager.ConnectionStringName.
        ''' </summary>
        Public Shared Sub Insert(ByVal temptable As tempTable, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim _database As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                _database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _comm As DbCommand
            Dim _parameterValue As Object

            Dim query As New StringBuilder
            query.Append("insert into tempTable(")

            query.Append("[VarValue]")
            query.Append(") values( ")

            ' The placeholder and the parameter added below both come from BuildParameterName,
            ' which keeps their names identical for the provider.
            query.AppendFormat("{0}", _database.BuildParameterName("VarValue"))
            query.Append(")")

            _comm = _database.GetSqlStringCommand(query.ToString())

            ' Nothing becomes DBNull.Value, so the column is stored as NULL. An empty string is
            ' sent as it is.
            If Not temptable.VarValue Is Nothing Then
                _parameterValue = temptable.VarValue
            Else
                _parameterValue = DBNull.Value
            End If
            _database.AddInParameter(_comm, _database.BuildParameterName("VarValue"), DbType.String, _parameterValue)

            ' The scalar result is ignored; the insert runs only for its effect, and any exception
            ' is rethrown.
            Try
                If transaction Is Nothing Then
                    _database.ExecuteScalar(_comm)
                Else
                    _database.ExecuteScalar(_comm, transaction)
                End If
            Catch _exception As Exception
                Throw _exception
            Finally
                ' Only a command run without a transaction has its open connection closed here. A
                ' transaction's connection must stay open for the caller.
                If transaction Is Nothing Then
                    If (_comm.Connection IsNot Nothing AndAlso _comm.Connection.State = ConnectionState.Open) Then _comm.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' The criteria text goes after " where " unchanged, so "VarValue = 'x'" yields "select *
        ''' from tempTable where VarValue = 'x'". An empty or Nothing criteria returns all rows.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of tempTable)

            Dim query As String = "select * from tempTable"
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
                Return BuildList(dataReader)
            Catch _exception As Exception

                Throw _exception
            Finally

                ' The Return expression has already been evaluated, so the reader is fully
                ' consumed before it is closed here.
                If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then dataReader.Close()

            End Try

        End Function

        Public Shared Function Retrieve() As List(Of tempTable)
            Return Retrieve(String.Empty,String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of tempTable)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Reads VarValue by name into one entity per row. A NULL leaves VarValue as Nothing; any
        ''' other value is converted to String by CStr.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of tempTable)

            Dim _temptableList As New List(Of tempTable)
            Do While dataReader.Read()
                Dim _temptableObject As New tempTable
                If Not IsDBNull(dataReader("VarValue")) Then _temptableObject.VarValue = CStr(dataReader("VarValue"))
                _temptableList.Add(_temptableObject)
            Loop
            Return _temptableList

        End Function

        ''' <summary>
        ''' An empty table yields Nothing. Each public property name must exist as a column, and a
        ''' DBNull cell sets the property to Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of tempTable)

            If dt.Rows.Count = 0 Then Return Nothing
            'declare local variables
            Dim _temptableList As New List(Of tempTable)
            Dim _temptableObject As New tempTable
            Dim _propertyInfo As Reflection.PropertyInfo() = _temptableObject.GetType().GetProperties
            Dim _row As DataRow

            For index = 0 To dt.Rows.Count - 1

                ' Get each row
                _row = dt.Rows(index)

                ' A new instance per row, so no two list entries are the same object.
                _temptableObject = New tempTable

                For Each prop In _propertyInfo
                    If _row(prop.Name) Is DBNull.Value Then
                        ' When there is DbNull value in database column, set Nothing in object
                        prop.SetValue(_temptableObject, Nothing, Nothing)
                    Else
                        ' Set value in object, For very column in Row
                        prop.SetValue(_temptableObject, _row(prop.Name), Nothing)
                    End If
                Next
                ' Add newly created object to List
                _temptableList.Add(_temptableObject)
            Next

            _temptableObject = Nothing : _propertyInfo = Nothing
            Return _temptableList
        End Function

        Public Shared Function ToDataTable(ByVal temptableList As List(Of tempTable)) As DataTable

            ' An empty list yields Nothing rather than an empty table, and a Nothing list throws
            ' on Count.
            If temptableList.Count = 0 Then Return Nothing
            Dim _propertyInfo As Reflection.PropertyInfo() = temptableList(0).GetType().GetProperties
            Dim _dataTable As New DataTable
            For index = 0 To _propertyInfo.Length - 1
                Dim prop As Reflection.PropertyInfo = _propertyInfo(index)
                ' For generic property types, the type argument is taken from the type's text.
                ' VarValue is a String, so the plain branch below is the one taken.
                If (prop.PropertyType.IsGenericType) Then
                    _dataTable.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    _dataTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next

            Dim _row As DataRow

            For index = 0 To temptableList.Count - 1
                Dim _temptableObject As tempTable = temptableList(index)
                _row = _dataTable.NewRow
                For Each prop In _propertyInfo
                    ' Nothing values are stored as DBNull.Value in the row.
                    If prop.GetValue(_temptableObject, Nothing) Is Nothing Then
                        _row(prop.Name) = DBNull.Value
                    Else
                        _row(prop.Name) = prop.GetValue(_temptableObject, Nothing)
                    End If
                Next
                _dataTable.Rows.Add(_row)
            Next

            _row = Nothing : _propertyInfo = Nothing

            Return _dataTable

        End Function

    End Class
End Namespace
