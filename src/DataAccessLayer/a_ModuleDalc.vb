Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection


Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Data.Oracle

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer

    ''' <summary>
    ''' Shared data-access routines for the a_Module table: insert, update, delete and query, plus
    ''' conversions between a_Module lists and DataTables. Every database method picks its Database
    ''' from the given connection string name, or from ConfigManager.ConnectionStringName when that
    ''' name is empty or Nothing. When the caller passes a transaction, the command runs inside it.
    ''' </summary>
    Public Class a_ModuleDalc
        ''' <summary>
        ''' The Insert overloads all forward to the four-argument Insert. Those without a ByRef
        ''' ModuleId pass a local that receives the new identity and is then dropped. Those without
        ''' a transaction pass Nothing, and those without a name pass String.Empty so the configured
        ''' default connection is used.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_module As a_Module)
            Dim ModuleId As Integer = 0
            Insert(a_module, Nothing, String.Empty, ModuleId)
        End Sub

        Public Shared Sub Insert(ByVal a_module As a_Module, ByVal connectionStringName As String)
            Dim ModuleId As Integer = 0
            Insert(a_module, Nothing, connectionStringName, ModuleId)
        End Sub

        ''' <summary>
        ''' The ByRef ModuleId here receives the identity value generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_module As a_Module, ByRef ModuleId As Integer)
            Insert(a_module, Nothing, String.Empty, ModuleId)
        End Sub

        Public Shared Sub Insert(ByVal a_module As a_Module, ByVal connectionStringName As String, ByRef ModuleId As Integer)
            Insert(a_module, Nothing, connectionStringName, ModuleId)
        End Sub

        Public Shared Sub Insert(ByVal a_module As a_Module, ByVal transaction As DbTransaction, ByRef ModuleId As Integer)
            Insert(a_module, transaction, String.Empty, ModuleId)
        End Sub

        Public Shared Sub Insert(ByVal a_module As a_Module, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ModuleId As Integer = 0
            Insert(a_module, transaction, connectionStringName, ModuleId)
        End Sub

        Public Shared Sub Insert(ByVal a_module As a_Module, ByVal transaction As DbTransaction)
            Dim ModuleId As Integer = 0
            Insert(a_module, transaction, String.Empty, ModuleId)
        End Sub

        ''' <summary>
        ''' Builds a parameterized INSERT followed by "select scope_identity()" in one batch, binds
        ''' every column, runs it with ExecuteScalar and writes the new identity into ModuleId.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_module As a_Module, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ModuleId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim sqlCommandBuilder As StringBuilder = New StringBuilder()
            Dim valueObject As Object
            sqlCommandBuilder.Append("insert into a_Module(")

            sqlCommandBuilder.Append("[ModuleCode], [ModuleName], [IsActive], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlCommandBuilder.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, so on SQL Server the values
            ' list reads "@ModuleCode, @ModuleName, ...". The same call is used again when adding
            ' parameters, so each placeholder and its parameter name match.
            sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("ModuleCode"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("ModuleName"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommandBuilder.Append(")")

            ' Appended to the same command text so the identity comes back from the same batch and
            ' scope. ExecuteScalar returns the first column of the first row, and that is this
            ' value because the INSERT yields no result set.
            sqlCommandBuilder.Append(" select scope_identity()")


            sqlCommand = sqlCommandBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' Each property left as Nothing is sent as DBNull.Value, so its column receives NULL.
            If a_module.ModuleCode IsNot Nothing Then
                valueObject = a_module.ModuleCode
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModuleCode"), DbType.String, valueObject)

            If a_module.ModuleName IsNot Nothing Then
                valueObject = a_module.ModuleName
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModuleName"), DbType.String, valueObject)

            If a_module.IsActive IsNot Nothing Then
                valueObject = a_module.IsActive
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, valueObject)

            If a_module.CreatedBy IsNot Nothing Then
                valueObject = a_module.CreatedBy
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, valueObject)

            ' For the two dates, DateTime.MinValue is treated like Nothing and stored as NULL. For
            ' example, a CreatedOn left at 01/01/0001 is written as NULL rather than as that date.
            If a_module.CreatedOn IsNot Nothing AndAlso a_module.CreatedOn.Value <> DateTime.MinValue Then
                valueObject = a_module.CreatedOn
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, valueObject)

            If a_module.LastModifyBy IsNot Nothing Then
                valueObject = a_module.LastModifyBy
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, valueObject)

            If a_module.LastModifiedOn IsNot Nothing AndAlso a_module.LastModifiedOn.Value <> DateTime.MinValue Then
                valueObject = a_module.LastModifiedOn
            Else
                valueObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, valueObject)

            Try
                If transaction Is Nothing Then
                    ' CInt narrows the decimal that scope_identity() returns to an Integer key.
                    ModuleId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ModuleId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Without a transaction, the command's connection is closed here if it is still
                ' open. With a transaction, the connection belongs to the transaction's owner and
                ' is left open so later commands can use it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' The Update overloads forward to the four-argument Update. Passing no criteria means the
        ''' row is matched by a_module.ModuleId, and an empty connection name selects the configured
        ''' default.
        ''' </summary>
        Public Shared Function Update(ByVal a_module As a_Module) As Integer
            Return Update(a_module, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_module As a_Module, ByVal transaction As DbTransaction) As Integer
            Return Update(a_module, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_module As a_Module, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(a_module, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal a_module As a_Module, ByVal criteria As String) As Integer
            Return Update(a_module, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_module As a_Module, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(a_module, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal a_module As a_Module, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(a_module, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Writes only the properties that are not Nothing and returns the affected row count. When
        ''' every property is Nothing it returns 0 without touching the database.
        ''' </summary>
        Public Shared Function Update(ByVal a_module As a_Module, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim sqlCommand As String
            Dim sqlCommandBuilder As StringBuilder = New StringBuilder()
            Dim dbCommand As DbCommand

            ' Each set property adds "Column = @Column" to the SET list, with ", " in front once
            ' the builder already holds text. For example, setting only ModuleName and IsActive
            ' gives "ModuleName = @ModuleName, IsActive = @IsActive".
            If a_module.ModuleCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("ModuleCode = {0}", db.BuildParameterName("ModuleCode"))
            End If

            If a_module.ModuleName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("ModuleName = {0}", db.BuildParameterName("ModuleName"))
            End If

            If a_module.IsActive IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
            End If

            If a_module.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If a_module.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If a_module.LastModifyBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If

            If a_module.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' This test runs before the WHERE clause and the "update a_Module set " prefix are
            ' added, so a length of zero means there is nothing to write.
            If sqlCommandBuilder.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is matched on the ModuleId parameter. Otherwise the
            ' criteria text is placed verbatim as the WHERE condition and can match any number of
            ' rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandBuilder.AppendFormat("  where  ModuleId = {0}", db.BuildParameterName("ModuleId"))
            Else
                sqlCommandBuilder.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted at position 0 last, after the emptiness test. The result
            ' reads like "update a_Module set ModuleName = @ModuleName  where  ModuleId =
            ' @ModuleId".
            sqlCommandBuilder.Insert(0, "update a_Module set ")
            sqlCommand = sqlCommandBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' These parameter conditions mirror the SET-building ones above. Each placeholder in
            ' the text needs exactly one parameter added here, so both sides must change together.
            If a_module.ModuleCode IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleCode"), DbType.String, a_module.ModuleCode)
            End If

            If a_module.ModuleName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleName"), DbType.String, a_module.ModuleName)
            End If

            If a_module.IsActive IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, a_module.IsActive)
            End If

            ' Integer.MinValue in CreatedBy means write NULL, and any other value is written as
            ' is. LastModifyBy follows the same rule below.
            If Not (a_module.CreatedBy Is Nothing) Then
                If a_module.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_module.CreatedBy)
                End If
            End If


            ' A CreatedOn of DateTime.MinValue writes NULL, yet the column still appears in the
            ' SET list because only Nothing leaves it out. LastModifiedOn follows the same rule
            ' below.
            If Not (a_module.CreatedOn Is Nothing) Then
                If a_module.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_module.CreatedOn)
                End If
            End If


            If Not (a_module.LastModifyBy Is Nothing) Then
                If a_module.LastModifyBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_module.LastModifyBy)
                End If
            End If


            If Not (a_module.LastModifiedOn Is Nothing) Then
                If a_module.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_module.LastModifiedOn)
                End If
            End If


            ' The key parameter is added only in the case that put "ModuleId = @ModuleId" into the
            ' text, which keeps parameters and placeholders in step.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, a_module.ModuleId)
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
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return result
        End Function

        ''' <summary>
        ''' The Delete overloads that take a_module delete by its ModuleId. Those taking only
        ''' criteria pass Nothing for a_module and delete whatever rows the criteria matches.
        ''' </summary>
        Public Shared Function Delete(ByVal a_module As a_Module) As Integer
            Return Delete(a_module, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal a_module As a_Module, ByVal transaction As DbTransaction) As Integer
            Return Delete(a_module, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal a_module As a_Module, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(a_module, Nothing, transaction, connectionStringName)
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
        ''' Builds "delete from a_Module where ..." and returns the number of rows deleted. a_module
        ''' is read only when criteria is empty, so criteria-only calls can pass Nothing for it.
        ''' </summary>
        Public Shared Function Delete(ByVal a_module As a_Module, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim sqlCommandBuilder As StringBuilder = New StringBuilder()
            sqlCommandBuilder.AppendFormat("delete from a_Module")
            If String.IsNullOrEmpty(criteria) Then
                ' For example, a_module.ModuleId 7 with no criteria runs "delete from a_Module
                ' where ModuleId =  @ModuleId" with @ModuleId set to 7.
                sqlCommandBuilder.AppendFormat(" where ModuleId =  {0}", db.BuildParameterName("ModuleId"))
            Else
                sqlCommandBuilder.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = sqlCommandBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, a_module.ModuleId)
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
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Runs "select * from a_Module", appending " where " plus the criteria text when criteria
        ''' is given, and maps every returned row through BuildList.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_Module)
            Dim sqlCommand As String = "select * from a_Module"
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
                ' BuildList consumes the whole reader before the Finally block closes it. The
                ' Return inside Try still runs Finally before the list reaches the caller.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' With no criteria, every row in the table is returned.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of a_Module)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_Module)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the key into criteria text, so moduleid 12 becomes "ModuleId = 12". Returns the
        ''' first match, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal moduleid As Integer, ByVal connectionStringName As String) As a_Module

            Dim reader As List(Of a_Module) = Retrieve(String.Format("ModuleId = {0}", moduleid), connectionStringName)

            If reader.Count = 0 Then
                Return Nothing
            End If
            Return reader(0)

        End Function

        Public Shared Function RetrieveByKey(ByVal moduleid As Integer) As a_Module


            Return RetrieveByKey(moduleid, String.Empty)

        End Function

        ''' <summary>
        ''' Reads every remaining row into a new a_Module. Columns are read by name, so each of the
        ''' eight columns must be in the result, and a NULL column leaves that property at its
        ''' default.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of a_Module)

            Dim resultList As List(Of a_Module) = New List(Of a_Module)()
            Dim moduleItem As a_Module
            While (dataReader.Read())
                moduleItem = New a_Module()


                If Not IsDBNull(dataReader("ModuleId")) Then
                    moduleItem.ModuleId = CInt(dataReader("ModuleId"))
                End If

                If Not IsDBNull(dataReader("ModuleCode")) Then
                    moduleItem.ModuleCode = CStr(dataReader("ModuleCode"))
                End If

                If Not IsDBNull(dataReader("ModuleName")) Then
                    moduleItem.ModuleName = CStr(dataReader("ModuleName"))
                End If

                If Not IsDBNull(dataReader("IsActive")) Then
                    moduleItem.IsActive = CBool(dataReader("IsActive"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    moduleItem.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    moduleItem.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    moduleItem.LastModifyBy = CInt(dataReader("LastModifyBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    moduleItem.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                resultList.Add(moduleItem)
            End While

            Return resultList

        End Function

        ''' <summary>
        ''' Copies each DataRow into a new a_Module by matching every public property of a_Module to
        ''' a column of the same name. Returns Nothing, not an empty list, when the table has no
        ''' rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_Module)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim List As List(Of a_Module) = New List(Of a_Module)()
                ' This first instance only supplies the type for GetProperties; each row then gets
                ' its own fresh object.
                Dim obj As a_Module = New a_Module()
                Dim properties As PropertyInfo() = obj.GetType().GetProperties()
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim dr As DataRow = dt.Rows(i)
                    obj = New a_Module()
                    For Each [property] As PropertyInfo In properties
                        ' A missing column makes dr(name) throw, and SetValue throws when the
                        ' cell's type cannot be assigned to the property. The table must therefore
                        ' carry every property name with compatible types. DBNull cells become
                        ' Nothing.
                        If dr([property].Name) Is DBNull.Value Then
                            [property].SetValue(obj, Nothing, Nothing)
                        Else
                            [property].SetValue(obj, dr([property].Name), Nothing)
                        End If
                    Next

                    List.Add(obj)
                Next
                obj = Nothing
                properties = Nothing
                Return List
            End If

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's type and one
        ''' row per list item. Returns Nothing for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal a_moduleList As List(Of a_Module)) As DataTable
            If a_moduleList.Count = 0 Then
                Return Nothing
            Else
                Dim obj As a_Module
                Dim dr As DataRow
                Dim properties As PropertyInfo() = a_moduleList(0).[GetType]().GetProperties()
                Dim dt As DataTable = New DataTable()
                For i As Integer = 0 To properties.Length - 1
                    Dim [property] As PropertyInfo = properties(i)
                    ' Generic property types are handled as Nullable(Of T), since a DataColumn
                    ' cannot take a Nullable type, so only T is used. For example,
                    ' "System.Nullable`1[System.Int32]" is cut from "[" and stripped of brackets
                    ' to "System.Int32". It is then resolved by Type.GetType without throwing and
                    ' ignoring case.
                    If [property].PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn([property].Name, System.Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                Next

                For i As Integer = 0 To a_moduleList.Count - 1
                    obj = a_moduleList(i)
                    dr = dt.NewRow()
                    For Each [property] As PropertyInfo In properties
                        ' A property value of Nothing is stored as DBNull.Value, because DataRow
                        ' cells mark missing values with DBNull rather than Nothing.
                        If [property].GetValue(obj, Nothing) Is Nothing Then
                            dr([property].Name) = DBNull.Value
                        Else
                            dr([property].Name) = [property].GetValue(obj, Nothing)
                        End If
                    Next

                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                properties = Nothing
                Return dt
            End If

        End Function


    End Class


End Namespace
