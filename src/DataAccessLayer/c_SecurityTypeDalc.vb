Option Strict Off
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
Public Class c_SecurityTypeDalc

#Region " Insert Methods "

    ''' <summary>
    ''' Every Insert overload funnels into the four-argument version below. Overloads without a
    ''' ByRef id pass a local variable that receives the new identity and is then dropped. An empty
    ''' connection string name selects the configured default database.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType)
        Dim SecurityTypeId As Int32 = 0
        Insert(c_securitytype, Nothing, String.Empty, SecurityTypeId)
    End Sub

    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByVal connectionStringName As String)
        Dim SecurityTypeId As Int32 = 0
        Insert(c_securitytype, Nothing, connectionStringName, SecurityTypeId)
    End Sub

    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByRef SecurityTypeId As Int32)
        Insert(c_securitytype, Nothing, String.Empty, SecurityTypeId)
    End Sub

    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByVal connectionStringName As String, ByRef SecurityTypeId As Int32)
        Insert(c_securitytype, Nothing, connectionStringName, SecurityTypeId)
    End Sub

    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction, ByRef SecurityTypeId As Int32)
        Insert(c_securitytype, transaction, String.Empty, SecurityTypeId)
    End Sub

    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim SecurityTypeId As Int32 = 0
        Insert(c_securitytype, transaction, connectionStringName, SecurityTypeId)
    End Sub

    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction)
        Dim SecurityTypeId As Int32 = 0
        Insert(c_securitytype, transaction, String.Empty, SecurityTypeId)
    End Sub


    ''' <summary>
    ''' Inserts one row from the entity's six non-key properties and returns the generated key
    ''' through SecurityTypeId. When a transaction is passed, the command joins it and the
    ''' connection is left to the caller. Without a transaction, this method closes the command's
    ''' connection when it is done.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SecurityTypeId As Int32)
        Dim db As Database
        ' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so the overloads
        ' can pass String.Empty to mean the default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        Dim obj As Object

        ' With a provider whose BuildParameterName prefixes "@", the text becomes "insert into
        ' c_SecurityType([Code], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy],
        ' [LastModifiedOn]) values( @Code, @Name, @CreatedBy, @CreatedOn, @LastModifiedBy,
        ' @LastModifiedOn) select scope_identity()".
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into c_SecurityType(")
        sqlCommand.Append("[Code], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
		' The trailing select runs in the same batch as the insert, so ExecuteScalar returns the
		' identity generated by this insert rather than a row count. scope_identity yields a
		' decimal, which the CType below narrows to Int32.
		sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' A property that is Nothing is bound as DBNull.Value, so the column is stored as NULL.
        ' Every one of the six parameters is always added, so each placeholder in the text has a
        ' value.
        If Not (c_securitytype.Code Is Nothing) Then
            obj = c_securitytype.Code
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, obj)

        If Not (c_securitytype.Name Is Nothing) Then
            obj = c_securitytype.Name
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, obj)

        If Not (c_securitytype.CreatedBy Is Nothing) Then
            obj = c_securitytype.CreatedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)

        ' Both Nothing and DateTime.MinValue are stored as NULL, so an unset date and a default
        ' DateTime end up the same in the table. Integer properties get no such sentinel check
        ' here; they are stored as given.
        If Not (c_securitytype.CreatedOn Is Nothing) AndAlso c_securitytype.CreatedOn.Value <> DateTime.MinValue Then
            obj = c_securitytype.CreatedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)

        If Not (c_securitytype.LastModifiedBy Is Nothing) Then
            obj = c_securitytype.LastModifiedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)

        If Not (c_securitytype.LastModifiedOn Is Nothing) AndAlso c_securitytype.LastModifiedOn.Value <> DateTime.MinValue Then
            obj = c_securitytype.LastModifiedOn
        Else
            obj = DBNull.Value
        End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

        ' When a transaction is given, the command runs on that transaction's connection. Any
        ' exception is rethrown to the caller, and SecurityTypeId is then left at its incoming
        ' value.
        Try
            If (transaction Is Nothing) Then
                SecurityTypeId = CType(db.ExecuteScalar(dbCommand), Int32)
            Else
                SecurityTypeId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. This keeps a caller's
            ' transaction connection open for its later commands and its commit or rollback.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub


#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Update overloads without a criteria argument pass Nothing. That makes the final version key
    ''' the row on the entity's SecurityTypeId.
    ''' </summary>
    Public Shared Function Update(ByVal c_securitytype As c_SecurityType) As Integer
        Update = Update(c_securitytype, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction) As Integer
        Update = Update(c_securitytype, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(c_securitytype, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal c_securitytype As c_SecurityType, ByVal criteria As String) As Integer
        Update = Update(c_securitytype, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_securitytype As c_SecurityType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(c_securitytype, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal c_securitytype As c_SecurityType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Update = Update(c_securitytype, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_securitytype As c_SecurityType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        Dim sqlUpdateCommand As New StringBuilder

        ' Nothing means leave this column unchanged. A comma separator is added only once the set
        ' list already holds an entry, so the first assignment never gets a leading comma.
        If Not (c_securitytype.Code Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlUpdateCommand.ToString())) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If

        If Not (c_securitytype.Name Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlUpdateCommand.ToString())) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If Not (c_securitytype.CreatedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlUpdateCommand.ToString())) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, a date of DateTime.MinValue still enters the set list here. It is bound
        ' as NULL below, which clears the stored value.
        If Not (c_securitytype.CreatedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlUpdateCommand.ToString())) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If Not (c_securitytype.LastModifiedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlUpdateCommand.ToString())) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If Not (c_securitytype.LastModifiedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(sqlUpdateCommand.ToString())) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set, so the method returns 0 without
        ' building a command or touching the database.
        If sqlUpdateCommand.Length = 0 Then
            Return 0
        End If

        ' A non-empty criteria is appended verbatim as the where clause. For example, "Code =
        ' 'EQ'" updates every matching row, and the entity's SecurityTypeId is then ignored.
        If String.IsNullOrEmpty(criteria) Then
            sqlUpdateCommand.AppendFormat("  where  SecurityTypeId = {0}", db.BuildParameterName("SecurityTypeId"))
        Else
            sqlUpdateCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted at position 0 only now, because the emptiness
        ' check above relies on the builder holding just the set list.
        sqlUpdateCommand.Insert(0, "update c_SecurityType set ")
        dbCommand = db.GetSqlStringCommand(sqlUpdateCommand.ToString())

        ' Parameters are added under exactly the same Nothing tests that put their names into the
        ' text, so each placeholder gets one value and no extra parameters are sent.
        If Not (c_securitytype.Code Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, c_securitytype.Code)
        End If

        If Not (c_securitytype.Name Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, c_securitytype.Name)
        End If

        If Not (c_securitytype.CreatedBy Is Nothing) Then
            ' Integer.MinValue serves as the way to write NULL, since Nothing already means skip
            ' the column. For example, CreatedBy = Integer.MinValue yields "CreatedBy =
            ' @CreatedBy" bound to DBNull.Value.
            If (c_securitytype.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_securitytype.CreatedBy)
            End If
        End If

        If Not (c_securitytype.CreatedOn Is Nothing) Then
            If (c_securitytype.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_securitytype.CreatedOn)
            End If
        End If

        If Not (c_securitytype.LastModifiedBy Is Nothing) Then
            If (c_securitytype.LastModifiedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securitytype.LastModifiedBy)
            End If
        End If

        If Not (c_securitytype.LastModifiedOn Is Nothing) Then
            If (c_securitytype.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securitytype.LastModifiedOn)
            End If
        End If

        ' The key parameter is bound only when the key clause was written above. With caller
        ' criteria, the text has no @SecurityTypeId placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SecurityTypeId"), DbType.Int32, c_securitytype.SecurityTypeId)
        End If

        ' Returns ExecuteNonQuery's count of affected rows, which is 0 when the key or criteria
        ' matches nothing. A supplied transaction owns the connection; otherwise the command's
        ' connection is closed in Finally.
        Try
            If (transaction Is Nothing) Then
                Return CType(db.ExecuteNonQuery(dbCommand), Int32)
            Else
                Return CType(db.ExecuteNonQuery(dbCommand, transaction), Int32)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' Entity overloads delete by the entity's SecurityTypeId. Criteria-only overloads pass Nothing
    ''' for the entity and delete every row matching the raw condition text.
    ''' </summary>
    Public Shared Function Delete(ByVal c_securitytype As c_SecurityType) As Integer
        Delete = Delete(c_securitytype, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(c_securitytype, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_securitytype As c_SecurityType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(c_securitytype, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_securitytype As c_SecurityType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing

        Dim sqlDeleteCommand As New StringBuilder
        sqlDeleteCommand.AppendFormat("delete from c_SecurityType")

        ' There is always a where clause. An empty criteria switches to the key condition instead
        ' of deleting all rows.
        If String.IsNullOrEmpty(criteria) Then
            sqlDeleteCommand.AppendFormat(" where SecurityTypeId =  {0}", db.BuildParameterName("SecurityTypeId"))
        Else
            sqlDeleteCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlDeleteCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SecurityTypeId"), DbType.Int32, c_securitytype.SecurityTypeId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return CType(db.ExecuteNonQuery(dbCommand), Int32)
            Else
                Return CType(db.ExecuteNonQuery(dbCommand, transaction), Int32)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, the connection is closed here only when no transaction was
            ' passed, leaving a caller's transaction usable afterwards.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region " Retrieve Methods "

    ''' <summary>
    ''' Reads every column of the rows matching an optional raw where condition and maps them
    ''' through BuildList. An empty or Nothing criteria returns the whole table, and no matching
    ''' rows gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_SecurityType)

        Dim sql As String = "select * from c_SecurityType"

        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The query runs as plain text with no parameters; criteria values must already be
            ' written into the condition as SQL literals.
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Retrieve = BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally, so it is released even when BuildList throws
            ' partway through the rows.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of c_SecurityType)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_SecurityType)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria text from the integer, so 42 gives "SecurityTypeId = 42", and returns
    ''' the first match or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal securitytypeid As Integer, ByVal connectionStringName As String) As c_SecurityType
        Dim c_securitytypeList As List(Of c_SecurityType) = Retrieve(String.Format("SecurityTypeId = {0}", securitytypeid), connectionStringName)
        If c_securitytypeList.Count = 0 Then
            Return Nothing
        End If
        Return c_securitytypeList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal securitytypeid As Integer) As c_SecurityType
        RetrieveByKey = RetrieveByKey(securitytypeid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name. A NULL column leaves its property at
    ''' Nothing. Every column named here must be in the result set, which the "select *" in Retrieve
    ''' provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_SecurityType)
        Dim c_securitytypeList As New List(Of c_SecurityType)
        While dataReader.Read()
            Dim c_securitytype As New c_SecurityType()
            If (Not IsDBNull(dataReader("SecurityTypeId"))) Then
                c_securitytype.SecurityTypeId = CType(dataReader("SecurityTypeId"), Integer)
            End If
            If (Not IsDBNull(dataReader("Code"))) Then
                c_securitytype.Code = CType(dataReader("Code"), String)
            End If
            If (Not IsDBNull(dataReader("Name"))) Then
                c_securitytype.Name = CType(dataReader("Name"), String)
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                c_securitytype.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                c_securitytype.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                c_securitytype.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
			If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
				c_securitytype.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If

            ' The list keeps the row order returned by the query, which has no order by clause.
            c_securitytypeList.Add(c_securitytype)
        End While

        Return c_securitytypeList

    End Function


#End Region

 #Region " List to data Table "

    ''' <summary>
    ''' Copies each DataRow into a new entity by matching every public property name to a column, so
    ''' the table needs a column for each of the seven properties. A table with no rows yields
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_SecurityType)

        If (dt.Rows.Count() = 0) Then
            Return Nothing
        End If
        Dim c_securitytypeList As New List(Of c_SecurityType)
        Dim c_securitytype As New c_SecurityType
        ' Properties are read once from a throwaway instance and reused for every row. Each row
        ' then gets its own fresh entity, so the list items are distinct objects.
        Dim props As PropertyInfo() = c_securitytype.GetType().GetProperties()
        For Each dr As DataRow In dt.Rows
            c_securitytype = New c_SecurityType()
            For Each pi As PropertyInfo In props
                ' DBNull becomes Nothing, and other values are assigned as stored, so each
                ' column's values must be assignable to the matching property type.
                If (dr(pi.Name) Is DBNull.Value) Then
                    pi.SetValue(c_securitytype, Nothing, Nothing)
                Else
                    pi.SetValue(c_securitytype, dr(pi.Name), Nothing)
                End If
            Next
            c_securitytypeList.Add(c_securitytype)
        Next
        c_securitytype = Nothing
        props = Nothing

        Return c_securitytypeList

    End Function
    ''' <summary>
    ''' Builds a table whose columns mirror the public properties of the first list item, then adds
    ''' one row per item. An empty list returns Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal c_securitytypeList As List(Of c_SecurityType)) As DataTable
        If (c_securitytypeList.Count() = 0) Then
            Return Nothing
        End If
        Dim props As PropertyInfo() = c_securitytypeList(0).GetType().GetProperties()
        Dim c_securitytype As c_SecurityType
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While (i < props.Length)
            Dim pi As PropertyInfo = props(i)
            ' DataColumn does not accept Nullable types, so the underlying type name is cut from
            ' the type's text. "System.Nullable`1[System.Int32]" becomes "[System.Int32]" from the
            ' "[" onward, then "System.Int32" once the brackets are removed. Type.GetType is
            ' called with throwOnError False and ignoreCase True.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New System.Data.DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New System.Data.DataColumn(pi.Name, pi.PropertyType))
            End If
            i = i + 1
        End While

        Dim dr As DataRow

        i = 0
        While (i < c_securitytypeList.Count())
            c_securitytype = c_securitytypeList(i)
			dr = dt.NewRow()
			For Each pi As PropertyInfo In props
				' Nothing values, including Nullable properties without a value, are stored as
				' DBNull.Value. Any other value is copied into the column of the same name.
				If pi.GetValue(c_securitytype, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(c_securitytype, Nothing)
				End If
            Next
            dt.Rows.Add(dr)
            i = i + 1
        End While
        dr = Nothing
        props = Nothing
        Return dt

    End Function
#End Region
End Class
End Namespace
