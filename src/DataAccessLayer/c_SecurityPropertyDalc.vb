#Region " Namespace Reference "

Imports System.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports System.Text

Imports System.Collections.Generic

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Shared data-access methods for the c_SecurityProperty table. Each family of overloads passes
    ''' its defaults to one full method. That method picks the database from a connection-string
    ''' name, builds parameterized SQL plus any raw criteria text, and runs it either alone or
    ''' inside the caller's transaction. Rows come back as c_SecurityProperty objects, or are
    ''' converted to and from a DataTable.
    ''' </summary>
    Public Class c_SecurityPropertyDalc

#Region " Insert Overloads Methods "

        ''' <summary>
        ''' Simplest form: uses no transaction and the default connection. The new identity lands in
        ''' a local variable and is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty)
            Dim SecurityPropertyId As Int32 = 0
            Insert(c_securityproperty, Nothing, String.Empty, SecurityPropertyId)
        End Sub

        ''' <summary>
        ''' Targets a named connection string. The generated key is still discarded here.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByVal connectionStringName As String)
            Dim SecurityPropertyId As Int32 = 0
            Insert(c_securityproperty, Nothing, connectionStringName, SecurityPropertyId)
        End Sub

        ''' <summary>
        ''' The ByRef argument receives the identity value the insert returns, so callers that need
        ''' the new key should use an overload that takes SecurityPropertyId.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByRef SecurityPropertyId As Integer)
            Insert(c_securityproperty, Nothing, String.Empty, SecurityPropertyId)
        End Sub

        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByVal connectionStringName As String, ByRef SecurityPropertyId As Integer)
            Insert(c_securityproperty, Nothing, connectionStringName, SecurityPropertyId)
        End Sub

        ''' <summary>
        ''' When a transaction is passed, the command runs inside it. The caller keeps ownership of
        ''' that transaction and its connection, because the Finally block below closes a connection
        ''' only when no transaction was given.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction, ByRef SecurityPropertyId As Integer)
            Insert(c_securityproperty, transaction, String.Empty, SecurityPropertyId)

        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction against the named connection string, and drops the
        ''' returned key.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim SecurityPropertyId As Int32 = 0
            Insert(c_securityproperty, transaction, connectionStringName, SecurityPropertyId)
        End Sub

        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction)
            Dim SecurityPropertyId As Int32 = 0
            Insert(c_securityproperty, transaction, String.Empty, SecurityPropertyId)
        End Sub

        ''' <summary>
        ''' Full insert: all twelve data columns are written on every call, and properties without a
        ''' value are sent as DBNull. SecurityPropertyId is left out of the column list so the
        ''' database assigns it, and the trailing select makes ExecuteScalar hand that new value
        ''' back through the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef SecurityPropertyId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to the default name held by ConfigManager.
            ' Update, Delete and Retrieve repeat this same rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim value As Object
            Dim sqlCommand As New StringBuilder()
            ' The column list and the values list pair up by position. Any column added here needs
            ' its marker appended at the same place below and a matching AddInParameter call.
            sqlCommand.Append("insert into c_SecurityProperty(")
            sqlCommand.Append("[AccountId], [OwnerName], [Address], [Area], [Description], [Value], [Remark], [IsDeleted], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("OwnerName"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Address"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Area"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Description"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Value"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remark"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsDeleted"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' scope_identity() returns the identity created in the current scope, so the batch's
            ' single result is the new SecurityPropertyId. It arrives as a numeric value, and CInt
            ' narrows it to Int32.
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' The value variable is reused for every parameter, so each If/Else must assign it
            ' before its AddInParameter call. Otherwise the previous column's value would be
            ' bound.
            If c_securityproperty.AccountId.HasValue Then
                value = c_securityproperty.AccountId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, value)
            If c_securityproperty.OwnerName IsNot Nothing Then
                value = c_securityproperty.OwnerName
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OwnerName"), DbType.String, value)
            If c_securityproperty.Address IsNot Nothing Then
                value = c_securityproperty.Address
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, value)
            If c_securityproperty.Area IsNot Nothing Then
                value = c_securityproperty.Area
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Area"), DbType.String, value)
            If c_securityproperty.Description IsNot Nothing Then
                value = c_securityproperty.Description
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, value)
            If c_securityproperty.Value.HasValue Then
                value = c_securityproperty.Value
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Value"), DbType.Decimal, value)
            If c_securityproperty.Remark IsNot Nothing Then
                value = c_securityproperty.Remark
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remark"), DbType.String, value)
            If c_securityproperty.IsDeleted.HasValue Then
                value = c_securityproperty.IsDeleted
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsDeleted"), DbType.Boolean, value)
            If c_securityproperty.CreatedBy.HasValue Then
                value = c_securityproperty.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
            ' DateTime.MinValue counts as unset, so a present CreatedOn equal to it still stores
            ' NULL rather than that date. LastModifiedOn follows the same rule below.
            If c_securityproperty.CreatedOn.HasValue AndAlso c_securityproperty.CreatedOn.Value <> DateTime.MinValue Then
                value = c_securityproperty.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
            If c_securityproperty.LastModifiedBy.HasValue Then
                value = c_securityproperty.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
            If c_securityproperty.LastModifiedOn.HasValue AndAlso c_securityproperty.LastModifiedOn.Value <> DateTime.MinValue Then
                value = c_securityproperty.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

            Try
                If transaction Is Nothing Then
                    ' Without a transaction the library supplies the connection for this call.
                    ' With one, the insert becomes part of that unit of work, and commit or
                    ' rollback stays with the caller.
                    SecurityPropertyId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    SecurityPropertyId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The close is skipped when a transaction was passed, because later commands in
                ' that transaction still need its connection open.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

#End Region

        ''// Call of Overloaded Update Methods
#Region " Update Overloads Methods "

        'Updates row using the data in the c_SecurityProperty object using the DBTransaction object.
        'No criteria.

        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty) As Integer
            ' With no criteria, the row to change is matched on
            ' c_securityproperty.SecurityPropertyId.
            Return Update(c_securityproperty, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Same key match, but run inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(c_securityproperty, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_securityproperty, Nothing, transaction, connectionStringName)
        End Function

        ''// Description:This  method calls from Overloaded method for updating row 
        ''//depending on the criteria specified in the method.

        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty, ByVal criteria As String) As Integer
            ' criteria replaces the key match entirely, so this call may change any number of
            ' rows, including none.
            Return Update(c_securityproperty, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_securityproperty, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(c_securityproperty, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Partial update: only properties that carry a value join the SET list, so Nothing strings
        ''' and empty nullables leave their columns unchanged. To store NULL in a numeric or date
        ''' column, set it to its MinValue sentinel instead. String columns and IsDeleted have no
        ''' sentinel, so this method cannot null them. Returns the rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal c_securityproperty As c_SecurityProperty, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New StringBuilder()

            ' At this point the builder holds only the SET list, so an empty builder means no
            ' column has been added yet and no comma is needed.
            If c_securityproperty.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If c_securityproperty.OwnerName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OwnerName = {0}", db.BuildParameterName("OwnerName"))
            End If
            If c_securityproperty.Address IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Address = {0}", db.BuildParameterName("Address"))
            End If
            If c_securityproperty.Area IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Area = {0}", db.BuildParameterName("Area"))
            End If
            If c_securityproperty.Description IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
            End If
            Dim rowsAffected As Integer
            ' Value is tested with HasValue, so a Value of 0 is still written. Only
            ' Decimal.MinValue turns into NULL further down.
            If c_securityproperty.Value.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
            End If
            If c_securityproperty.Remark IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remark = {0}", db.BuildParameterName("Remark"))
            End If
            If c_securityproperty.IsDeleted.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsDeleted = {0}", db.BuildParameterName("IsDeleted"))
            End If
            If c_securityproperty.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, this test is only HasValue, so a CreatedOn of DateTime.MinValue still
            ' enters the SET list and is later bound as DBNull.
            If c_securityproperty.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_securityproperty.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If c_securityproperty.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' An empty SET list would produce invalid SQL, so the method returns 0 without opening
            ' a connection.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' criteria is raw SQL text placed after where, so it must be a complete condition
            ' written in the table's own column names.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  SecurityPropertyId = {0}", db.BuildParameterName("SecurityPropertyId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted last so that the emptiness checks above saw only the SET
            ' list. For example, with only OwnerName and Value set and no criteria, the text
            ' becomes "update c_SecurityProperty set OwnerName = p, Value = p  where
            ' SecurityPropertyId = p", where each p is that column's BuildParameterName result.
            sqlCommand.Insert(0, "update c_SecurityProperty set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under exactly the same conditions as their SET entries. The two
            ' blocks must stay in step, or the command will reference a marker that has no value.
            If c_securityproperty.AccountId.HasValue Then
                ' Integer.MinValue is the sentinel for clearing the column: AccountId =
                ' Integer.MinValue writes NULL, and any other value is written unchanged.
                If c_securityproperty.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_securityproperty.AccountId)
                End If
            End If
            If c_securityproperty.OwnerName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OwnerName"), DbType.String, c_securityproperty.OwnerName)
            End If
            If c_securityproperty.Address IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address"), DbType.String, c_securityproperty.Address)
            End If
            If c_securityproperty.Area IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Area"), DbType.String, c_securityproperty.Area)
            End If
            If c_securityproperty.Description IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, c_securityproperty.Description)
            End If
            If c_securityproperty.Value.HasValue Then
                ' Decimal.MinValue plays the same clearing role for Value.
                If Decimal.Compare(c_securityproperty.Value.Value, Decimal.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Value"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Value"), DbType.Decimal, c_securityproperty.Value)
                End If
            End If
            If c_securityproperty.Remark IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remark"), DbType.String, c_securityproperty.Remark)
            End If
            If c_securityproperty.IsDeleted.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsDeleted"), DbType.Boolean, c_securityproperty.IsDeleted)
            End If
            If c_securityproperty.CreatedBy.HasValue Then
                If c_securityproperty.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_securityproperty.CreatedBy)
                End If
            End If
            ' DateTime.MinValue is the clearing sentinel for dates; for example, CreatedOn =
            ' DateTime.MinValue results in CreatedOn = NULL.
            If c_securityproperty.CreatedOn.HasValue Then
                If DateTime.Compare(c_securityproperty.CreatedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_securityproperty.CreatedOn)
                End If
            End If
            If c_securityproperty.LastModifiedBy.HasValue Then
                If c_securityproperty.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securityproperty.LastModifiedBy)
                End If
            End If
            If c_securityproperty.LastModifiedOn.HasValue Then
                If DateTime.Compare(c_securityproperty.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securityproperty.LastModifiedOn)
                End If
            End If
            ' The key is bound only when the default where clause refers to it. With criteria, the
            ' object's SecurityPropertyId is ignored, and it is never in the SET list either.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SecurityPropertyId"), DbType.Int32, c_securityproperty.SecurityPropertyId)
            End If

            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same ownership rule as Insert: a transaction's connection is left open for the
                ' caller.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return rowsAffected
        End Function
#End Region

#Region " Delete Overloads Methods "

        'Deletes row using the user condition the DBTransaction object.

        Public Shared Function Delete(ByVal c_securityproperty As c_SecurityProperty) As Integer
            ' Deletes the single row whose SecurityPropertyId matches the object's.
            Return Delete(c_securityproperty, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(c_securityproperty, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal c_securityproperty As c_SecurityProperty, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_securityproperty, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria forms pass no object, so criteria must be non-empty. An empty one would
        ''' reach the key branch with c_securityproperty set to Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key when criteria is empty, otherwise by the raw condition, and returns the
        ''' number of rows removed. For example, criteria "AccountId = 7" gives "delete from
        ''' c_SecurityProperty where AccountId = 7", which may remove many rows.
        ''' </summary>
        Public Shared Function Delete(ByVal c_securityproperty As c_SecurityProperty, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim rowsAffected As Integer
            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from c_SecurityProperty")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where SecurityPropertyId =  {0}", db.BuildParameterName("SecurityPropertyId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                ' The key comes from the passed object, so that object must not be Nothing
                ' whenever criteria is empty.
                db.AddInParameter(dbCommand, db.BuildParameterName("SecurityPropertyId"), DbType.Int32, c_securityproperty.SecurityPropertyId)
            End If
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction is using it.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return rowsAffected
        End Function

#End Region


        ''// Call of Overloaded Retrieve Methods
#Region " Retrieve Overloads Methods "

        ''' <summary>
        ''' Selects every column so that BuildList finds each name it reads. Empty criteria returns
        ''' the whole table; otherwise criteria is appended as raw SQL after where.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_SecurityProperty)
            Dim db As Database
            Dim reader As IDataReader
            Dim sqlCommand As String = "select * from c_SecurityProperty"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            reader = Nothing
            Try
                reader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' The return value is computed before Finally runs, so BuildList has consumed
                ' every row by the time the reader is closed.
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The check covers ExecuteReader failing, which leaves reader as Nothing, and
                ' avoids closing a reader that is already closed.
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                    reader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of c_SecurityProperty)
            ' Returns every row in the table on the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_SecurityProperty)
            Return Retrieve(criteria, String.Empty)
        End Function

#End Region


#Region " RetrieveByKey Overloads Methods "

        'Call of Overloaded RetrieveByKey Methods

        Public Shared Function RetrieveByKey(ByVal securitypropertyid As Integer, ByVal connectionStringName As String) As c_SecurityProperty
            ' The integer is formatted straight into the criteria; for example, 42 gives "select *
            ' from c_SecurityProperty where SecurityPropertyId = 42".
            Dim c_securitypropertyList As List(Of c_SecurityProperty) = Retrieve(String.Format("SecurityPropertyId = {0}", securitypropertyid), connectionStringName)
            ' A missing key returns Nothing rather than throwing. If several rows match, only the
            ' first one the reader produced is returned.
            If c_securitypropertyList.Count = 0 Then
                Return Nothing
            End If
            Return c_securitypropertyList.Item(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal securitypropertyid As Integer) As c_SecurityProperty
            Return RetrieveByKey(securitypropertyid, String.Empty)
        End Function

#End Region

        ''' <summary>
        ''' Maps each reader row to a new object by column name, and a NULL column leaves that
        ''' property at a fresh object's default. Every listed column must exist in the result set
        ''' or the indexer fails, which Retrieve's select * satisfies.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_SecurityProperty)
            Dim c_securityproperty As c_SecurityProperty
            Dim c_securitypropertyList As New List(Of c_SecurityProperty)()
            ' Reads until the reader is exhausted, so an empty result yields an empty list rather
            ' than Nothing.
            While dataReader.Read()
                ' A new object for each row keeps list entries from sharing state.
                c_securityproperty = New c_SecurityProperty()
                If Not IsDBNull(dataReader("SecurityPropertyId")) Then
                    c_securityproperty.SecurityPropertyId = CInt(dataReader("SecurityPropertyId"))
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    c_securityproperty.AccountId = CInt(dataReader("AccountId"))
                End If
                If Not IsDBNull(dataReader("OwnerName")) Then
                    c_securityproperty.OwnerName = CStr(dataReader("OwnerName"))
                End If
                If Not IsDBNull(dataReader("Address")) Then
                    c_securityproperty.Address = CStr(dataReader("Address"))
                End If
                If Not IsDBNull(dataReader("Area")) Then
                    c_securityproperty.Area = CStr(dataReader("Area"))
                End If
                If Not IsDBNull(dataReader("Description")) Then
                    c_securityproperty.Description = CStr(dataReader("Description"))
                End If
                If Not IsDBNull(dataReader("Value")) Then
                    ' CInt, CDec, CBool and CDate convert the provider values. A value that cannot
                    ' convert throws and aborts the whole list.
                    c_securityproperty.Value = CDec(dataReader("Value"))
                End If
                If Not IsDBNull(dataReader("Remark")) Then
                    c_securityproperty.Remark = CStr(dataReader("Remark"))
                End If
                If Not IsDBNull(dataReader("IsDeleted")) Then
                    c_securityproperty.IsDeleted = CBool(dataReader("IsDeleted"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    c_securityproperty.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    c_securityproperty.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    c_securityproperty.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    c_securityproperty.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                c_securitypropertyList.Add(c_securityproperty)
            End While
            Return c_securitypropertyList
        End Function

        ''' <summary>
        ''' Reflection-based mapping from a DataTable: each public property of c_SecurityProperty is
        ''' looked up as a column of the same name. The table therefore needs a column for every
        ''' property, with cell types that SetValue accepts.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_SecurityProperty)
            Dim c_securityproperty As c_SecurityProperty
            Dim c_securitypropertyList As List(Of c_SecurityProperty)
            Dim row As DataRow
            Dim properties As System.Reflection.PropertyInfo()
            ' An empty table returns Nothing, unlike BuildList, so callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            c_securitypropertyList = New List(Of c_SecurityProperty)()
            ' A throwaway instance supplies the PropertyInfo array once, and that array is reused
            ' for every row.
            c_securityproperty = New c_SecurityProperty()
            properties = c_securityproperty.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                c_securityproperty = New c_SecurityProperty()
                For Each prop As System.Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing, which leaves a Nullable property with no value.
                    If row(prop.Name) Is DBNull.Value Then
                        prop.SetValue(c_securityproperty, Nothing, Nothing)
                    Else
                        ' The cell's type must fit the property. An Int32 cell fills a Nullable(Of
                        ' Integer) property, while an Int64 cell would make SetValue throw.
                        prop.SetValue(c_securityproperty, row(prop.Name), Nothing)
                    End If
                Next
                c_securitypropertyList.Add(c_securityproperty)
            Next
            c_securityproperty = Nothing
            properties = Nothing
            Return c_securitypropertyList
        End Function

        ''' <summary>
        ''' The reverse of ToListOfObjects: one column per public property and one row per object,
        ''' with Nothing values written as DBNull. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_securitypropertyList As List(Of c_SecurityProperty)) As DataTable
            Dim c_securityproperty As c_SecurityProperty
            Dim row As DataRow
            Dim dt As DataTable
            Dim properties As System.Reflection.PropertyInfo()
            If c_securitypropertyList.Count = 0 Then
                Return Nothing
            End If
            ' The schema is taken from the first item's runtime type, and the same PropertyInfo
            ' array is reused to read every later item.
            properties = c_securitypropertyList(0).GetType().GetProperties()
            dt = New DataTable()
            For Each prop As System.Reflection.PropertyInfo In properties
                ' A DataColumn cannot have a Nullable type, so the inner type name is cut out of
                ' the generic name. "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
                ' from the first bracket, then "System.Int32" once the brackets are removed.
                ' Type.GetType then resolves it without throwing and ignoring case.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next
            For i As Integer = 0 To c_securitypropertyList.Count - 1
                c_securityproperty = c_securitypropertyList(i)
                row = dt.NewRow()
                For Each prop As System.Reflection.PropertyInfo In properties
                    ' Nothing becomes DBNull, the value a DataRow uses for a missing cell.
                    If prop.GetValue(c_securityproperty, Nothing) Is Nothing Then
                        row(prop.Name) = DBNull.Value
                    Else
                        row(prop.Name) = prop.GetValue(c_securityproperty, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
            Next
            row = Nothing
            properties = Nothing
            Return dt
        End Function

    End Class

End Namespace
