Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

    ''' <summary>
    ''' Reads and writes rows of the a_UserRights table through an Enterprise Library Database and
    ''' maps each row to and from an a_UserRights object. The Insert, Update, Delete and Retrieve
    ''' overloads each pass their arguments to one full overload per operation. That overload picks
    ''' the database, builds SQL text with provider-formatted parameter names, binds values and runs
    ''' the command, optionally inside a DbTransaction supplied by the caller. Without a transaction
    ''' the command's connection is closed in Finally; with one, the connection stays open and the
    ''' caller keeps control of it. Criteria strings are appended verbatim after "where". BuildList
    ''' turns reader rows into objects, while ToListOfObjects and ToDataTable convert between
    ''' objects and DataTable by matching property names to column names.
    ''' </summary>
    Public Class a_UserRightsDalc

#Region "Insert Methods"
        ''' <summary>
        ''' The generated key is thrown away here; the local starts at zero (Nothing for a Decimal)
        ''' and only exists because the full overload takes the key ByRef.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_userrights As a_UserRights)
            Dim UserRightsId As Decimal = Nothing
            Insert(a_userrights, Nothing, String.Empty, UserRightsId)
        End Sub

        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, connectionStringName As String)
            Dim UserRightsId As Decimal = Nothing
            Insert(a_userrights, Nothing, connectionStringName, UserRightsId)
        End Sub

        ''' <summary>
        ''' Hands the new key back through UserRightsId, using the default connection and no
        ''' transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, ByRef UserRightsId As Decimal)
            Insert(a_userrights, Nothing, String.Empty, UserRightsId)
        End Sub

        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, connectionStringName As String, ByRef UserRightsId As Decimal)
            Insert(a_userrights, Nothing, connectionStringName, UserRightsId)
        End Sub


        ''' <summary>
        ''' The transaction overloads run the insert on the transaction's connection; the Finally
        ''' block in the full overload leaves that connection open so the caller can commit or roll
        ''' back.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction, ByRef UserRightsId As Decimal)
            Insert(a_userrights, transaction, String.Empty, UserRightsId)
        End Sub

        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction, connectionStringName As String)
            Dim UserRightsId As Decimal = Nothing
            Insert(a_userrights, transaction, connectionStringName, UserRightsId)
        End Sub

        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction)
            Dim UserRightsId As Decimal = Nothing
            Insert(a_userrights, transaction, String.Empty, UserRightsId)
        End Sub

        ''' <summary>
        ''' Full Insert: a_userrights must not be Nothing because each property is read while
        ''' binding. Every column except UserRightsId is written, so the table generates the key.
        ''' UserRightsId changes only after ExecuteScalar succeeds; if the insert throws, the
        ''' caller's variable keeps its old value.
        ''' </summary>
        Public Shared Sub Insert(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction, connectionStringName As String, ByRef UserRightsId As Decimal)
            Dim db As Database
            ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName; Update,
            ' Delete and Retrieve use the same rule.
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            sqlQuery.Append("insert into a_UserRights(")
            sqlQuery.Append("[UserId], [MenuId], [RoleId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "@UserId").
            ' The same call is repeated when binding so the names in the SQL text and in the
            ' parameter collection match exactly.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("UserId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("MenuId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("RoleId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")

            ' Running select scope_identity() in the same batch makes ExecuteScalar return the
            ' identity value produced by this insert. SQL Server returns it as numeric, which
            ' arrives as a Decimal and explains the CType below.
            sqlQuery.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim objUserId As [Object]
            ' A Nullable property with no value is sent as DBNull, so the column receives NULL
            ' rather than a default of zero.
            If a_userrights.UserId.HasValue Then
                objUserId = a_userrights.UserId
            Else
                objUserId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, objUserId)
            Dim objMenuId As [Object]
            If a_userrights.MenuId.HasValue Then
                objMenuId = a_userrights.MenuId
            Else
                objMenuId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, objMenuId)
            Dim objRoleId As [Object]
            If a_userrights.RoleId.HasValue Then
                objRoleId = a_userrights.RoleId
            Else
                objRoleId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, objRoleId)
            Dim objCreatedBy As [Object]
            If a_userrights.CreatedBy.HasValue Then
                objCreatedBy = a_userrights.CreatedBy
            Else
                objCreatedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)
            Dim objCreatedOn As [Object]
            ' For the date columns, DateTime.MinValue is also treated as "no date" and sent as
            ' NULL, alongside an empty Nullable.
            If a_userrights.CreatedOn.HasValue AndAlso a_userrights.CreatedOn.Value <> DateTime.MinValue Then
                objCreatedOn = a_userrights.CreatedOn
            Else
                objCreatedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)
            Dim objLastModifyBy As [Object]
            If a_userrights.LastModifyBy.HasValue Then
                objLastModifyBy = a_userrights.LastModifyBy
            Else
                objLastModifyBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, objLastModifyBy)
            Dim objLastModifiedOn As [Object]
            If a_userrights.LastModifiedOn.HasValue AndAlso a_userrights.LastModifiedOn.Value <> DateTime.MinValue Then
                objLastModifiedOn = a_userrights.LastModifiedOn
            Else
                objLastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)
            Try

                ' Without a transaction, the Database object opens its own connection for the
                ' command. With a transaction, the command is enlisted on that transaction's
                ' connection.
                If transaction Is Nothing Then
                    UserRightsId = CType(db.ExecuteScalar(dbCommand), Decimal)

                Else
                    UserRightsId = CType(db.ExecuteScalar(dbCommand, transaction), Decimal)

                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' The connection is closed only when this method owns it. A transaction's
                ' connection must stay open for later commands and for the commit or rollback.
                If transaction Is Nothing Then
                    If dbCommand.Connection Is Nothing = False AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try


        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Overloads without criteria match the single row whose key equals
        ''' a_userrights.UserRightsId.
        ''' </summary>
        Public Shared Function Update(ByVal a_userrights As a_UserRights) As Integer
            Return Update(a_userrights, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction) As Integer
            Return Update(a_userrights, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction, connectionStringName As String) As Integer
            Return Update(a_userrights, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the SET values go to every row that matches the criteria text, and
        ''' UserRightsId on the object is ignored.
        ''' </summary>
        Public Shared Function Update(ByVal a_userrights As a_UserRights, ByVal criteria As String) As Integer
            Return Update(a_userrights, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_userrights As a_UserRights, ByVal criteria As String, connectionStringName As String) As Integer
            Return Update(a_userrights, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal a_userrights As a_UserRights, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(a_userrights, criteria, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal a_userrights As a_UserRights, ByVal criteria As String, ByVal transaction As DbTransaction, connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            If a_userrights.UserId.HasValue = True Then
                ' A separator is added only when an earlier assignment already exists, so the
                ' first assignment carries no leading comma whichever property comes first.
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
            End If
            If a_userrights.MenuId.HasValue = True Then
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("MenuId = {0}", db.BuildParameterName("MenuId"))
            End If
            If a_userrights.RoleId.HasValue = True Then
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("RoleId = {0}", db.BuildParameterName("RoleId"))
            End If
            If a_userrights.CreatedBy.HasValue = True Then
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If a_userrights.CreatedOn.HasValue = True Then
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If a_userrights.LastModifyBy.HasValue = True Then
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If a_userrights.LastModifiedOn.HasValue = True Then
                If String.IsNullOrEmpty(sqlQuery.ToString()) = False Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' If no property holds a value there is nothing to assign, so 0 rows is returned
            ' without creating a command or contacting the database.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) = True Then
                sqlQuery.AppendFormat("  where  UserRightsId = {0}", db.BuildParameterName("UserRightsId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted last because the length check above has to
            ' see only the SET list.
            sqlQuery.Insert(0, "update a_UserRights set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If a_userrights.UserId.HasValue = True Then
                ' Because an unset property is left out of the SET list, clearing a column needs a
                ' sentinel. A value of Decimal.MinValue here (Integer.MinValue or
                ' DateTime.MinValue for the other types below) writes NULL instead.
                If (a_userrights.UserId.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, a_userrights.UserId)
                End If
            End If

            If a_userrights.MenuId.HasValue = True Then
                If (a_userrights.MenuId.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, a_userrights.MenuId)
                End If
            End If

            If a_userrights.RoleId.HasValue = True Then
                If (a_userrights.RoleId.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RoleId"), DbType.Decimal, a_userrights.RoleId)
                End If
            End If

            If a_userrights.CreatedBy.HasValue = True Then
                If (a_userrights.CreatedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_userrights.CreatedBy)
                End If
            End If

            If a_userrights.CreatedOn.HasValue = True Then
                If (a_userrights.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_userrights.CreatedOn)
                End If
            End If

            If a_userrights.LastModifyBy.HasValue = True Then
                If (a_userrights.LastModifyBy.Value = Integer.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_userrights.LastModifyBy)
                End If
            End If

            If a_userrights.LastModifiedOn.HasValue = True Then
                If (a_userrights.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_userrights.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only when the where clause refers to it. With criteria,
            ' the text contains no UserRightsId parameter, and adding one would leave an unused
            ' parameter.
            If String.IsNullOrEmpty(criteria) = True Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserRightsId"), DbType.Decimal, a_userrights.UserRightsId)
            End If

            Dim result As Integer
            Try

                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(dbCommand)
                Else
                    result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' ExecuteNonQuery returns the number of affected rows; 0 means the key or criteria
                ' matched nothing.
                Return result

            Catch ex As Exception

                Throw ex

            Finally

                If transaction Is Nothing Then
                    If dbCommand.Connection Is Nothing = False AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the single row whose key equals a_userrights.UserRightsId.
        ''' </summary>
        Public Shared Function Delete(ByVal a_userrights As a_UserRights) As Integer
            Return Delete(a_userrights, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction) As Integer
            Return Delete(a_userrights, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal a_userrights As a_UserRights, ByVal transaction As DbTransaction, connectionStringName As String) As Integer
            Return Delete(a_userrights, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria overloads pass Nothing for the object, so only the criteria text selects
        ''' the rows to delete.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        Public Shared Function Delete(ByVal criteria As String, connectionStringName As String) As Integer

            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Full Delete: the object is read only when criteria is empty, so it may be Nothing
        ''' whenever criteria is given. The return value is the count of deleted rows.
        ''' </summary>
        Public Shared Function Delete(ByVal a_userrights As a_UserRights, ByVal criteria As String, ByVal transaction As DbTransaction, connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            sqlQuery.AppendFormat("delete from a_UserRights")

            If String.IsNullOrEmpty(criteria) = True Then
                sqlQuery.AppendFormat(" where UserRightsId =  {0}", db.BuildParameterName("UserRightsId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' The key parameter is added only for the default where clause, following the same
            ' rule as Update.
            If String.IsNullOrEmpty(criteria) = True Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserRightsId"), DbType.Decimal, a_userrights.UserRightsId)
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
                    If dbCommand.Connection Is Nothing = False AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            ' result is assigned inside Try. When execution fails the exception is rethrown, so
            ' this line is reached only with a real row count.
            Return result

        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Returns every matching row as a list, which may be empty; BuildList always creates one,
        ''' so the result is never Nothing. Criteria is joined as raw SQL, so column names and
        ''' literals must be written for this table, for example "RoleId = 3 and MenuId = 7".
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, connectionStringName As String) As List(Of a_UserRights)

            Dim sqlQuery As String = "select * from a_UserRights"
            If String.IsNullOrEmpty(criteria) = False Then
                sqlQuery = sqlQuery & " where " & criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' The command text is plain SQL. The reader is closed in Finally because BuildList
                ' reads it to the end but never closes it.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                ' The Return sits inside Try, so Finally runs only after BuildList has finished
                ' reading. The list is complete before the reader is closed.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If (dataReader Is Nothing) = False AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If

            End Try

        End Function

        ''' <summary>
        ''' With no criteria the query has no where clause, so every row in the table is returned.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of a_UserRights)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_UserRights)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The key is formatted into criteria text, so a key of 42 becomes "UserRightsId = 42".
        ''' Returns the first match, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal userrightsid As Decimal, connectionStringName As String) As a_UserRights
            Dim a_userrightsListInst As List(Of a_UserRights) = Retrieve(String.Format("UserRightsId = {0}", userrightsid), connectionStringName)
            If a_userrightsListInst.Count = 0 Then
                Return Nothing
            Else
                Return a_userrightsListInst(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal userrightsid As Decimal) As a_UserRights
            Return RetrieveByKey(userrightsid, String.Empty)
        End Function

#End Region


#Region "Transaction"
#End Region

        ''' <summary>
        ''' Reads every remaining row into a new object. A NULL column leaves that property at its
        ''' default. The column names used here must be in the result set, which the select * in
        ''' Retrieve provides. The id columns are cast to Decimal, CreatedBy and LastModifyBy to
        ''' Integer, and the two dates to DateTime, so the column types must convert to these.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of a_UserRights)

            Dim a_userrightsList As New List(Of a_UserRights)

            ' Read advances one row per loop pass and returns False after the last row, which ends
            ' the loop. An empty result set gives an empty list.
            Do While dataReader.Read()
                Dim a_userrightsInst As a_UserRights = New a_UserRights()
                If Not IsDBNull(dataReader("UserRightsId")) Then
                    a_userrightsInst.UserRightsId = CType(dataReader("UserRightsId"), Decimal)
                End If
                If Not IsDBNull(dataReader("UserId")) Then
                    a_userrightsInst.UserId = CType(dataReader("UserId"), Decimal)
                End If
                If Not IsDBNull(dataReader("MenuId")) Then
                    a_userrightsInst.MenuId = CType(dataReader("MenuId"), Decimal)
                End If
                If Not IsDBNull(dataReader("RoleId")) Then
                    a_userrightsInst.RoleId = CType(dataReader("RoleId"), Decimal)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    a_userrightsInst.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    a_userrightsInst.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    a_userrightsInst.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    a_userrightsInst.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                a_userrightsList.Add(a_userrightsInst)
            Loop

            Return a_userrightsList

        End Function

        ''' <summary>
        ''' An empty table returns Nothing rather than an empty list, unlike Retrieve. Each public
        ''' property of a_UserRights must have a column of the same name in dt, because row(pi.Name)
        ''' looks up by property name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_UserRights)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim a_userrightsList As New List(Of a_UserRights)
            Dim a_userrightsInst As a_UserRights = New a_UserRights()
            ' The property array is read once from a throwaway instance and reused for every row,
            ' so the reflection lookup is not repeated per row.
            Dim propertyInfo() As Reflection.PropertyInfo = DirectCast(a_userrightsInst, Object).GetType().GetProperties()

            For Each row As DataRow In dt.Rows
                a_userrightsInst = New a_UserRights()
                For Each pi As System.Reflection.PropertyInfo In propertyInfo
                    ' A NULL cell sets the property to Nothing, which leaves a Nullable property
                    ' without a value.
                    If row(pi.Name) Is DBNull.Value Then
                        pi.SetValue(a_userrightsInst, Nothing, Nothing)
                    Else
                        ' SetValue receives the raw cell value, so its type must fit the property.
                        ' For example, a Decimal cell can go into a Nullable(Of Decimal) property,
                        ' but a string cell cannot.
                        pi.SetValue(a_userrightsInst, row(pi.Name), Nothing)
                    End If
                Next
                a_userrightsList.Add(a_userrightsInst)
            Next
            a_userrightsInst = Nothing
            propertyInfo = Nothing
            Return a_userrightsList

        End Function

        ''' <summary>
        ''' An empty list returns Nothing. Columns come from the properties of the first item, and
        ''' each item then adds one row in list order.
        ''' </summary>
        Public Shared Function ToDataTable(a_userrightsList As List(Of a_UserRights)) As DataTable

            If a_userrightsList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfo() As Reflection.PropertyInfo = DirectCast(a_userrightsList(0), Object).GetType().GetProperties()

            Dim table As New DataTable()
            Dim row As DataRow

            For i As Integer = 0 To propertyInfo.Length - 1
                Dim itype As Type

                Dim pi As Reflection.PropertyInfo = propertyInfo(i)
                ' Nullable property types are reduced to their underlying type, because a
                ' DataColumn cannot take a Nullable type. For example,
                ' "System.Nullable`1[System.Decimal]" is cut at "[" to "[System.Decimal]", and
                ' removing the brackets leaves "System.Decimal", which Type.GetType resolves
                ' case-insensitively.
                If pi.PropertyType.IsGenericType Then
                    itype = Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)
                Else
                    itype = pi.PropertyType
                End If
                table.Columns.Add(New DataColumn(pi.Name, itype))

            Next

            For Each a_userrightsInst As a_UserRights In a_userrightsList
                row = table.NewRow()

                For Each pi As System.Reflection.PropertyInfo In propertyInfo

                    ' A property without a value is stored as DBNull, so an empty Nullable
                    ' property becomes a null cell in the typed column.
                    If pi.GetValue(a_userrightsInst, Nothing) Is Nothing Then
                        row(pi.Name) = DBNull.Value
                    Else
                        row(pi.Name) = pi.GetValue(a_userrightsInst, Nothing)
                    End If

                Next

                table.Rows.Add(row)

            Next
            row = Nothing
            propertyInfo = Nothing
            Return table

        End Function

    End Class

End Namespace
