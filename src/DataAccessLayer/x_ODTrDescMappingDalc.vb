' Reads and writes rows of the x_ODTrDescMapping table for the model class of the same name,
' building SQL text at run time through the Enterprise Library Database object. Each public
' overload of Insert, Update and Delete fills in defaults and forwards to one full version. That
' version picks the database from the given connection string name or the configured default,
' binds model properties as parameters, and runs the command either alone or inside the caller's
' transaction. Retrieve builds a select, passes the open reader to BuildList and closes it
' afterward, and RetrieveByKey narrows this to one key. ToListOfObjects and ToDataTable convert
' between model lists and DataTables by matching public property names to column names.
Option Strict Off

Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Namespace DataAccessLayer

Public Class x_ODTrDescMappingDalc

    ''' <summary>
    ''' Overloads without a ByRef id pass a local zero, so the new identity is thrown away; the
    ''' overloads with a ByRef id hand it back to the caller.
    ''' </summary>
    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping)

        Dim ODTrDescMappingId As Integer = 0
        Insert(x_odtrdescmapping, Nothing, String.Empty, ODTrDescMappingId)

    End Sub

    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, connectionStringName As String)

        Dim ODTrDescMappingId As Integer = 0
        Insert(x_odtrdescmapping, Nothing, connectionStringName, ODTrDescMappingId)

    End Sub

    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, ByRef ODTrDescMappingId As Integer)

        Insert(x_odtrdescmapping, Nothing, String.Empty, ODTrDescMappingId)

    End Sub

    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, connectionStringName As String, ByRef ODTrDescMappingId As Integer)

        Insert(x_odtrdescmapping, Nothing, connectionStringName, ODTrDescMappingId)

    End Sub

    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction, ByRef ODTrDescMappingId As Integer)

        Insert(x_odtrdescmapping, transaction, String.Empty, ODTrDescMappingId)

    End Sub

    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction, connectionStringName As String)

        Dim ODTrDescMappingId As Integer = 0
        Insert(x_odtrdescmapping, transaction, connectionStringName, ODTrDescMappingId)

    End Sub

    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction)

        Dim ODTrDescMappingId As Integer = 0
        Insert(x_odtrdescmapping, transaction, String.Empty, ODTrDescMappingId)

    End Sub

    ''' <summary>
    ''' An empty or null connectionStringName selects ConfigManager.ConnectionStringName. A Nothing
    ''' transaction runs the insert outside any caller transaction. On success ODTrDescMappingId
    ''' holds the identity generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction, connectionStringName As String, ByRef ODTrDescMappingId As Integer)

        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sb As New StringBuilder

        ' All five data columns are always listed, so unset values are written as NULL rather than
        ' left to column defaults; the key column is left out and read back through
        ' scope_identity().
        sb.Append("insert into x_ODTrDescMapping(")
        sb.Append("[TransactionDescriptipnId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sb.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, so for SQL Server this reads
        ' values( @TransactionDescriptipnId, @CreatedBy, ... ). The same names are built again
        ' when the parameters are added, and both sets must stay in step.
        sb.AppendFormat("{0}", _db.BuildParameterName("TransactionDescriptipnId"))
        sb.AppendFormat(", {0}", _db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", _db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedOn"))

        sb.Append(")")
        ' Sent in the same batch so that ExecuteScalar returns the identity created by this
        ' insert; scope_identity() is SQL Server syntax.
        sb.Append(" select scope_identity()")

        cmd = _db.GetSqlStringCommand(sb.ToString())

        Dim paramValue As Object

        ' A null property or DateTime.MinValue is sent as DBNull. Unlike Update, Int32.MinValue
        ' is sent as it is.
        If x_odtrdescmapping.TransactionDescriptipnId.HasValue Then
            paramValue = x_odtrdescmapping.TransactionDescriptipnId
        Else
            paramValue = DBNull.Value
        End If
        _db.AddInParameter(cmd, _db.BuildParameterName("TransactionDescriptipnId"), DbType.Int32, paramValue)

        If x_odtrdescmapping.CreatedBy.HasValue Then
            paramValue = x_odtrdescmapping.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        _db.AddInParameter(cmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If x_odtrdescmapping.CreatedOn.HasValue AndAlso x_odtrdescmapping.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = x_odtrdescmapping.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        _db.AddInParameter(cmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If x_odtrdescmapping.LastModifiedBy.HasValue Then
            paramValue = x_odtrdescmapping.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        _db.AddInParameter(cmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If x_odtrdescmapping.LastModifiedOn.HasValue AndAlso x_odtrdescmapping.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = x_odtrdescmapping.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        _db.AddInParameter(cmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try

            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object, a decimal from scope_identity(), and Option
                ' Strict Off lets it convert implicitly to Integer here.
                ODTrDescMappingId = _db.ExecuteScalar(cmd)
            Else
                ODTrDescMappingId = _db.ExecuteScalar(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction is given, its connection belongs to the caller and stays open for
            ' later commands. Otherwise any connection still open on the command is closed here,
            ' whether the insert succeeded or threw. Update and Delete follow the same rule.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Overloads without criteria update the single row whose ODTrDescMappingId matches the model.
    ''' Overloads with criteria update every row that matches the criteria text instead.
    ''' </summary>
    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping) As Integer

        Return Update(x_odtrdescmapping, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction) As Integer

        Return Update(x_odtrdescmapping, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction, connectionStringName As String) As Integer

        Return Update(x_odtrdescmapping, Nothing, transaction, connectionStringName)

    End Function

    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping, criteria As String) As Integer

        Return Update(x_odtrdescmapping, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping, criteria As String, connectionStringName As String) As Integer

        Return Update(x_odtrdescmapping, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping, criteria As String, transaction As DbTransaction) As Integer

        Return Update(x_odtrdescmapping, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Returns the affected row count from ExecuteNonQuery, or 0 without contacting the database
    ''' when no data property has a value. Only properties with HasValue go into the SET list, so
    ''' Nothing means leave the column unchanged, while Int32.MinValue or DateTime.MinValue set it
    ''' to NULL.
    ''' </summary>
    Public Shared Function Update(x_odtrdescmapping As x_ODTrDescMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sb As New StringBuilder

        If x_odtrdescmapping.TransactionDescriptipnId.HasValue Then

            ' sb is still empty before the first assignment, so the separator only goes between
            ' assignments. The update prefix is inserted only after all assignments so that this
            ' emptiness test keeps working.
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("TransactionDescriptipnId = {0}", _db.BuildParameterName("TransactionDescriptipnId"))

        End If

        If x_odtrdescmapping.CreatedBy.HasValue Then

            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("CreatedBy = {0}", _db.BuildParameterName("CreatedBy"))

        End If

        If x_odtrdescmapping.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("CreatedOn = {0}", _db.BuildParameterName("CreatedOn"))

        End If

        If x_odtrdescmapping.LastModifiedBy.HasValue Then

            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("LastModifiedBy = {0}", _db.BuildParameterName("LastModifiedBy"))

        End If

        If x_odtrdescmapping.LastModifiedOn.HasValue Then

            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If

            sb.AppendFormat("LastModifiedOn = {0}", _db.BuildParameterName("LastModifiedOn"))

        End If

        ' Example: a model whose data properties are all Nothing builds no assignments and returns
        ' 0 here. A result of 0 can therefore mean either that there was nothing to set or that no
        ' row matched.
        If sb.Length = 0 Then
            Return 0
        End If

        ' A given criteria is placed as raw SQL after where; in that case the model's
        ' ODTrDescMappingId is ignored and no key parameter is bound.
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  ODTrDescMappingId = {0}", _db.BuildParameterName("ODTrDescMappingId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        ' Example: with only CreatedBy = 7 and LastModifiedOn set and no criteria, a SQL Server
        ' command reads update x_ODTrDescMapping set CreatedBy = @CreatedBy, LastModifiedOn =
        ' @LastModifiedOn  where  ODTrDescMappingId = @ODTrDescMappingId.
        sb.Insert(0, "update x_ODTrDescMapping set ")

        cmd = _db.GetSqlStringCommand(sb.ToString())

        ' Parameters are added under the same HasValue tests that built the SET list, so each
        ' placeholder gets exactly one parameter; changing one test without the other breaks the
        ' command.
        If x_odtrdescmapping.TransactionDescriptipnId.HasValue Then
            ' Int32.MinValue marks a column to be written as NULL, because Nothing already means
            ' skip the column; Insert sends this value unchanged.
            If x_odtrdescmapping.TransactionDescriptipnId.Value = Int32.MinValue Then
                _db.AddInParameter(cmd, _db.BuildParameterName("TransactionDescriptipnId"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(cmd, _db.BuildParameterName("TransactionDescriptipnId"), DbType.Int32, x_odtrdescmapping.TransactionDescriptipnId)
            End If
        End If

        If x_odtrdescmapping.CreatedBy.HasValue Then
            If x_odtrdescmapping.CreatedBy.Value = Int32.MinValue Then
                _db.AddInParameter(cmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(cmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, x_odtrdescmapping.CreatedBy)
            End If
        End If

        If x_odtrdescmapping.CreatedOn.HasValue Then
            If x_odtrdescmapping.CreatedOn.Value = DateTime.MinValue Then
                _db.AddInParameter(cmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                _db.AddInParameter(cmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, x_odtrdescmapping.CreatedOn)
            End If
        End If

        If x_odtrdescmapping.LastModifiedBy.HasValue Then
            If x_odtrdescmapping.LastModifiedBy.Value = Int32.MinValue Then
                _db.AddInParameter(cmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(cmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_odtrdescmapping.LastModifiedBy)
            End If
        End If

        If x_odtrdescmapping.LastModifiedOn.HasValue Then
            If x_odtrdescmapping.LastModifiedOn.Value = DateTime.MinValue Then
                _db.AddInParameter(cmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                _db.AddInParameter(cmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_odtrdescmapping.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then

            ' Bound only when the key placeholder was put into the where clause.
            _db.AddInParameter(cmd, _db.BuildParameterName("ODTrDescMappingId"), DbType.Int32, x_odtrdescmapping.ODTrDescMappingId)

        End If

        Try

            If transaction Is Nothing Then
                Return _db.ExecuteNonQuery(cmd)
            Else
                Return _db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Model overloads delete by the model's key. Criteria overloads pass Nothing as the model, so
    ''' they need a non-empty criteria, because an empty one makes the full Delete read the key from
    ''' that Nothing model.
    ''' </summary>
    Public Shared Function Delete(x_odtrdescmapping As x_ODTrDescMapping) As Integer

        Return Delete(x_odtrdescmapping, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction) As Integer

        Return Delete(x_odtrdescmapping, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(x_odtrdescmapping As x_ODTrDescMapping, transaction As DbTransaction, connectionStringName As String) As Integer

        Return Delete(x_odtrdescmapping, Nothing, transaction, connectionStringName)

    End Function

    Public Shared Function Delete(criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Returns the number of rows removed. A criteria string is used verbatim after where, so
    ''' criteria CreatedBy = 3 removes every row with that creator, while an empty criteria removes
    ''' only the row whose key equals the model's ODTrDescMappingId.
    ''' </summary>
    Public Shared Function Delete(x_odtrdescmapping As x_ODTrDescMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sb As New StringBuilder

        sb.AppendFormat("delete from x_ODTrDescMapping")

        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where ODTrDescMappingId =  {0}", _db.BuildParameterName("ODTrDescMappingId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        cmd = _db.GetSqlStringCommand(sb.ToString())

        ' The key parameter is bound under the same test that added its placeholder.
        If String.IsNullOrEmpty(criteria) Then
            _db.AddInParameter(cmd, _db.BuildParameterName("ODTrDescMappingId"), DbType.Int32, x_odtrdescmapping.ODTrDescMappingId)
        End If

        Try

            If transaction Is Nothing Then
                Return _db.ExecuteNonQuery(cmd)
            Else
                Return _db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' criteria is appended verbatim, and an empty one returns the whole table. BuildList drains
    ''' the reader before the Finally block closes it, so the returned list does not depend on the
    ''' open reader. A query with no rows gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_ODTrDescMapping)

        Dim sql As String = "select * from x_ODTrDescMapping"

        If Not String.IsNullOrEmpty(criteria) Then sql += " where " + criteria

        Dim _db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As DbDataReader = Nothing

        Try

            reader = _db.ExecuteReader(CommandType.Text, sql)

            Return BuildList(reader)

        Catch ex As Exception
            Throw ex
        Finally
            If Not reader Is Nothing AndAlso Not reader.IsClosed Then reader.Close()

        End Try

    End Function

    Public Shared Function Retrieve() As List(Of x_ODTrDescMapping)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of x_ODTrDescMapping)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Example: key 42 runs select * from x_ODTrDescMapping where ODTrDescMappingId = 42. No match
    ''' returns Nothing, and if several rows matched, only the first one read would be returned.
    ''' </summary>
    Public Shared Function RetrieveByKey(odtrdescmappingid As Integer, connectionStringName As String) As x_ODTrDescMapping

        Dim x_odtrdescmappingList As List(Of x_ODTrDescMapping) = Retrieve(String.Format("ODTrDescMappingId = {0}", odtrdescmappingid), connectionStringName)

        If x_odtrdescmappingList.Count = 0 Then
            Return Nothing
        End If

        Return x_odtrdescmappingList(0)

    End Function

    Public Shared Function RetrieveByKey(odtrdescmappingid As Integer) As x_ODTrDescMapping

        Return RetrieveByKey(odtrdescmappingid, String.Empty)

    End Function

    ''' <summary>
    ''' Reads columns by name, so the result set must contain all six columns, which the select * in
    ''' Retrieve supplies. A DBNull column leaves the property at Nothing, the default of a new
    ''' model. CInt and CDate convert the provider's values to the model's types.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_ODTrDescMapping)

        Dim x_odtrdescmappingList As New List(Of x_ODTrDescMapping)
        Dim x_odtrdescmapping As x_ODTrDescMapping

        While dataReader.Read()

            x_odtrdescmapping = New x_ODTrDescMapping()

            If Not IsDBNull(dataReader("ODTrDescMappingId")) Then
                x_odtrdescmapping.ODTrDescMappingId = CInt(dataReader("ODTrDescMappingId"))
            End If

            If Not IsDBNull(dataReader("TransactionDescriptipnId")) Then
                x_odtrdescmapping.TransactionDescriptipnId = CInt(dataReader("TransactionDescriptipnId"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_odtrdescmapping.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_odtrdescmapping.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_odtrdescmapping.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_odtrdescmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            x_odtrdescmappingList.Add(x_odtrdescmapping)
        End While

        Return x_odtrdescmappingList

    End Function

    ''' <summary>
    ''' Unlike Retrieve, returns Nothing for a table with no rows. Every public property of the
    ''' model must exist as a column of dt, holding a value that SetValue can assign to the
    ''' property's type, because each property is looked up by name in every row.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_ODTrDescMapping)

        If dt.Rows.Count = 0 Then Return Nothing

        Dim x_odtrdescmappingList As New List(Of x_ODTrDescMapping)
        Dim x_odtrdescmapping As New x_ODTrDescMapping()
        ' The property list is read once from a throwaway instance and reused for every row; the
        ' first pass of the loop replaces that instance.
        Dim props() As System.Reflection.PropertyInfo = x_odtrdescmapping.GetType().GetProperties()
        Dim dr As DataRow

        For counter As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(counter)

            x_odtrdescmapping = New x_ODTrDescMapping()

            For Each propertyInfo As System.Reflection.PropertyInfo In props

                ' DBNull becomes Nothing, so the nullable property reads as unset.
                If dr(propertyInfo.Name) Is DBNull.Value Then
                    propertyInfo.SetValue(x_odtrdescmapping, Nothing, Nothing)
                Else
                    propertyInfo.SetValue(x_odtrdescmapping, dr(propertyInfo.Name), Nothing)
                End If

            Next

            x_odtrdescmappingList.Add(x_odtrdescmapping)
        Next

        'Release focus from the objects
        x_odtrdescmapping = Nothing
        props = Nothing

        Return x_odtrdescmappingList

    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. Columns come from the public properties of the first
    ''' item's runtime type, one column per property, and each item becomes one row in list order.
    ''' </summary>
    Public Shared Function ToDataTable(x_odtrdescmappingList As List(Of x_ODTrDescMapping)) As DataTable

        If x_odtrdescmappingList.Count = 0 Then Return Nothing

        Dim props() As System.Reflection.PropertyInfo = x_odtrdescmappingList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim counter As Integer

        For counter = 0 To props.Length - 1
            Dim _propertyInfo As System.Reflection.PropertyInfo = props(counter)

            ' A DataColumn cannot take a Nullable type, so the underlying type name is cut out of
            ' the generic type's text. For example, System.Nullable`1[System.Int32] becomes
            ' System.Int32, which Type.GetType then resolves without throwing and ignoring case.
            If _propertyInfo.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(_propertyInfo.Name, Type.GetType(_propertyInfo.PropertyType.ToString().Substring(_propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(_propertyInfo.Name, _propertyInfo.PropertyType))
            End If
        Next

        counter = 0
        While counter < x_odtrdescmappingList.Count
            Dim x_odtrdescmapping As x_ODTrDescMapping = x_odtrdescmappingList(counter)

            dr = dt.NewRow()
            For Each propertyInfo As System.Reflection.PropertyInfo In props

                ' Nothing is written as DBNull.Value, the DataTable's marker for a missing value,
                ' which ToListOfObjects turns back into Nothing.
                If propertyInfo.GetValue(x_odtrdescmapping, Nothing) Is Nothing Then
                    dr(propertyInfo.Name) = DBNull.Value
                Else
                    dr(propertyInfo.Name) = propertyInfo.GetValue(x_odtrdescmapping, Nothing)
                End If

            Next

            dt.Rows.Add(dr)

            counter += 1
        End While

        'Release focus from the objects
        dr = Nothing
        props = Nothing

        Return dt

    End Function

End Class

End Namespace
