' Reads and writes rows of table b_AccountNumberMapping and converts them to and from the
' b_AccountNumberMapping model object, using shared methods built on Enterprise Library's
' Database. The overloads pass their arguments on to one full Insert, Update or Delete method.
' That method picks the named connection or the ConfigManager default, builds parameterised SQL
' text and runs it either on its own or inside the caller's DbTransaction. Retrieve and
' RetrieveByKey run a select and pass the reader to BuildList, which maps each row onto a new
' model object. ToListOfObjects and ToDataTable copy between DataTables and lists by matching
' public property names to column names through reflection.
Option Strict On
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common

Namespace DataAccessLayer
''' <summary>
''' All members are Shared and the class has no fields, so no state carries over between calls and
''' each call creates its own Database object from the factory.
''' </summary>
Public Class b_AccountNumberMappingDalc


#Region "Public Insert Methods"
    ''' <summary>
    ''' Insert records in the table b_AccountNumberMapping
    ''' </summary>
    ''' <param name="b_accountnumbermapping">Mapped Object For table b_AccountNumberMapping.</param>
    ''' <remarks>
    ''' Calling of this method result in database insert operation.
    ''' </remarks>
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping)
        ' The full Insert writes the new identity into this local, where it is dropped; callers
        ' who need the new key use an overload with the ByRef argument.
        Dim AccountNumberMappingId As Integer = 0
        Insert(b_accountnumbermapping, Nothing, String.Empty, AccountNumberMappingId)
    End Sub


    ''' <summary>
    ''' A non-empty connection name selects that configured database instead of the default one.
    ''' </summary>
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, connectionStringName As String)
        Dim AccountNumberMappingId As Integer = 0
        Insert(b_accountnumbermapping, Nothing, connectionStringName, AccountNumberMappingId)
    End Sub
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, ByRef AccountNumberMappingId As Integer)
        Insert(b_accountnumbermapping, Nothing, String.Empty, AccountNumberMappingId)
    End Sub
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, connectionStringName As String, ByRef AccountNumberMappingId As Integer)
        Insert(b_accountnumbermapping, Nothing, connectionStringName, AccountNumberMappingId)
    End Sub
    ''' <summary>
    ''' An empty connection name makes the full Insert create the Database from the default name,
    ''' while the command itself runs on the connection of the given transaction.
    ''' </summary>
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction, ByRef AccountNumberMappingId As Integer)
        Insert(b_accountnumbermapping, transaction, String.Empty, AccountNumberMappingId)
    End Sub


    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction, connectionStringName As String)
        Dim AccountNumberMappingId As Integer = 0
        Insert(b_accountnumbermapping, transaction, connectionStringName, AccountNumberMappingId)
    End Sub
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction)
        Dim AccountNumberMappingId As Integer = 0
        Insert(b_accountnumbermapping, transaction, String.Empty, AccountNumberMappingId)
    End Sub


    ''' <summary>
    ''' Writes all seven data columns in one statement and returns the new key through
    ''' AccountNumberMappingId. The key column is never sent, so the model's own
    ''' AccountNumberMappingId is ignored here. The ByRef argument is assigned only after the
    ''' statement succeeds, so after an exception it still holds whatever the caller passed in.
    ''' </summary>
    Public Shared Sub Insert(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping,
                                    transaction As DbTransaction,
                                    connectionStringName As String,
                                    ByRef AccountNumberMappingId As Integer)
        Dim db As Database

        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update,
        ' Delete and Retrieve use the same rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim fieldValue As Object

        Dim sqlCommand As System.Text.StringBuilder = New StringBuilder()
        sqlCommand.Append("insert into b_AccountNumberMapping(")

        ' The column list here and the placeholder list below must stay in the same order, and
        ' each column needs a matching AddInParameter call; adding a column means changing all
        ' three places.
        sqlCommand.Append("[AccountHeadId], [AccountNumber], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")

        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' The identity query runs in the same batch and scope as the insert, so SCOPE_IDENTITY
        ' yields the key generated by this insert, and ExecuteScalar returns it as the first
        ' column of the first row.
        sqlCommand.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' An unset property is written as NULL. Unlike Update, Insert gives Integer.MinValue no
        ' special meaning and stores it as given; DateTime.MinValue is sent as NULL.
        If b_accountnumbermapping.AccountHeadId.HasValue Then
            fieldValue = b_accountnumbermapping.AccountHeadId
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, fieldValue)

        If b_accountnumbermapping.AccountNumber.HasValue Then
            fieldValue = b_accountnumbermapping.AccountNumber
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountNumber"), DbType.Int32, fieldValue)

        If b_accountnumbermapping.OrgElementId.HasValue Then
            fieldValue = b_accountnumbermapping.OrgElementId
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, fieldValue)

        If b_accountnumbermapping.CreatedBy.HasValue Then
            fieldValue = b_accountnumbermapping.CreatedBy
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, fieldValue)

        If b_accountnumbermapping.CreatedOn.HasValue AndAlso b_accountnumbermapping.CreatedOn.Value <> DateTime.MinValue Then
            fieldValue = b_accountnumbermapping.CreatedOn
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, fieldValue)

        If b_accountnumbermapping.LastModifiedBy.HasValue Then
            fieldValue = b_accountnumbermapping.LastModifiedBy
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, fieldValue)

        If b_accountnumbermapping.LastModifiedOn.HasValue AndAlso b_accountnumbermapping.LastModifiedOn.Value <> DateTime.MinValue Then
            fieldValue = b_accountnumbermapping.LastModifiedOn
        Else
            fieldValue = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, fieldValue)

        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object, and CType converts the identity value that SQL
                ' Server returns to Integer before it is stored in the ByRef argument.
                AccountNumberMappingId = CType(db.ExecuteScalar(cmd), Integer)
            Else
                AccountNumberMappingId = CType(db.ExecuteScalar(cmd, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Without a transaction, any connection still open on the command is closed here. With
            ' a transaction, the connection belongs to the caller, who commits or rolls back, so
            ' it is left open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Public Update Methods"
    ''' <summary>
    ''' Update records in the table b_AccountNumberMapping
    ''' </summary>
    ''' <param name="b_accountnumbermapping">Mapped Object For table b_AccountNumberMapping.</param>
    ''' <remarks>
    ''' Calling of this method result in database update operation.
    ''' </remarks>
    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping) As Integer
        Return Update(b_accountnumbermapping, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Passing a transaction without criteria still updates by the model's key, and the statement
    ''' runs within that transaction.
    ''' </summary>
    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction) As Integer
        Return Update(b_accountnumbermapping, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Update(b_accountnumbermapping, Nothing, transaction, connectionStringName)
    End Function
    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, criteria As String) As Integer
        Return Update(b_accountnumbermapping, criteria, Nothing, String.Empty)
    End Function


    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, criteria As String, connectionStringName As String) As Integer
        Return Update(b_accountnumbermapping, criteria, Nothing, connectionStringName)
    End Function


    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, criteria As String, transaction As DbTransaction) As Integer
        Return Update(b_accountnumbermapping, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates only the columns whose model property has a value, so a property left as Nothing
    ''' keeps its stored value. To store NULL, the caller sets the property to Integer.MinValue or
    ''' DateTime.MinValue. The return value is the count of affected rows reported by
    ''' ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As System.Text.StringBuilder = New StringBuilder()

        ' The SET list is built first, without its "update ... set" prefix, so that an empty
        ' builder means no property was set; a comma goes before each assignment except the first.
        If b_accountnumbermapping.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If b_accountnumbermapping.AccountNumber.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountNumber = {0}", db.BuildParameterName("AccountNumber"))
        End If
        If b_accountnumbermapping.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If b_accountnumbermapping.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_accountnumbermapping.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_accountnumbermapping.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_accountnumbermapping.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When there is nothing to set, the method returns 0 without touching the database, the
        ' same value an update that matched no row would return.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the row is chosen by the model's AccountNumberMappingId. With
        ' criteria, the text goes after WHERE as written and the model key is not used, so many
        ' rows may change. Example on SQL Server with only AccountNumber and LastModifiedOn set:
        ' "update b_AccountNumberMapping set AccountNumber = @AccountNumber, LastModifiedOn =
        ' @LastModifiedOn  where AccountNumberMappingId = @AccountNumberMappingId".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AccountNumberMappingId = {0}", db.BuildParameterName("AccountNumberMappingId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is added only after the emptiness check above, because checking after adding
        ' it would always find text in the builder.
        sqlCommand.Insert(0, "update b_AccountNumberMapping set ")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under the same HasValue conditions as the SET assignments, so each
        ' placeholder gets exactly one parameter; changing one condition without the other leaves
        ' a placeholder unbound or a parameter unused.
        If b_accountnumbermapping.AccountHeadId.HasValue Then

            ' A value of Integer.MinValue is sent as DBNull, so setting a property to it clears
            ' the column instead of skipping it.
            If b_accountnumbermapping.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), System.Data.DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), System.Data.DbType.Int32, b_accountnumbermapping.AccountHeadId)
            End If

        End If
        If b_accountnumbermapping.AccountNumber.HasValue Then

            If b_accountnumbermapping.AccountNumber.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountNumber"), System.Data.DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountNumber"), System.Data.DbType.Int32, b_accountnumbermapping.AccountNumber)
            End If

        End If
        If b_accountnumbermapping.OrgElementId.HasValue Then

            If b_accountnumbermapping.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), System.Data.DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), System.Data.DbType.Int32, b_accountnumbermapping.OrgElementId)
            End If

        End If
        If b_accountnumbermapping.CreatedBy.HasValue Then

            If b_accountnumbermapping.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, b_accountnumbermapping.CreatedBy)
            End If

        End If
        ' DateTime.MinValue plays the same clearing role for the two date columns.
        If b_accountnumbermapping.CreatedOn.HasValue Then

            If b_accountnumbermapping.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, b_accountnumbermapping.CreatedOn)
            End If

        End If
        If b_accountnumbermapping.LastModifiedBy.HasValue Then

            If b_accountnumbermapping.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, b_accountnumbermapping.LastModifiedBy)
            End If

        End If
        If b_accountnumbermapping.LastModifiedOn.HasValue Then

            If b_accountnumbermapping.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, b_accountnumbermapping.LastModifiedOn)
            End If

        End If

        ' The key parameter is added only in the key-based form, to match the WHERE text chosen
        ' above; a criteria string gets no parameters of its own and must carry its values as
        ' literal text.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("AccountNumberMappingId"), System.Data.DbType.Int32, b_accountnumbermapping.AccountNumberMappingId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection rule is the same as in Insert: close only what this method opened,
            ' and leave a caller's transaction connection open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Public Delete Methods"


    ''' <summary>
    ''' Deletes the single row whose AccountNumberMappingId matches the given object.
    ''' </summary>
    Public Shared Function Delete(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping) As Integer
        Return Delete(b_accountnumbermapping, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Delete(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction) As Integer
        Return Delete(b_accountnumbermapping, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Delete(b_accountnumbermapping, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These criteria-only overloads pass Nothing for the model, so they depend on criteria being
    ''' non-empty; the model is read only on the key-based path.
    ''' </summary>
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
    ''' Deletes the row matching the model's key when criteria is empty, or every row matching
    ''' criteria otherwise, and returns the count of deleted rows from ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Delete(b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As System.Data.Common.DbCommand
        Dim sqlCommand As System.Text.StringBuilder = New StringBuilder()

        sqlCommand.AppendFormat("delete from b_AccountNumberMapping")

        ' Example: criteria "OrgElementId = 5" gives "delete from b_AccountNumberMapping where
        ' OrgElementId = 5", which removes every mapping for that element.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AccountNumberMappingId =  {0}", db.BuildParameterName("AccountNumberMappingId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("AccountNumberMappingId"), System.Data.DbType.Int32, b_accountnumbermapping.AccountNumberMappingId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when no transaction was given, as in Insert and Update.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = System.Data.ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Public Retrieve Methods"

    ''' <summary>
    ''' Builds "select * from b_AccountNumberMapping" and, when criteria is given, adds " where "
    ''' plus the criteria as written; an empty criteria returns every row. BuildList reads the
    ''' reader to the end before the Finally block closes it, so the returned list holds no
    ''' reference to the connection.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.b_AccountNumberMapping)

        Dim query As String = "select * from b_AccountNumberMapping"

        If Not String.IsNullOrEmpty(criteria) Then
            query += " where " + criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' CommandType.Text runs the query string as it is. The cast to DbDataReader expects
            ' the provider's reader to derive from that class, as SqlDataReader does.
            dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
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
    ''' With no arguments, this returns all rows from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_AccountNumberMapping)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.b_AccountNumberMapping)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' The key is formatted into criteria (for example, 42 gives "AccountNumberMappingId = 42"),
    ''' and the first row of the result is returned; Nothing means that no row matched.
    ''' </summary>
    Public Shared Function RetrieveByKey(accountnumbermappingid As Integer, connectionStringName As String) As Pelravia.Bank.Model.b_AccountNumberMapping
        Dim lst As List(Of Pelravia.Bank.Model.b_AccountNumberMapping) = Retrieve(String.Format("AccountNumberMappingId = {0}", accountnumbermappingid), connectionStringName)
        If lst.Count = 0 Then
            Return Nothing
        Else
            Return lst(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(accountnumbermappingid As Integer) As Pelravia.Bank.Model.b_AccountNumberMapping
        Return RetrieveByKey(accountnumbermappingid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each row onto a new model object by column name, so the reader must contain all eight
    ''' columns, which select * provides. A DBNull column leaves its property as Nothing, the same
    ''' "no value" state that Insert writes as NULL and Update skips.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_AccountNumberMapping)

        Dim b_accountnumbermappingList As List(Of Pelravia.Bank.Model.b_AccountNumberMapping) = New List(Of Pelravia.Bank.Model.b_AccountNumberMapping)()
        Dim b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping

        While dataReader.Read()
            b_accountnumbermapping = New Pelravia.Bank.Model.b_AccountNumberMapping()
            ' Each CType expects the column to hold an Int32 or DateTime value matching its
            ' property.
            If Not IsDBNull(dataReader("AccountNumberMappingId")) Then b_accountnumbermapping.AccountNumberMappingId = CType(dataReader("AccountNumberMappingId"), Integer)
            If Not IsDBNull(dataReader("AccountHeadId")) Then b_accountnumbermapping.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
            If Not IsDBNull(dataReader("AccountNumber")) Then b_accountnumbermapping.AccountNumber = CType(dataReader("AccountNumber"), Integer)
            If Not IsDBNull(dataReader("OrgElementId")) Then b_accountnumbermapping.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then b_accountnumbermapping.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then b_accountnumbermapping.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then b_accountnumbermapping.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then b_accountnumbermapping.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

            b_accountnumbermappingList.Add(b_accountnumbermapping)
        End While

        Return b_accountnumbermappingList
    End Function

#End Region

#Region "Public Copy Methods"
    ''' <summary>
    ''' Copies each DataTable row into a new model object by setting every public property from the
    ''' column of the same name. The table must have a column for each property, and each value must
    ''' be of the property's underlying type (for example, Int32 for AccountHeadId), or the indexer
    ''' or SetValue throws. An empty table gives Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.b_AccountNumberMapping)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim b_accountnumbermappingList As List(Of Pelravia.Bank.Model.b_AccountNumberMapping) = New List(Of Pelravia.Bank.Model.b_AccountNumberMapping)()
        Dim b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping
        Dim dr As DataRow
        Dim i As Integer
        b_accountnumbermapping = New Pelravia.Bank.Model.b_AccountNumberMapping()

        ' The property list is read once from a throwaway instance and reused for every row.
        Dim props As System.Reflection.PropertyInfo() = b_accountnumbermapping.[GetType]().GetProperties()

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            b_accountnumbermapping = New Pelravia.Bank.Model.b_AccountNumberMapping()

            Dim prop As System.Reflection.PropertyInfo
            For Each prop In props
                ' DBNull becomes Nothing, which leaves the Nullable property without a value.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(b_accountnumbermapping, Nothing, Nothing)
                Else
                    prop.SetValue(b_accountnumbermapping, dr(prop.Name), Nothing)
                End If
            Next
            b_accountnumbermappingList.Add(b_accountnumbermapping)
        Next
        b_accountnumbermapping = Nothing
        props = Nothing
        Return b_accountnumbermappingList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' item, in list order; an empty list gives Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(b_accountnumbermappingList As List(Of Pelravia.Bank.Model.b_AccountNumberMapping)) As DataTable
        If b_accountnumbermappingList.Count = 0 Then
            Return Nothing
        End If
        Dim props As System.Reflection.PropertyInfo() = b_accountnumbermappingList(0).[GetType]().GetProperties()
        Dim table As DataTable = New DataTable()
        Dim b_accountnumbermapping As Pelravia.Bank.Model.b_AccountNumberMapping
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < props.Length
            Dim prop As System.Reflection.PropertyInfo = props(i)
            ' DataColumn does not accept Nullable types, so the underlying type name is cut out of
            ' the type's text: "System.Nullable`1[System.Int32]" becomes "System.Int32".
            ' Type.GetType then resolves that name without case sensitivity and returns Nothing
            ' instead of throwing when the name is not found.
            If prop.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(prop.Name, Type.[GetType](prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            i += 1
        End While

        i = 0
        While i < b_accountnumbermappingList.Count
            b_accountnumbermapping = b_accountnumbermappingList(i)
            dr = table.NewRow()
            Dim x As Integer = 0
            While x < props.Length
                Dim prop As System.Reflection.PropertyInfo = props(x)
                ' A boxed Nullable without a value comes back as Nothing here and is stored as
                ' DBNull, which ToListOfObjects turns back into Nothing.
                If prop.GetValue(b_accountnumbermapping, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(b_accountnumbermapping, Nothing)
                End If
                x += 1
            End While

            table.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        props = Nothing
        Return table
    End Function

#End Region

End Class

End Namespace
