#Region " A_Role Data Access Component "
' ------------------------------------------------------------------------------
' Description: This class defines methods that map the A_Role class 
'              to the a_Role table in Data Base.
' ------------------------------------------------------------------------------
#End Region 

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps a_Role objects to rows of the a_Role table through shared insert, update, delete and
    ''' retrieve methods, plus reflection-based conversions between lists of a_Role and DataTable.
    ''' Each group of overloads fills in defaults and calls one full overload, which picks the
    ''' database (an empty name means ConfigManager.ConnectionStringName), builds SQL text with
    ''' provider parameter names, and runs it either autocommitted or inside the caller's
    ''' transaction. When there is no transaction, the Finally block closes the command's
    ''' connection; with a transaction, the connection is left open for the caller. Criteria strings
    ''' are appended verbatim after "where", so they must be valid SQL over a_Role's columns.
    ''' Retrieval reads each row through BuildList.
    ''' </summary>
    Public Class a_RoleDalc
#Region " Insert Methods "

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role)
            ' Assigning Nothing to a Decimal gives 0; the generated key is written here and then
            ' discarded. Passing Nothing and String.Empty selects no transaction and the
            ' configured default connection.
            Dim RoleId As Decimal = Nothing
            Insert(a_role, Nothing, String.Empty, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByVal connectionStringName As String)
            ' The new key is discarded as in the first overload; only the connection choice
            ' differs.
            Dim RoleId As Decimal = Nothing
            Insert(a_role, Nothing, connectionStringName, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByRef RoleId As Decimal)
            ' The caller receives the identity value generated by the database through the ByRef
            ' RoleId.
            Insert(a_role, Nothing, String.Empty, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByVal connectionStringName As String, ByRef RoleId As Decimal)
            Insert(a_role, Nothing, connectionStringName, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByVal transaction As DbTransaction, ByRef RoleId As Decimal)
            ' With a transaction the command runs on that transaction's connection, and the full
            ' overload does not close it, so the caller still owns commit, rollback and disposal.
            Insert(a_role, transaction, String.Empty, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim RoleId As Decimal = Nothing
            Insert(a_role, transaction, connectionStringName, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByVal transaction As DbTransaction)
            Dim RoleId As Decimal = Nothing
            Insert(a_role, transaction, String.Empty, RoleId)
        End Sub

        ' ----------------------------------------------------------------------
        Public Overloads Shared Sub Insert(ByVal a_role As a_Role, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RoleId As Decimal)
            ' Get the database object.

            Dim db As Database
            ' A null name and an empty name both fall back to the configured default connection
            ' string name.
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As StringBuilder = New StringBuilder
            Dim dbCommand As DbCommand
            Dim o_Value As Object

            ' RoleId is left out of the column list because the database generates it; the column
            ' list and the values list below must stay in the same order.
            sqlCommand.Append("insert into a_Role(")
            sqlCommand.Append("[RoleName], [DesignationId], [ModuleId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName applies the provider's parameter prefix, and AddInParameter below
            ' must use the same built names so each placeholder finds its value.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("RoleName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DesignationId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ModuleId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' Running scope_identity in the same batch makes ExecuteScalar return the key just
            ' generated by this insert; SQL Server returns it as numeric, which arrives as Decimal
            ' and is why RoleId is Decimal.
            sqlCommand.Append(" select scope_identity()")

            ' Generate the sqlCommand and set the parameter values.

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' Unlike Update, a Nothing or valueless property is not skipped here; the column is
            ' still listed and receives SQL NULL through DBNull.
            If a_role.RoleName IsNot Nothing Then
                o_Value = a_role.RoleName
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RoleName"), DbType.String, o_Value)

            ' A Nullable with a value is boxed as its underlying Integer, so the parameter gets a
            ' plain Int32; the Int32.MinValue sentinel that Update maps to NULL is inserted here
            ' as the number itself.
            If a_role.DesignationId.HasValue Then
                o_Value = a_role.DesignationId
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, o_Value)

            If a_role.ModuleId.HasValue Then
                o_Value = a_role.ModuleId
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, o_Value)

            If a_role.CreatedBy.HasValue Then
                o_Value = a_role.CreatedBy
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o_Value)

            ' The default DateTime value is likewise inserted as a real date here, whereas Update
            ' turns it into NULL.
            If a_role.CreatedOn.HasValue Then
                o_Value = a_role.CreatedOn
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_Value)

            If a_role.LastModifyBy.HasValue Then
                o_Value = a_role.LastModifyBy
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, o_Value)

            If a_role.LastModifiedOn.HasValue Then
                o_Value = a_role.LastModifiedOn
            Else
                o_Value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_Value)

            Try
                If transaction Is Nothing Then
                    ' CDec converts the boxed scalar; if the batch yields NULL instead of a key,
                    ' CDec of DBNull throws InvalidCastException and RoleId keeps its prior value.
                    RoleId = CDec(db.ExecuteScalar(dbCommand))
                Else
                    RoleId = CDec(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only the autocommit path closes; a connection belonging to the caller's
                ' transaction must stay open for its later commands and the commit. The Nothing
                ' and State checks keep Close from running on a connection that was never attached
                ' or is already closed.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso _
                     dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub
#End Region

#Region " Update Methods "

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role) As Integer
            ' With criteria Nothing, the full overload updates the single row whose RoleId equals
            ' a_role.RoleId.
            Return Update(a_role, Nothing, Nothing, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role, ByVal transaction As DbTransaction) As Integer
            Return Update(a_role, Nothing, transaction, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(a_role, Nothing, transaction, connectionStringName)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role, ByVal criteria As String) As Integer
            ' With criteria supplied, a_role.RoleId is ignored and every row matching the criteria
            ' receives the same SET values.
            Return Update(a_role, criteria, Nothing, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(a_role, criteria, Nothing, connectionStringName)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(a_role, criteria, transaction, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Update(ByVal a_role As a_Role, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Get the database object.

            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim affectedRows As Integer
            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder

            ' Only properties that hold a value enter the SET list, so Nothing means "leave the
            ' column unchanged", not "set NULL". The separator is added only when the builder
            ' already has text; for example, with only RoleName and ModuleId set the list becomes
            ' "RoleName = p1, ModuleId = p2" using the provider's parameter names.
            If a_role.RoleName IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("RoleName = {0}", db.BuildParameterName("RoleName"))
            End If

            If a_role.DesignationId.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId"))
            End If

            If a_role.ModuleId.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ModuleId = {0}", db.BuildParameterName("ModuleId"))
            End If

            If a_role.CreatedBy.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If a_role.CreatedOn.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If a_role.LastModifyBy.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If

            If a_role.LastModifiedOn.HasValue Then
                If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property has a value there is nothing to set, so 0 is returned without
            ' creating a command or touching the database.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' The where clause is appended after the SET list and the "update a_Role set " prefix
            ' is inserted at position 0 afterwards, so the emptiness test above and the separator
            ' checks only ever see SET fragments.
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  RoleId = {0}", db.BuildParameterName("RoleId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update a_Role set ")

            ' Generate the sqlCommand and set the parameter values.

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' Each parameter is added under exactly the condition that added its SET fragment;
            ' changing one condition without the other leaves a placeholder without a value or a
            ' value without a placeholder.
            If a_role.RoleName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RoleName"), DbType.String, a_role.RoleName)
            End If

            If a_role.DesignationId.HasValue Then
                ' Int32.MinValue acts as an explicit-NULL marker: the column is still in the SET
                ' list but receives DBNull. For example, DesignationId = Int32.MinValue produces
                ' "DesignationId = p" with p set to NULL, while DesignationId with no value leaves
                ' the column untouched.
                If a_role.DesignationId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, a_role.DesignationId)
                End If
            End If

            If a_role.ModuleId.HasValue Then
                If a_role.ModuleId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, a_role.ModuleId)
                End If
            End If

            If a_role.CreatedBy.HasValue Then
                If a_role.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_role.CreatedBy)
                End If
            End If

            If a_role.CreatedOn.HasValue Then
                ' Comparing a DateTime with Nothing tests for the default DateTime value
                ' (DateTime.MinValue), which serves as the explicit-NULL marker for date columns.
                If a_role.CreatedOn.Value = Nothing Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_role.CreatedOn)
                End If
            End If

            If a_role.LastModifyBy.HasValue Then
                If a_role.LastModifyBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_role.LastModifyBy)
                End If
            End If

            If a_role.LastModifiedOn.HasValue Then
                If a_role.LastModifiedOn.Value = Nothing Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_role.LastModifiedOn)
                End If
            End If


            ' The RoleId parameter exists only when the default key clause uses it; DbType.Decimal
            ' matches the Decimal key type read back from scope_identity.
            If [String].IsNullOrEmpty(criteria) Then db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, a_role.RoleId)

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed: 0 when no row has the
                    ' key, possibly many when criteria match several rows.
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
            End Try

            Return affectedRows
        End Function

#End Region

#Region " Delete Methods "

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal a_role As a_Role) As Integer
            ' Deletes the single row whose RoleId equals a_role.RoleId; a_role must not be Nothing
            ' on this path.
            Return Delete(a_role, Nothing, Nothing, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal a_role As a_Role, ByVal transaction As DbTransaction) As Integer
            Return Delete(a_role, Nothing, transaction, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal a_role As a_Role, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(a_role, Nothing, transaction, connectionStringName)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            ' The role passed on is Nothing, so criteria must be non-empty; with empty criteria
            ' the full overload would read RoleId from the Nothing role.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Delete(ByVal a_role As a_Role, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Get the database object.

            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim affectedRows As Integer
            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder

            sqlCommand.AppendFormat("delete from a_Role")

            ' Empty criteria deletes by key; otherwise the criteria text alone selects the rows,
            ' and any a_role passed is ignored.
            If [String].IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where RoleId =  {0}", db.BuildParameterName("RoleId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' Create the sqlCommand and set the parameter values.

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' The key parameter is added only when the where clause refers to it, mirroring the
            ' check above.
            If [String].IsNullOrEmpty(criteria) Then db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, a_role.RoleId)

            Try
                If transaction Is Nothing Then
                    ' The returned count is the number of rows deleted, 0 when nothing matched.
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
            End Try

            Return affectedRows
        End Function

#End Region

#Region "Retrieve Methods "

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Retrieve() As List(Of a_Role)
            ' Empty criteria returns every row of a_Role from the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of a_Role)
            Return Retrieve(criteria, String.Empty)
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function RetrieveByKey(ByVal roleid As Decimal, ByVal connectionStringName As String) As a_Role
            ' The key is formatted into criteria text, so for example roleid 42 yields "select *
            ' from a_Role where RoleId = 42".
            Dim list As List(Of a_Role) = Retrieve(String.Format("RoleId = {0}", _
                 roleid), connectionStringName)

            ' No matching row returns Nothing; otherwise the first row is returned, which is the
            ' only row when RoleId is unique.
            If list.Count = 0 Then
                Return Nothing
            Else
                Return list(0)
            End If
        End Function

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function RetrieveByKey(ByVal roleid As Decimal) As a_Role
            Return RetrieveByKey(roleid, String.Empty)
        End Function
#End Region

#Region " Retrieve Helper Functions "

        ' ----------------------------------------------------------------------
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of a_Role)
            ' Reads every remaining row of the forward-only reader into a new a_Role each time.
            ' Each column is looked up by name, so the query must return all eight columns; a
            ' missing one makes the reader throw.
            Dim a_rolelist As List(Of a_Role) = New List(Of a_Role)
            Dim a_role As a_Role
            While dataReader.Read = True
                a_role = New a_Role()

                ' A DBNull column leaves the property at its default (no value for nullable
                ' properties). The assignments from Object rely on Visual Basic's implicit
                ' late-bound conversion to each property's type.
                If Not IsDBNull(dataReader("RoleId")) Then
                    a_role.RoleId = dataReader("RoleId")
                End If
                If Not IsDBNull(dataReader("RoleName")) Then
                    a_role.RoleName = dataReader("RoleName")
                End If
                If Not IsDBNull(dataReader("DesignationId")) Then
                    a_role.DesignationId = dataReader("DesignationId")
                End If
                If Not IsDBNull(dataReader("ModuleId")) Then
                    a_role.ModuleId = dataReader("ModuleId")
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    a_role.CreatedBy = dataReader("CreatedBy")
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    a_role.CreatedOn = dataReader("CreatedOn")
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    a_role.LastModifyBy = dataReader("LastModifyBy")
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    a_role.LastModifiedOn = dataReader("LastModifiedOn")
                End If

                a_rolelist.Add(a_role)
            End While
            Return a_rolelist
        End Function

#End Region

#Region " Retrieve Methods "

        ' ----------------------------------------------------------------------
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_Role)
            ' "select *" feeds BuildList, which needs every mapped column; criteria text is
            ' appended verbatim and an empty value returns all rows.
            Dim SQL As String = "select * from a_Role"

            If Not [String].IsNullOrEmpty(criteria) Then SQL &= " where " & criteria

            Dim db As Database

            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' The Return inside Try completes BuildList before Finally runs, so the reader is
                ' closed only after all rows have been copied, and it is also closed if BuildList
                ' throws.
                dataReader = db.ExecuteReader(CommandType.Text, SQL)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function


#End Region

        ' ----------------------------------------------------------------------
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.a_Role)
            ' An empty table returns Nothing rather than an empty list, so callers must test for
            ' Nothing; ToDataTable does the same for an empty list.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim lst As New List(Of Pelravia.Bank.Model.a_Role)
            Dim obj As New Pelravia.Bank.Model.a_Role
            ' The property array is read once and reused for every row. Every public property of
            ' a_Role must have a same-named column in dt, otherwise the DataRow indexer throws,
            ' and each must be writable.
            Dim propInfo() As PropertyInfo = obj.[GetType]().GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                obj = New Pelravia.Bank.Model.a_Role
                For Each p As PropertyInfo In propInfo
                    If dr(p.Name) Is DBNull.Value Then
                        ' Nothing clears a nullable property; for a non-nullable value-type
                        ' property, SetValue with Nothing sets that type's default.
                        p.SetValue(obj, Nothing, Nothing)
                    Else
                        ' The column's value must be assignable to the property type; a boxed
                        ' Int32 fits a Nullable(Of Integer) property, while a mismatched type
                        ' makes SetValue throw.
                        p.SetValue(obj, dr(p.Name), Nothing)
                    End If
                Next
                lst.Add(obj)
            Next
            obj = Nothing
            propInfo = Nothing
            Return lst
        End Function

        ' ----------------------------------------------------------------------
        Public Shared Function ToDataTable(ByVal a_roleList As List(Of Pelravia.Bank.Model.a_Role)) As DataTable
            If a_roleList.Count = 0 Then Return Nothing
            ' Columns are taken from the first item's runtime type, so every item is read through
            ' that same property list.
            Dim propInfo() As PropertyInfo = a_roleList.Item(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < propInfo.Length
                Dim p As Reflection.PropertyInfo = propInfo(i)
                ' Nullable(Of T) cannot be a DataColumn type, so the name inside the brackets is
                ' used: "System.Nullable`1[System.Int32]" becomes "[System.Int32]", then
                ' "System.Int32", resolved by Type.GetType without throwing and ignoring case.
                If p.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(p.Name, p.PropertyType()))
                End If
                i = i + 1
            End While

            Dim obj As Pelravia.Bank.Model.a_Role
            Dim dr As DataRow
            i = 0
            While i < a_roleList.Count
                obj = a_roleList.Item(i)
                dr = dt.NewRow
                For Each p As Reflection.PropertyInfo In propInfo
                    ' A Nullable without a value boxes to Nothing, so unset properties become
                    ' DBNull in the row rather than a default number or date.
                    If p.GetValue(obj, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(obj, Nothing)
                    End If
                Next
                ' Each row is added only after all its columns are filled, keeping rows in the
                ' same order as the list.
                dt.Rows.Add(dr)
                i = i + 1
            End While

            dr = Nothing
            propInfo = Nothing
            Return dt
        End Function

    End Class
End Namespace
