Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

'''
''' This class is responsible for managing the database operations for b_ReportName object.
'''
Public Class b_ReportNameDalc

#Region "Insert Methods"

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName)
        ' Overloads without a ByRef ReportId pass a local variable to the full Insert, so the new
        ' identity is still computed but then thrown away. Call an overload with ByRef ReportId to
        ' receive it.
        Dim ReportId As Integer = 0
        Insert(b_reportname, Nothing, String.Empty, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByVal connectionStringName As String)
        Dim ReportId As Integer = 0
        Insert(b_reportname, Nothing, connectionStringName, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByRef ReportId As Integer)
        ' When no connection name is given, an empty string is passed, which makes the full
        ' overload use the default connection.
        Insert(b_reportname, Nothing, String.Empty, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByVal connectionStringName As String, ByRef ReportId As Integer)
        Insert(b_reportname, Nothing, connectionStringName, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction, ByRef ReportId As Integer)
        Insert(b_reportname, transaction, String.Empty, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim ReportId As Integer = 0
        Insert(b_reportname, transaction, connectionStringName, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction)
        Dim ReportId As Integer = 0
        Insert(b_reportname, transaction, String.Empty, ReportId)
    End Sub

    '<Insert Method>
    Public Shared Sub Insert(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReportId As Integer)
        ' Builds a parameterized INSERT for the five non-key columns and appends scope_identity()
        ' to the same batch. The identity value that the database generates is then returned
        ' through ReportId. Without a transaction the command uses its own connection; with one,
        ' it runs on the transaction's connection.
        Dim dbHelper As Database = Nothing
        ' An empty or Nothing connectionStringName falls back to
        ' ConfigManager.ConnectionStringName. Any other value goes to
        ' DatabaseFactory.CreateDatabase as the name of a configured connection.
        If String.IsNullOrEmpty(connectionStringName) Then dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim propertyValue As Object
        Dim Sql = New StringBuilder

        Sql.Append("insert into b_ReportName(")

        ' ReportId is not listed because the model marks it as an identity column, so the database
        ' assigns it.
        Sql.Append("[ReportName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        Sql.Append(") values( ")

        ' BuildParameterName adds the provider's prefix, for example "@ReportName" for SQL Server.
        ' The same call is used when adding the parameter below, so the placeholder and the
        ' parameter names match.
        Sql.AppendFormat("{0}", dbHelper.BuildParameterName("ReportName"))

        Sql.AppendFormat(", {0}", dbHelper.BuildParameterName("CreatedBy"))

        Sql.AppendFormat(", {0}", dbHelper.BuildParameterName("CreatedOn"))

        Sql.AppendFormat(", {0}", dbHelper.BuildParameterName("LastModifiedBy"))

        Sql.AppendFormat(", {0}", dbHelper.BuildParameterName("LastModifiedOn"))

        Sql.Append(")")

        ' scope_identity() returns the last identity generated in the current scope, which here is
        ' this INSERT. ExecuteScalar reads that single value.
        Sql.Append(" select scope_identity()")

        dbCommand = dbHelper.GetSqlStringCommand(Sql.ToString())

        ' A Nothing property is sent as DBNull.Value, so the column receives NULL. An empty
        ' ReportName string is sent as an empty string.
        propertyValue = If(b_reportname.ReportName IsNot Nothing, b_reportname.ReportName, DBNull.Value)
        dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ReportName"), DbType.String, propertyValue)

        propertyValue = If(b_reportname.CreatedBy IsNot Nothing, b_reportname.CreatedBy, DBNull.Value)
        dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, propertyValue)

        ' DateTime.MinValue is treated like Nothing and stored as NULL, so CreatedOn =
        ' DateTime.MinValue sends DBNull.Value. The integer columns have no such MinValue mapping
        ' in Insert, unlike in Update.
        propertyValue = If(b_reportname.CreatedOn IsNot Nothing AndAlso b_reportname.CreatedOn.Value <> DateTime.MinValue, b_reportname.CreatedOn, DBNull.Value)
        dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, propertyValue)

        propertyValue = If(b_reportname.LastModifiedBy IsNot Nothing, b_reportname.LastModifiedBy, DBNull.Value)
        dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, propertyValue)

        propertyValue = If(b_reportname.LastModifiedOn IsNot Nothing AndAlso b_reportname.LastModifiedOn.Value <> DateTime.MinValue, b_reportname.LastModifiedOn, DBNull.Value)
        dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, propertyValue)


        Try
            If (transaction Is Nothing) Then
                ' CType converts the scalar result, the scope_identity value, to Int32 and writes
                ' it back through the ByRef ReportId.
                ReportId = CType(dbHelper.ExecuteScalar(dbCommand), Int32)
            Else
                ReportId = CType(dbHelper.ExecuteScalar(dbCommand, transaction), Int32)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was supplied. A transaction's
            ' connection belongs to the caller and must stay open until the caller commits or
            ' rolls back.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName) As Integer
        ' Overloads without criteria update the single row whose ReportId equals
        ' b_reportname.ReportId. Overloads with criteria use that text as the WHERE clause
        ' instead.
        Return Update(b_reportname, Nothing, Nothing, String.Empty)
    End Function

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction) As Integer
        Return Update(b_reportname, Nothing, transaction, String.Empty)
    End Function

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_reportname, Nothing, transaction, connectionStringName)
    End Function

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName, ByVal criteria As String) As Integer
        Return Update(b_reportname, criteria, Nothing, String.Empty)
    End Function

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_reportname, criteria, Nothing, connectionStringName)
    End Function

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_reportname, criteria, transaction, String.Empty)
    End Function

    '<Update Method>
    Public Shared Function Update(ByVal b_reportname As b_ReportName, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Builds "update b_ReportName set ... where ..." from only the properties that are not
        ' Nothing, so Nothing means "leave this column unchanged". Returns the affected row count
        ' from ExecuteNonQuery, or 0 when no property is set.
        Dim dbHelper As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim Sql = New StringBuilder

        ' Each assignment gets a leading ", " only if the buffer already holds text. Example: with
        ' only ReportName and LastModifiedOn set, the buffer becomes "ReportName = @ReportName,
        ' LastModifiedOn = @LastModifiedOn".
        If (b_reportname.ReportName IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(Sql.ToString())) Then
                Sql.Append(", ")
            End If

            Sql.AppendFormat("ReportName = {0}", dbHelper.BuildParameterName("ReportName"))

        End If

        If (b_reportname.CreatedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(Sql.ToString())) Then
                Sql.Append(", ")
            End If

            Sql.AppendFormat("CreatedBy = {0}", dbHelper.BuildParameterName("CreatedBy"))

        End If

        If (b_reportname.CreatedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(Sql.ToString())) Then
                Sql.Append(", ")
            End If

            Sql.AppendFormat("CreatedOn = {0}", dbHelper.BuildParameterName("CreatedOn"))

        End If

        If (b_reportname.LastModifiedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(Sql.ToString())) Then
                Sql.Append(", ")
            End If

            Sql.AppendFormat("LastModifiedBy = {0}", dbHelper.BuildParameterName("LastModifiedBy"))

        End If

        If (b_reportname.LastModifiedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(Sql.ToString())) Then
                Sql.Append(", ")
            End If

            Sql.AppendFormat("LastModifiedOn = {0}", dbHelper.BuildParameterName("LastModifiedOn"))

        End If

        ' With no property set there is nothing to assign, so the method returns 0 without
        ' creating a command or opening a connection.
        If Sql.Length = 0 Then
            Return 0
        End If

        ' Non-empty criteria is appended verbatim as the WHERE clause and replaces the key
        ' predicate, so every row it matches is updated.
        If String.IsNullOrEmpty(criteria) Then
            Sql.AppendFormat("  where  ReportId = {0}", dbHelper.BuildParameterName("ReportId"))
        Else
            Sql.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted only now because the Sql.Length check above needs the
        ' buffer to hold nothing but the SET list.
        Sql.Insert(0, "update b_ReportName set ")

        dbCommand = dbHelper.GetSqlStringCommand(Sql.ToString())
        ' Parameters are added under exactly the same Nothing checks as the SET list, so each
        ' placeholder gets one matching parameter.
        If (b_reportname.ReportName IsNot Nothing) Then
            dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ReportName"), DbType.String, b_reportname.ReportName)
        End If

        If (b_reportname.CreatedBy IsNot Nothing) Then
            ' Int32.MinValue stands for "store NULL": a CreatedBy of Int32.MinValue sets the
            ' column to NULL, while Nothing leaves it untouched.
            If (b_reportname.CreatedBy = Int32.MinValue) Then
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, b_reportname.CreatedBy)
            End If
        End If

        If (b_reportname.CreatedOn IsNot Nothing) Then
            ' In the same way, DateTime.MinValue writes NULL to CreatedOn, and any other date is
            ' written as given.
            If (b_reportname.CreatedOn = DateTime.MinValue) Then
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, b_reportname.CreatedOn)
            End If

        End If

        If (b_reportname.LastModifiedBy IsNot Nothing) Then
            If (b_reportname.LastModifiedBy = Int32.MinValue) Then
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, b_reportname.LastModifiedBy)
            End If
        End If

        If (b_reportname.LastModifiedOn IsNot Nothing) Then
            If (b_reportname.LastModifiedOn = DateTime.MinValue) Then
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_reportname.LastModifiedOn)
            End If
        End If


        ' The ReportId parameter is added only on the key path, matching the placeholder added
        ' when criteria is empty. With criteria, the statement has no ReportId placeholder.
        If String.IsNullOrEmpty(criteria) Then

            dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ReportId"), DbType.Int32, b_reportname.ReportId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return dbHelper.ExecuteNonQuery(dbCommand)
            Else
                Return dbHelper.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when the command ran without a caller's
            ' transaction.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    '<Delete Method>
    Public Shared Function Delete(ByVal b_reportname As b_ReportName) As Integer
        Return Delete(b_reportname, Nothing, Nothing, String.Empty)
    End Function

    '<Delete Method>
    Public Shared Function Delete(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_reportname, Nothing, transaction, String.Empty)
    End Function

    '<Delete Method>
    Public Shared Function Delete(ByVal b_reportname As b_ReportName, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_reportname, Nothing, transaction, connectionStringName)
    End Function

    '<Delete Method>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' Criteria-only overloads pass Nothing for the object. The full Delete reads the object
        ' only when criteria is empty.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    '<Delete Method>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    '<Delete Method>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    '<Delete Method>
    Public Shared Function Delete(ByVal b_reportname As b_ReportName, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Deletes either the row whose ReportId equals b_reportname.ReportId (when criteria is
        ' empty) or every row matching the criteria text, and returns the affected row count. On
        ' the key path b_reportname must not be Nothing, because its ReportId is read.
        Dim dbHelper As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim Sql = New StringBuilder
        Sql.AppendFormat("delete from b_ReportName")

        If String.IsNullOrEmpty(criteria) Then
            Sql.AppendFormat(" where ReportId =  {0}", dbHelper.BuildParameterName("ReportId"))
        Else
            Sql.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = dbHelper.GetSqlStringCommand(Sql.ToString())

        ' Uses the same condition as the WHERE choice above, so the ReportId parameter exists
        ' exactly when its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ReportId"), DbType.Int32, b_reportname.ReportId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return dbHelper.ExecuteNonQuery(dbCommand)
            Else
                Return dbHelper.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Methods"

    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ReportName)
        ' Selects all columns of every row, or only the matching rows when criteria is not empty.
        ' Criteria is raw SQL placed after "where": "ReportName = 'Daily'" gives "select * from
        ' b_ReportName where ReportName = 'Daily'".
        Dim sql As String = "select * from b_ReportName"
        If (Not String.IsNullOrEmpty(criteria)) Then sql &= " where " & criteria
        Dim dbHelper As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the reader to its end into new objects before the Finally block
            ' closes it, so the returned list does not depend on the open reader.
            dataReader = CType(dbHelper.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed only if it was actually opened and is still open; a failure
            ' inside ExecuteReader leaves it Nothing.
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of b_ReportName)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_ReportName)
        Return Retrieve(criteria, String.Empty)
    End Function

    Public Shared Function RetrieveByKey(ByVal reportid As Int32, ByVal connectionStringName As String) As b_ReportName
        ' The integer key is formatted into criteria text; for example, reportid 7 gives "ReportId
        ' = 7". Returns Nothing when no row matches, otherwise the first row.
        Dim b_reportnameList As List(Of b_ReportName) = Retrieve(String.Format("ReportId = {0}", reportid), connectionStringName)
        If b_reportnameList.Count = 0 Then Return Nothing
        Return b_reportnameList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal reportid As Int32) As b_ReportName
        Return RetrieveByKey(reportid, String.Empty)
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Maps each reader row to a new b_ReportName, reading columns by name, so the result set must
    ''' contain all six columns. An empty result gives an empty list, not Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_ReportName)
        Dim b_reportnameList = New List(Of b_ReportName)
        Dim b_reportname As b_ReportName
        Do While dataReader.Read()
            b_reportname = New b_ReportName()
            ' A NULL column leaves the property at its default of Nothing, which Update would
            ' later treat as "unchanged".
            If (Not IsDBNull(dataReader("ReportId"))) Then
                b_reportname.ReportId = CType(dataReader("ReportId"), Int32)
            End If
            If (Not IsDBNull(dataReader("ReportName"))) Then
                b_reportname.ReportName = CType(dataReader("ReportName"), String)
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                b_reportname.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                b_reportname.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                b_reportname.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                b_reportname.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            b_reportnameList.Add(b_reportname)
        Loop
        Return b_reportnameList
    End Function

    ''' <summary>
    ''' Copies each DataRow into a new b_ReportName by reflection, setting every public property
    ''' from the column with the same name. The table therefore needs a column for each property, or
    ''' the row indexer throws. A table with no rows returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ReportName)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim b_reportnameList = New List(Of b_ReportName)
        Dim b_reportname As b_ReportName = New b_ReportName()
        ' The property list is read once from a spare instance and reused for every row.
        Dim properties As System.Reflection.PropertyInfo() = b_reportname.[GetType]().GetProperties()
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            b_reportname = New b_ReportName()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' DBNull becomes Nothing. Other values are assigned as stored, so each column's
                ' type must be assignable to its property, for example an Int32 column to
                ' Nullable(Of Int32).
                If (dr([property].Name) Is DBNull.Value) Then
                    [property].SetValue(b_reportname, Nothing, Nothing)
                Else
                    [property].SetValue(b_reportname, dr([property].Name), Nothing)
                End If
            Next
            b_reportnameList.Add(b_reportname)
        Next
        b_reportname = Nothing
        properties = Nothing
        Return b_reportnameList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' list item, the reverse of ToListOfObjects. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_reportnameList As List(Of b_ReportName)) As DataTable
        If b_reportnameList.Count = 0 Then Return Nothing
        Dim properties As System.Reflection.PropertyInfo() = b_reportnameList(0).[GetType]().GetProperties()
        Dim dt = New DataTable()
        For Each [property] As System.Reflection.PropertyInfo In properties
            If [property].PropertyType.IsGenericType Then
                ' DataColumn does not accept Nullable types, so the inner type name is taken from
                ' the generic name. "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
                ' after Substring at "[", then "System.Int32" once the brackets are removed.
                ' Type.GetType then resolves it, ignoring case and not throwing on failure.
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        Dim dr As DataRow
        Dim b_reportname As b_ReportName
        For Each b_reportname In b_reportnameList
            dr = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' Nothing becomes DBNull.Value, the null a DataRow stores.
                If [property].GetValue(b_reportname, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(b_reportname, Nothing)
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
