#Region "Namespace Reference"
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' Provides shared insert, update, delete and select operations for the hd_lc_AccountInfo table,
''' plus conversions between entity lists and DataTables. Each operation has short overloads that
''' forward to one full method taking the entity, an optional criteria string, an optional
''' DbTransaction and an optional connection string name. Every full method creates its Database
''' through DatabaseFactory, falling back to ConfigManager.ConnectionStringName when the name is
''' empty, and builds text SQL whose placeholders come from BuildParameterName. When a transaction
''' is passed, the command runs on it and its connection is left open for the caller; otherwise an
''' open connection is closed in Finally.
''' </summary>
Public Class hd_lc_AccountInfoDalc
#Region "Insert Method"

    ''' <summary>
    ''' Overloads without an id argument pass the literal 0 as the ByRef target, so the generated
    ''' key is thrown away; use an overload that takes LCAccountInfoId to receive it.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo)
        Insert(hd_lc_accountinfo, Nothing, String.Empty, 0)
    End Sub
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal connectionStringName As String)
        Insert(hd_lc_accountinfo, Nothing, connectionStringName, 0)
    End Sub
    ''' <summary>
    ''' LCAccountInfoId is forwarded ByRef, so the caller's variable receives the identity value
    ''' produced by the insert.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByRef LCAccountInfoId As Integer)
        Insert(hd_lc_accountinfo, Nothing, String.Empty, LCAccountInfoId)
    End Sub
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal connectionStringName As String, ByRef LCAccountInfoId As Integer)
        Insert(hd_lc_accountinfo, Nothing, connectionStringName, LCAccountInfoId)
    End Sub

    ''' <summary>
    ''' A default Database is still created here, but when a transaction is present the command
    ''' executes on the transaction's connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction, ByRef LCAccountInfoId As Integer)
        Insert(hd_lc_accountinfo, transaction, String.Empty, LCAccountInfoId)
    End Sub
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(hd_lc_accountinfo, transaction, connectionStringName, 0)
    End Sub
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction)
        Insert(hd_lc_accountinfo, transaction, String.Empty, 0)
    End Sub


    ''' <summary>
    ''' Writes every column except LCAccountInfoId, which the database generates, then reads the new
    ''' key from the trailing select scope_identity() into LCAccountInfoId.
    ''' </summary>
    Public Shared Sub Insert(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCAccountInfoId As Integer)

        'Create a database instance using Enterprise Library Factory pattern
        Dim db As Database
        ' Nothing and an empty string both select the configured default connection name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sql As New StringBuilder()
        ' The column order here must match the placeholder order appended below, because values
        ' are bound by position in the VALUES list.
        sql.Append("insert into hd_lc_AccountInfo(")
        sql.Append("[LCApplicationId], [AccountId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sql.Append(") values( ")

        ' The same BuildParameterName call is used when adding each parameter, so the placeholder
        ' text and parameter name always match, such as @LCApplicationId for SQL Server.
        sql.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))

        sql.Append(")")


        'Append the query to select the last generated identity value
        sql.Append(" select scope_identity()")

        'Since multiple statements are used, create a text query command
        command = db.GetSqlStringCommand(sql.ToString)

        ' Reused for each of the six parameters; a field without a value becomes DBNull so the
        ' column is stored as NULL, not left out of the statement.
        Dim objValue As Object

        If hd_lc_accountinfo.LCApplicationId.HasValue Then
            objValue = hd_lc_accountinfo.LCApplicationId
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LCApplicationId"), DbType.Int32, objValue)

        If hd_lc_accountinfo.AccountId.HasValue Then
            objValue = hd_lc_accountinfo.AccountId
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, objValue)

        If hd_lc_accountinfo.CreatedBy.HasValue Then
            objValue = hd_lc_accountinfo.CreatedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

        ' DateTime.MinValue is treated the same as no value, so a default-initialised CreatedOn is
        ' stored as NULL.
        If hd_lc_accountinfo.CreatedOn.HasValue AndAlso hd_lc_accountinfo.CreatedOn.Value <> DateTime.MinValue Then
            objValue = hd_lc_accountinfo.CreatedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

        If hd_lc_accountinfo.LastModifyBy.HasValue Then
            objValue = hd_lc_accountinfo.LastModifyBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, objValue)

        ' Same rule as CreatedOn: an empty value or DateTime.MinValue is sent as DBNull.
        If hd_lc_accountinfo.LastModifiedOn.HasValue AndAlso hd_lc_accountinfo.LastModifiedOn.Value <> DateTime.MinValue Then
            objValue = hd_lc_accountinfo.LastModifiedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)


        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns the first column of the first result set produced by the
                ' batch, here the scope_identity() value from the same scope as the insert; the
                ' Object result is narrowed to Integer by late conversion.
                LCAccountInfoId = db.ExecuteScalar(command)
            Else
                LCAccountInfoId = db.ExecuteScalar(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction the connection belongs to the caller and must stay open for later
            ' commands and the commit, so it is closed only when no transaction was supplied.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Method"

    ''' <summary>
    ''' Without criteria the update targets the single row whose key equals the entity's
    ''' LCAccountInfoId.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo) As Integer
        Return Update(hd_lc_accountinfo, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction) As Integer
        Return Update(hd_lc_accountinfo, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(hd_lc_accountinfo, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' The criteria text replaces the key condition, so the same SET values are applied to every
    ''' row it matches.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal criteria As String) As Integer
        Return Update(hd_lc_accountinfo, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(hd_lc_accountinfo, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(hd_lc_accountinfo, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Performs a partial update and returns the number of rows affected. A field without a value
    ''' leaves its column unchanged, while Integer.MinValue or DateTime.MinValue in a field sets
    ''' that column to NULL.
    ''' </summary>
    Public Shared Function Update(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create a database instance by Ent. Lib. Factory pattern
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        'Append the set list
        Dim sql As New StringBuilder()

        If hd_lc_accountinfo.LCApplicationId.HasValue Then
            ' An empty builder means this is the first assignment. For example, with only
            ' AccountId and LastModifyBy set, the list becomes "AccountId = @AccountId,
            ' LastModifyBy = @LastModifyBy".
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
        End If
        If hd_lc_accountinfo.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If hd_lc_accountinfo.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If hd_lc_accountinfo.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If hd_lc_accountinfo.LastModifyBy.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If hd_lc_accountinfo.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' If no field has a value, there is nothing to set, so 0 is returned and no command is
        ' executed.
        If sql.Length = 0 Then
            Return 0
        End If

        'Append the WHERE condition
        If String.IsNullOrEmpty(criteria) Then
            ' The key condition uses a parameter, which is bound further down only on this same
            ' empty-criteria path.
            sql.AppendFormat("  where  LCAccountInfoId = {0}", db.BuildParameterName("LCAccountInfoId"))
        Else
            ' The criteria is inserted verbatim as SQL, so it must be a valid condition on this
            ' table and any values it contains are literals, not parameters.
            sql.AppendFormat(" where {0}", criteria)
        End If

        'Insert the "Update table" command at the beginning
        sql.Insert(0, "update hd_lc_AccountInfo set ")

        ' The "update ... set" prefix is inserted only now because the emptiness check above
        ' relies on the builder holding nothing but assignments.
        command = db.GetSqlStringCommand(sql.ToString)


        ' Parameters are added under the same HasValue tests that built the SET list, so each
        ' placeholder gets exactly one parameter. For example, AccountId = Integer.MinValue binds
        ' DBNull and clears the column.
        If hd_lc_accountinfo.LCApplicationId.HasValue Then
            If hd_lc_accountinfo.LCApplicationId.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LCApplicationId"), DbType.Int32, hd_lc_accountinfo.LCApplicationId)
            End If
        End If

        If hd_lc_accountinfo.AccountId.HasValue Then
            If hd_lc_accountinfo.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, hd_lc_accountinfo.AccountId)
            End If
        End If

        If hd_lc_accountinfo.CreatedBy.HasValue Then
            If hd_lc_accountinfo.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, hd_lc_accountinfo.CreatedBy)
            End If
        End If

        If hd_lc_accountinfo.CreatedOn.HasValue Then
            If hd_lc_accountinfo.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, hd_lc_accountinfo.CreatedOn)
            End If
        End If

        If hd_lc_accountinfo.LastModifyBy.HasValue Then
            If hd_lc_accountinfo.LastModifyBy.Value = Integer.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, hd_lc_accountinfo.LastModifyBy)
            End If
        End If

        If hd_lc_accountinfo.LastModifiedOn.HasValue Then
            If hd_lc_accountinfo.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, hd_lc_accountinfo.LastModifiedOn)
            End If
        End If


        ' With criteria there is no key placeholder in the SQL, so the key parameter is added only
        ' on the default path.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("LCAccountInfoId"), DbType.Int32, hd_lc_accountinfo.LCAccountInfoId)

        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the affected row count; 0 means no row matched the key
                ' or criteria.
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' These overloads delete by the entity's LCAccountInfoId; the entity must not be Nothing,
    ''' because its key is read for the parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal hd_lc_accountinfo As hd_lc_AccountInfo) As Integer
        Return Delete(hd_lc_accountinfo, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction) As Integer
        Return Delete(hd_lc_accountinfo, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(hd_lc_accountinfo, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' The criteria overloads pass Nothing as the entity, which is safe only while criteria is
    ''' non-empty; an empty string takes the key path and reads the key from that Nothing entity.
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
    ''' Deletes either the row matching the entity's key or all rows matching the raw criteria, and
    ''' returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal hd_lc_accountinfo As hd_lc_AccountInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create a database instance by Ent. Lib. Factory pattern
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sql As New StringBuilder()

        sql.AppendFormat("delete from hd_lc_AccountInfo")

        'Append the WHERE condition
        If String.IsNullOrEmpty(criteria) Then
            ' The key placeholder here is paired with the parameter added below under the same
            ' empty-criteria test.
            sql.AppendFormat(" where LCAccountInfoId =  {0}", db.BuildParameterName("LCAccountInfoId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If


        command = db.GetSqlStringCommand(sql.ToString)

        If String.IsNullOrEmpty(criteria) Then
            ' The entity is read only on this path, so criteria callers may pass Nothing for it.
            db.AddInParameter(command, db.BuildParameterName("LCAccountInfoId"), DbType.Int32, hd_lc_accountinfo.LCAccountInfoId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, a connection tied to a caller's transaction is left open.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Method"

    ''' <summary>
    ''' Selects all columns with an optional raw WHERE clause; empty criteria returns every row in
    ''' the table. The reader is always consumed by BuildList before it is closed.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of hd_lc_AccountInfo)
        Dim sql As String = "select * from hd_lc_AccountInfo"
        If Not String.IsNullOrEmpty(criteria) Then
            sql &= " where " & criteria
        End If
        'create a database by Ent. Lib Factory pattern 
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' No transaction is used, so the read runs on a connection the Database opens for this
            ' call only.
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed on both the success path and the error path, after BuildList
            ' has read all rows or failed.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of hd_lc_AccountInfo)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of hd_lc_AccountInfo)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The key is formatted into a literal condition, for example "LCAccountInfoId = 42". Returns
    ''' Nothing when no row matches, and the first row if the criteria ever matched more than one.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lcaccountinfoid As Integer, ByVal connectionStringName As String) As hd_lc_AccountInfo
        Dim list As List(Of hd_lc_AccountInfo) = Retrieve(String.Format("LCAccountInfoId = {0}", lcaccountinfoid), connectionStringName)
        If list.Count = 0 Then Return Nothing
        Return list.Item(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal lcaccountinfoid As Integer) As hd_lc_AccountInfo
        Return RetrieveByKey(lcaccountinfoid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name, so the reader must contain every column
    ''' named here, which select * provides. A DBNull column is skipped and the property keeps its
    ''' default from the constructor.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of hd_lc_AccountInfo)
        Dim accountList As New List(Of hd_lc_AccountInfo)

        Dim hd_lc_accountinfo As hd_lc_AccountInfo
        While dataReader.Read()
            hd_lc_accountinfo = New hd_lc_AccountInfo()
            ' Assigned without CType, relying on late conversion of the Object column value to the
            ' property's type.
            If Not IsDBNull(dataReader("LCAccountInfoId")) Then hd_lc_accountinfo.LCAccountInfoId = dataReader("LCAccountInfoId")
            If Not IsDBNull(dataReader("LCApplicationId")) Then hd_lc_accountinfo.LCApplicationId = CType(dataReader("LCApplicationId"), Integer)
            If Not IsDBNull(dataReader("AccountId")) Then hd_lc_accountinfo.AccountId = CType(dataReader("AccountId"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then hd_lc_accountinfo.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then hd_lc_accountinfo.CreatedOn = CType(dataReader("CreatedOn"), Date)
            If Not IsDBNull(dataReader("LastModifyBy")) Then hd_lc_accountinfo.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then hd_lc_accountinfo.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            accountList.Add(hd_lc_accountinfo)
        End While

        Return accountList
    End Function

#End Region

#Region "List Conversion Methods"

    ''' <summary>
    ''' Copies rows into entities through reflection, so every public property of hd_lc_AccountInfo
    ''' needs a column of the same name in dt, or the row indexer throws. Returns Nothing, not an
    ''' empty list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of hd_lc_AccountInfo)

        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim hd_lc_accountinfoList As New List(Of hd_lc_AccountInfo)
            Dim hd_lc_accountinfo As New hd_lc_AccountInfo
            Dim dr As DataRow
            ' The property array is read once from a throwaway instance and reused for every row.
            Dim properties As System.Reflection.PropertyInfo() = hd_lc_accountinfo.GetType().GetProperties()

            For Each dr In dt.Rows

                hd_lc_accountinfo = New hd_lc_AccountInfo
                For Each _property As System.Reflection.PropertyInfo In properties

                    If dr(_property.Name) Is DBNull.Value Then
                        ' DBNull is turned into Nothing, which leaves a Nullable property without
                        ' a value.
                        _property.SetValue(hd_lc_accountinfo, Nothing, Nothing)
                    Else
                        ' The raw column value is assigned as-is, so its type must be assignable
                        ' to the property's type.
                        _property.SetValue(hd_lc_accountinfo, dr(_property.Name), Nothing)
                    End If
                Next
                hd_lc_accountinfoList.Add(hd_lc_accountinfo)
            Next
            hd_lc_accountinfo = Nothing
            properties = Nothing
            Return hd_lc_accountinfoList
        End If
    End Function

    ''' <summary>
    ''' The reverse of ToListOfObjects: one column per public property of the first item's runtime
    ''' type and one row per item. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal hd_lc_accountinfoList As List(Of hd_lc_AccountInfo)) As DataTable

        If hd_lc_accountinfoList.Count = 0 Then
            Return Nothing
        Else
            Dim properties As System.Reflection.PropertyInfo() = hd_lc_accountinfoList.Item(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow
            Dim i As Int32
            For i = 0 To properties.Length - 1
                Dim [property] As System.Reflection.PropertyInfo = properties(i)
                ' A DataColumn cannot hold a Nullable type, so the underlying type is read from
                ' the type name. For example, "System.Nullable`1[System.Int32]" is cut from the
                ' "[" to give "[System.Int32]", then stripped to "System.Int32", and Type.GetType
                ' resolves it without throwing and without regard to case.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            For i = 0 To hd_lc_accountinfoList.Count - 1
                Dim hd_lc_accountinfo As hd_lc_AccountInfo = hd_lc_accountinfoList.Item(i)
                dr = dt.NewRow()
                For Each _property As System.Reflection.PropertyInfo In properties
                    ' A Nullable property without a value boxes to Nothing, so it is stored as
                    ' DBNull in the row.
                    If _property.GetValue(hd_lc_accountinfo, Nothing) Is Nothing Then
                        dr(_property.Name) = DBNull.Value
                    Else
                        dr(_property.Name) = _property.GetValue(hd_lc_accountinfo, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End If
    End Function

#End Region
End Class
End Namespace
