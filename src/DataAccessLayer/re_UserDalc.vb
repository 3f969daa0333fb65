Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Collections.ObjectModel
Imports System.Reflection


Namespace DataAccessLayer
    ''' <summary>
    ''' Static data access for the re_User table. Every public overload passes its arguments on to
    ''' one worker per operation (Insert, Update, Delete, Retrieve). The worker picks a Database
    ''' from a connection string name, builds parameterized SQL text and runs it, optionally inside
    ''' a transaction the caller supplies.
    ''' </summary>
    Public Class re_UserDalc


#Region "Insert Method"

        ''' <summary>
        ''' Add New re_User. 
        ''' </summary>        
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User)

            ' The generated key is written into this local and then dropped, so a caller of this
            ' overload cannot learn the new UserId; the ByRef overloads return it.
            Dim UserId As Int32 = 0
            Insert(re_user, Nothing, String.Empty, _
                             UserId)

        End Sub

        ''' <summary>
        ''' Add New re_User. 
        ''' </summary>        
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal connectionStringName As String)

            Dim UserId As Int32 = 0
            Insert(re_user, Nothing, connectionStringName, _
                             UserId)

        End Sub

        ''' <summary>
        ''' Add New re_User. 
        ''' </summary>        
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByRef UserId As Int32)

            Insert(re_user, Nothing, String.Empty, UserId)

        End Sub

        ''' <summary>
        ''' Add New re_User. 
        ''' </summary>        
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal connectionStringName As String, ByRef UserId As Int32)

            Insert(re_user, Nothing, connectionStringName, UserId)

        End Sub


#Region "   Insert      "
        ''' <summary>
        ''' Add New re_User. 
        ''' </summary> 
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction, ByRef UserId As Int32)

            ' String.Empty as the connection string name makes the worker fall back to
            ' ConfigManager.ConnectionStringName.
            Insert(re_user, transaction, String.Empty, UserId)

        End Sub
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

            Dim UserId As Int32 = 0
            Insert(re_user, transaction, connectionStringName, UserId)

        End Sub

        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction)

            Dim UserId As Int32 = 0
            Insert(re_user, transaction, String.Empty, UserId)

        End Sub
        ''' <summary>
        ''' Worker behind every Insert overload. It inserts the four non-key columns, reads back the
        ''' identity value generated for the new row and stores it in UserId. UserId is not sent
        ''' because the database assigns it. With a transaction the command runs on the caller's
        ''' connection; without one the Database object opens its own.
        ''' </summary>
        Public Shared Sub Insert(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef UserId As Int32)

            Dim db As Database
            'Create Instance of Database Class
            If String.IsNullOrEmpty(connectionStringName) Then
                ' An empty or Nothing name selects the default name held by ConfigManager; any
                ' other value must name a configured connection string.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            ' Reused for each of the four parameter values in turn, holding either the property
            ' value or DBNull.Value.
            Dim o As Object

            Dim sqlCommand As New StringBuilder
            'Step 2 Create SQL Command
            sqlCommand.Append("insert into re_User(")

            ' The column order here must match the placeholders appended below, one for one.
            sqlCommand.Append("[UserName], [LoginId], [Password], [IsActive]")


            sqlCommand.Append(") values( ")

            ' BuildParameterName adds the provider's prefix, e.g. "UserName" becomes "@UserName"
            ' for SQL Server. The same call is used when the parameters are added, so the names in
            ' the text and in the parameter collection agree.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("UserName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoginId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Password"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsActive"))

            sqlCommand.Append(")")
            ' Appended to the insert in the same batch so that ExecuteScalar returns the identity
            ' value created in this scope, e.g. 42 for the new row.
            sqlCommand.Append(" select scope_identity()")

            'Step 3 Add SQL Command into DbCommand
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A Nothing property is sent as DBNull.Value, so the column is stored as NULL; a NOT
            ' NULL column then makes the insert fail with a database exception.
            If re_user.UserName Is Nothing Then
                o = DBNull.Value
            Else
                o = re_user.UserName
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("UserName"), DbType.String, o)

            If re_user.LoginId Is Nothing Then
                o = DBNull.Value
            Else
                o = re_user.LoginId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.String, o)

            If re_user.Password Is Nothing Then
                o = DBNull.Value
            Else
                o = re_user.Password
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Password"), DbType.String, o)

            ' A Nothing IsActive is sent explicitly as NULL, so the column's default value is not
            ' applied to that row.
            If re_user.IsActive Is Nothing Then
                o = DBNull.Value
            Else
                o = re_user.IsActive
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, o)

            Try
                'Step 4 Execute the command
                If transaction Is Nothing Then
                    ' scope_identity() comes back as a decimal, and CType narrows it to Int32;
                    ' this throws if the value is NULL or outside the Int32 range.
                    UserId = CType(db.ExecuteScalar(dbCommand), Int32)
                Else
                    UserId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                'Step 5 Close Connection if Connection state is open.
                'This is applicable only while connection is sqlconnection
                If transaction Is Nothing Then
                    ' The connection is closed only when no transaction was given. A transaction's
                    ' connection belongs to the caller and must stay open until the caller commits
                    ' or rolls back.
                    If Not dbCommand.Connection Is Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub
#End Region


#End Region

#Region "Update Method"

        ''' <summary>
        ''' Update re_User. 
        ''' </summary>        
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User) As Integer
            ' Nothing for criteria means the row is matched by re_user.UserId.
            Return re_UserDalc.Update(re_user, Nothing, Nothing, String.Empty)

        End Function
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return re_UserDalc.Update(re_user, Nothing, transaction, String.Empty)

        End Function
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return re_UserDalc.Update(re_user, Nothing, transaction, connectionStringName)

        End Function
        ''' <summary>
        ''' Update re_User. 
        ''' </summary>        
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal criteria As String) As Integer
            Return re_UserDalc.Update(re_user, criteria, Nothing, String.Empty)

        End Function
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return re_UserDalc.Update(re_user, criteria, Nothing, connectionStringName)

        End Function
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return re_UserDalc.Update(re_user, criteria, transaction, String.Empty)

        End Function


        ''' <summary>
        ''' Worker behind every Update overload. Only properties that are not Nothing are written,
        ''' so Nothing means "leave unchanged", and a column cannot be set to NULL through this
        ''' method. Returns the number of rows affected, or 0 without any database call when every
        ''' property is Nothing.
        ''' </summary>
        Public Shared Function Update(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            'Create Instance of Database Class
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand


            Dim columnValuePair As New StringBuilder
            If re_user.UserName Is Nothing = False Then
                ' A comma is needed only once the list already holds a pair, so the first
                ' assignment gets none.
                If String.IsNullOrEmpty(columnValuePair.ToString) = False Then
                    columnValuePair.Append(", ")
                End If
                columnValuePair.AppendFormat("UserName = {0}", db.BuildParameterName("UserName"))
            End If

            If re_user.LoginId Is Nothing = False Then
                If String.IsNullOrEmpty(columnValuePair.ToString) = False Then
                    columnValuePair.Append(", ")
                End If
                columnValuePair.AppendFormat("LoginId = {0}", db.BuildParameterName("LoginId"))
            End If

            If re_user.Password Is Nothing = False Then
                If String.IsNullOrEmpty(columnValuePair.ToString) = False Then
                    columnValuePair.Append(", ")
                End If
                columnValuePair.AppendFormat("Password = {0}", db.BuildParameterName("Password"))
            End If

            If re_user.IsActive Is Nothing = False Then
                If String.IsNullOrEmpty(columnValuePair.ToString) = False Then
                    columnValuePair.Append(", ")
                End If
                columnValuePair.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
            End If

            ' There is no column to set, so 0 is returned before any database call; "update
            ' re_User set" followed by an empty list would not be valid SQL.
            If columnValuePair.Length = 0 Then
                Return 0
            End If

            ' Without criteria the row is matched by its key. With criteria, that text is used as
            ' the whole WHERE condition and UserId is ignored. Example: only UserName set and no
            ' criteria gives "update re_User set UserName = @UserName  where  UserId = @UserId".
            If String.IsNullOrEmpty(criteria) Then
                columnValuePair.AppendFormat("  where  UserId = {0}", db.BuildParameterName("UserId"))
            Else
                columnValuePair.AppendFormat(" where {0}", criteria)
            End If

            ' The statement head is prepended last because the SET list is known only after the
            ' checks above.
            columnValuePair.Insert(0, "update re_User set ")
            dbCommand = db.GetSqlStringCommand(columnValuePair.ToString())
            ' These checks must mirror the ones that built the SET list. A parameter added without
            ' its placeholder, or a placeholder without its parameter, makes the command fail.
            If re_user.UserName Is Nothing = False Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserName"), DbType.String, re_user.UserName)
            End If

            If re_user.LoginId Is Nothing = False Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.String, re_user.LoginId)
            End If

            If re_user.Password Is Nothing = False Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Password"), DbType.String, re_user.Password)
            End If

            If re_user.IsActive Is Nothing = False Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, re_user.IsActive)
            End If

            ' The key parameter is added only in the branch whose text refers to it, and
            ' re_user.UserId supplies its value.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, re_user.UserId)
            End If
            Dim Result As Integer

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the affected row count, so 0 means no row matched
                    ' the condition.
                    Result = db.ExecuteNonQuery(dbCommand)
                Else
                    Result = db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex

            Finally
                'Step 5 Close Connection if Connection state is open.
                'This is applicable only while connection is sqlconnection
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return Result

        End Function

#End Region

#Region "Delete Method"

        ''' <summary>
        ''' Deletes by key: criteria is Nothing, so re_user.UserId selects the row.
        ''' </summary>
        Public Shared Function Delete(ByVal re_user As Pelravia.Bank.Model.re_User) As Integer
            Return re_UserDalc.Delete(re_user, Nothing, Nothing, String.Empty)

        End Function
        Public Shared Function Delete(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return re_UserDalc.Delete(re_user, Nothing, transaction, String.Empty)

        End Function
        Public Shared Function Delete(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return re_UserDalc.Delete(re_user, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Deletes every row matching the criteria text, which is placed after "where" as given.
        ''' re_user is Nothing here, so the criteria must not be empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Return re_UserDalc.Delete(Nothing, criteria, Nothing, String.Empty)

        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return re_UserDalc.Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

            Return re_UserDalc.Delete(Nothing, criteria, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' Worker behind every Delete overload. Non-empty criteria is used as the condition text.
        ''' Otherwise re_user must not be Nothing, and its UserId is bound as a parameter. Returns
        ''' the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal re_user As Pelravia.Bank.Model.re_User, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            'Create Instance of Database Class
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from re_User")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where UserId =  {0}", db.BuildParameterName("UserId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            'Step 3 Add SQL Command into DbCommand
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Same test as for the text above, so the UserId parameter exists only when its
            ' placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Int32, re_user.UserId)
            End If
            Dim Result As Integer

            Try
                If transaction Is Nothing Then
                    Result = db.ExecuteNonQuery(dbCommand)
                Else
                    Result = db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex

            Finally
                'Step 5 Close Connection if Connection state is open.
                'This is applicable only while connection is sqlconnection
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return Result
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Worker for all Retrieve overloads. Criteria is placed verbatim after "where"; an empty
        ''' value returns every row.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.re_User)

            ' All columns are selected because BuildList reads UserId, UserName, LoginId, Password
            ' and IsActive by name, and it throws if one of them is missing.
            Dim sql As String = "select * from re_User"
            If String.IsNullOrEmpty(criteria) = False Then
                sql += " where " + criteria
            End If

            Dim db As Database
            'Create Instance of Database Class
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try

                dataReader = db.ExecuteReader(CommandType.Text, sql)
                ' The list is fully built before Finally runs, so closing the reader afterwards
                ' loses no rows.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex

            Finally
                'Close Connection.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    ' Runs even when BuildList throws, so the reader is not left open.
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.re_User)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.re_User)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Returns the row with this key, or Nothing if there is none. The integer is formatted
        ''' straight into the criteria, e.g. 7 becomes "UserId = 7", so no quoting is needed.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal userid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.re_User
            Dim collection As List(Of Pelravia.Bank.Model.re_User) = Retrieve(String.Format("UserId = {0}", userid), connectionStringName)
            ' An empty list means no row has this key; otherwise the first element is returned.
            If collection.Count = 0 Then
                Return Nothing
            Else
                Return collection.Item(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal userid As Int32) As Pelravia.Bank.Model.re_User
            Return RetrieveByKey(userid, String.Empty)
        End Function


        ''' <summary>
        ''' Maps each reader row to a new re_User, reading columns by name; a NULL column leaves its
        ''' property at Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.re_User)

            Dim result As List(Of Pelravia.Bank.Model.re_User) = New List(Of Pelravia.Bank.Model.re_User)()
            Dim re_user As Pelravia.Bank.Model.re_User

            ' Read advances one row and returns False after the last one, so an empty result gives
            ' an empty list, never Nothing.
            While dataReader.Read()

                re_user = New Pelravia.Bank.Model.re_User()
                If Not IsDBNull(dataReader("UserId")) Then re_user.UserId = CType(dataReader("UserId"), Int32)
                If Not IsDBNull(dataReader("UserName")) Then re_user.UserName = CType(dataReader("UserName"), String)
                If Not IsDBNull(dataReader("LoginId")) Then re_user.LoginId = CType(dataReader("LoginId"), String)
                If Not IsDBNull(dataReader("Password")) Then re_user.Password = CType(dataReader("Password"), String)
                ' The bit value is read as Boolean and widens into the Nullable(Of Boolean)
                ' property.
                If Not IsDBNull(dataReader("IsActive")) Then re_user.IsActive = CType(dataReader("IsActive"), Boolean)
                result.Add(re_user)
            End While

            Return result

        End Function

#End Region

#Region "GenerateCollections"

        ''' <summary>
        ''' Builds one re_User per DataRow by matching each public property to the column of the
        ''' same name through reflection. Returns Nothing, not an empty list, when the table has no
        ''' rows, so callers must check for Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.re_User)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim re_UserLists As List(Of Pelravia.Bank.Model.re_User) = New List(Of Pelravia.Bank.Model.re_User)()
            Dim ordinal As Integer
            Dim dr As DataRow
            Dim re_user As Pelravia.Bank.Model.re_User = New Pelravia.Bank.Model.re_User()
            ' Property metadata is fetched once from a template instance and reused for every row;
            ' a fresh instance is created for each row.
            Dim properties As PropertyInfo() = re_user.GetType().GetProperties()
            For ordinal = 0 To dt.Rows.Count - 1
                dr = dt.Rows(ordinal)
                re_user = New Pelravia.Bank.Model.re_User()
                Dim pi As PropertyInfo
                For Each pi In properties
                    ' exception arises when there are no columns in the datareader
                    ' matching the property name and the property does not allow nulls.
                    If dr.Item(pi.Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing, so Nullable and String properties read as unset.
                        pi.SetValue(re_user, Nothing, Nothing)
                    Else
                        ' The cell value must be assignable to the property's type; SetValue
                        ' throws otherwise.
                        pi.SetValue(re_user, dr.Item(pi.Name), Nothing)
                    End If
                Next
                re_UserLists.Add(re_user)
            Next
            re_user = Nothing
            properties = Nothing
            Return re_UserLists

        End Function

        ''' <summary>
        ''' Turns a list of re_User into a DataTable with one column per public property and one row
        ''' per item. Returns Nothing for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal re_userList As List(Of Pelravia.Bank.Model.re_User)) As DataTable
            If (re_userList.Count = 0) Then
                Return Nothing
            End If
            Dim dr As DataRow
            ' Columns come from the first item's type, and every item is then read with these same
            ' PropertyInfo objects.
            Dim properties As PropertyInfo() = re_userList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim ordinal As Integer = 0
            While (ordinal < properties.Length)
                Dim pi As PropertyInfo = properties(ordinal)
                ' A DataColumn cannot hold a Nullable type, so the underlying type is recovered
                ' from the type's name. Example: Nullable(Of Int32) prints as
                ' "System.Nullable`1[System.Int32]". The text from "[" is "[System.Int32]", and
                ' removing the brackets leaves "System.Int32", which is looked up with
                ' throwOnError False and ignoreCase True.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                ordinal += 1
            End While
            ordinal = 0
            While (ordinal < re_userList.Count)
                Dim re_user As Pelravia.Bank.Model.re_User = re_userList(ordinal)
                dr = dt.NewRow()
                Dim innerOrdinal As Integer = 0
                While (innerOrdinal < properties.Length)
                    Dim pi As PropertyInfo = properties(innerOrdinal)
                    ' Nothing values, including unset Nullable properties, are stored as
                    ' DBNull.Value.
                    If Nothing Is pi.GetValue(re_user, Nothing) Then
                        dr.Item(pi.Name) = DBNull.Value
                    Else
                        dr.Item(pi.Name) = pi.GetValue(re_user, Nothing)
                    End If
                    innerOrdinal += 1
                End While
                dt.Rows.Add(dr)
                ordinal += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt

        End Function

#End Region

    End Class

End Namespace
