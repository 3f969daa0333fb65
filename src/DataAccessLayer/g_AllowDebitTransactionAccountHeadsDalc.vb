Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared, stateless data access for the g_AllowDebitTransactionAccountHeads table. Each
    ''' operation (Insert, Update, Delete, Retrieve) has one full-signature worker and a set of
    ''' convenience overloads that fill in defaults and forward to it. Two reflection-based helpers
    ''' convert between entity lists and DataTables. No field holds state between calls: every
    ''' worker resolves its own Database and builds its own command, so calls can be made in any
    ''' order. Callers group several writes into one unit of work by passing the same DbTransaction
    ''' to each.
    ''' </summary>
    Public Class g_AllowDebitTransactionAccountHeadsDalc

        ''' <summary>
        ''' Convenience overloads pass Nothing for the transaction and String.Empty for the
        ''' connection name, and the worker reads an empty name as "use
        ''' ConfigManager.ConnectionStringName". A local id variable absorbs the identity value when
        ''' the caller has no use for it.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads)
            Dim AllowDebitTransactionAccountHeadsId As Integer = 0

            Insert(g_allowdebittransactionaccountheads, Nothing, String.Empty, AllowDebitTransactionAccountHeadsId)
        End Sub

        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal connectionStringName As String)
            Dim AllowDebitTransactionAccountHeadsId As Integer = 0

            Insert(g_allowdebittransactionaccountheads, Nothing, connectionStringName, AllowDebitTransactionAccountHeadsId)
        End Sub

        ''' <summary>
        ''' AllowDebitTransactionAccountHeadsId is ByRef so the identity generated for the new row
        ''' flows back to the caller; an insert that gets identity 42 leaves 42 in the caller's
        ''' variable.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByRef AllowDebitTransactionAccountHeadsId As Integer)
            Insert(g_allowdebittransactionaccountheads, Nothing, String.Empty, AllowDebitTransactionAccountHeadsId)
        End Sub

        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal connectionStringName As String, ByRef AllowDebitTransactionAccountHeadsId As Integer)
            Insert(g_allowdebittransactionaccountheads, Nothing, connectionStringName, AllowDebitTransactionAccountHeadsId)
        End Sub

        ''' <summary>
        ''' The transaction overloads run the insert on the transaction's connection, so the new row
        ''' becomes permanent only when the caller commits.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction, ByRef AllowDebitTransactionAccountHeadsId As Integer)
            Insert(g_allowdebittransactionaccountheads, transaction, String.Empty, AllowDebitTransactionAccountHeadsId)
        End Sub

        'Overloaded Insert method just to avoid having to pass values for returning parameters if the primary keys are not required
        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim AllowDebitTransactionAccountHeadsId As Integer = 0

            Insert(g_allowdebittransactionaccountheads, transaction, connectionStringName, AllowDebitTransactionAccountHeadsId)
        End Sub

        'Overloaded Insert method just to avoid having to pass values for returning parameters if the primary keys are not required
        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction)
            Dim AllowDebitTransactionAccountHeadsId As Integer = 0

            Insert(g_allowdebittransactionaccountheads, transaction, String.Empty, AllowDebitTransactionAccountHeadsId)
        End Sub

        ''' <summary>
        ''' Worker for every Insert overload. It builds a parameterised INSERT naming the eight data
        ''' columns, binds each property to a parameter, and runs the batch through ExecuteScalar to
        ''' read the identity of the new row back into the ByRef argument. The identity column
        ''' itself is never written; the database assigns it.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AllowDebitTransactionAccountHeadsId As Integer)
            Dim database As Database
            ' An empty or Nothing connectionStringName selects the configured default. Any other
            ' value must name a connection string known to DatabaseFactory, or creation throws
            ' before any SQL is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The statement text holds placeholders only; values never enter the SQL text and
            ' travel instead as the parameters added below.
            Dim sbInsert As New StringBuilder
            sbInsert.Append("insert into g_AllowDebitTransactionAccountHeads(")

            ' The column list and the placeholders appended below are paired by position, so a
            ' column added or reordered here needs the same change in the values list and a
            ' matching AddInParameter call.
            sbInsert.Append("[AccountHeadId], [AccountCodeType], [IsAllowed], [Tag], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")

            sbInsert.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, so the same names are used
            ' here in the SQL text and again when the values are bound.
            sbInsert.AppendFormat("{0}", database.BuildParameterName("AccountHeadId"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("AccountCodeType"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("IsAllowed"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("Tag"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("LastModifyBy"))
            sbInsert.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))

            sbInsert.Append(")")

            ' Appending scope_identity to the same batch makes ExecuteScalar return the identity
            ' produced by this insert in this scope, not one made by a trigger or another session.
            sbInsert.Append(" select scope_identity()")

            Dim dbCommand As DbCommand = database.GetSqlStringCommand(sbInsert.ToString())
            Dim objParam As Object

            ' Each unset nullable property is bound as DBNull.Value so the column receives NULL.
            ' An Integer.MinValue in an integer property is written here as that number, whereas
            ' Update turns it into NULL.
            If g_allowdebittransactionaccountheads.AccountHeadId.HasValue Then
                objParam = (g_allowdebittransactionaccountheads.AccountHeadId)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, objParam)

            If g_allowdebittransactionaccountheads.AccountCodeType.HasValue Then
                objParam = (g_allowdebittransactionaccountheads.AccountCodeType)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("AccountCodeType"), DbType.Int32, objParam)

            If g_allowdebittransactionaccountheads.IsAllowed.HasValue Then
                objParam = (g_allowdebittransactionaccountheads.IsAllowed)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("IsAllowed"), DbType.Boolean, objParam)

            ' Tag is a reference type, so Nothing rather than HasValue marks it as unset.
            If g_allowdebittransactionaccountheads.Tag IsNot Nothing Then
                objParam = (g_allowdebittransactionaccountheads.Tag)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("Tag"), DbType.String, objParam)

            If g_allowdebittransactionaccountheads.CreatedBy.HasValue Then
                objParam = (g_allowdebittransactionaccountheads.CreatedBy)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, objParam)

            ' A CreatedOn equal to DateTime.MinValue counts as unset and is stored as NULL; that
            ' value also lies before the earliest date a SQL Server datetime column accepts.
            If g_allowdebittransactionaccountheads.CreatedOn.HasValue AndAlso g_allowdebittransactionaccountheads.CreatedOn.Value <> DateTime.MinValue Then
                objParam = (g_allowdebittransactionaccountheads.CreatedOn)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, objParam)

            If g_allowdebittransactionaccountheads.LastModifyBy.HasValue Then
                objParam = (g_allowdebittransactionaccountheads.LastModifyBy)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, objParam)

            If g_allowdebittransactionaccountheads.LastModifiedOn.HasValue AndAlso g_allowdebittransactionaccountheads.LastModifiedOn.Value <> DateTime.MinValue Then
                objParam = (g_allowdebittransactionaccountheads.LastModifiedOn)
            Else
                objParam = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, objParam)

            Try
                If transaction Is Nothing Then
                    ' scope_identity yields a decimal, which CType narrows to Integer. An identity
                    ' above Integer.MaxValue would make this conversion throw after the row had
                    ' already been inserted.
                    AllowDebitTransactionAccountHeadsId = CType(database.ExecuteScalar(dbCommand), Integer)
                Else
                    AllowDebitTransactionAccountHeadsId = CType(database.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Without a transaction, the connection is closed here if the library left it
                ' open. With a transaction, the connection belongs to it and must stay open until
                ' the caller commits or rolls back.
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
        ''' Overloads with no criteria update the single row whose key is the entity's
        ''' AllowDebitTransactionAccountHeadsId; overloads with criteria use that text as the WHERE
        ''' clause instead.
        ''' </summary>
        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads) As Integer
            Dim result As Integer = Update(g_allowdebittransactionaccountheads, Nothing, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Update(g_allowdebittransactionaccountheads, Nothing, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(g_allowdebittransactionaccountheads, Nothing, transaction, connectionStringName)
            Return result
        End Function

        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal criteria As String) As Integer
            Dim result As Integer = Update(g_allowdebittransactionaccountheads, criteria, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(g_allowdebittransactionaccountheads, criteria, Nothing, connectionStringName)
            Return result
        End Function

        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Update(g_allowdebittransactionaccountheads, criteria, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Update(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sbUpdate As New StringBuilder

            If g_allowdebittransactionaccountheads.AccountHeadId.HasValue Then
                ' A comma goes in only once something has already been written, so the first SET
                ' clause has none and each later one is separated from the one before.
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("AccountHeadId = {0}", database.BuildParameterName("AccountHeadId"))
            End If
            If g_allowdebittransactionaccountheads.AccountCodeType.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("AccountCodeType = {0}", database.BuildParameterName("AccountCodeType"))
            End If
            If g_allowdebittransactionaccountheads.IsAllowed.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("IsAllowed = {0}", database.BuildParameterName("IsAllowed"))
            End If
            If g_allowdebittransactionaccountheads.Tag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("Tag = {0}", database.BuildParameterName("Tag"))
            End If
            If g_allowdebittransactionaccountheads.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, this check lets DateTime.MinValue through so that the parameter step
            ' below can turn it into NULL.
            If g_allowdebittransactionaccountheads.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If
            If g_allowdebittransactionaccountheads.LastModifyBy.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("LastModifyBy = {0}", database.BuildParameterName("LastModifyBy"))
            End If
            If g_allowdebittransactionaccountheads.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sbUpdate.ToString()) Then
                    sbUpdate.Append(", ")
                End If
                sbUpdate.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            ' With no property set there is nothing to update, so the method returns 0 without
            ' opening a connection. Callers cannot tell this apart from a WHERE clause that
            ' matched no rows.
            If sbUpdate.Length = 0 Then
                Return 0
            End If

            ' The criteria text is appended as written after "where", so it must be a complete SQL
            ' condition in the table's column names, such as "AccountHeadId = 5".
            If String.IsNullOrEmpty(criteria) Then
                sbUpdate.AppendFormat("  where  AllowDebitTransactionAccountHeadsId = {0}", database.BuildParameterName("AllowDebitTransactionAccountHeadsId"))
            Else
                sbUpdate.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted only now because the emptiness check above
            ' has to look at the SET list alone.
            sbUpdate.Insert(0, "update g_AllowDebitTransactionAccountHeads set ")

            Dim dbCommand As DbCommand = database.GetSqlStringCommand(sbUpdate.ToString())

            ' These parameter checks must mirror the SET-clause checks above exactly. A
            ' placeholder without a bound value makes the command fail, and a parameter bound
            ' without a placeholder is sent but never used.
            If g_allowdebittransactionaccountheads.AccountHeadId.HasValue Then
                ' Integer.MinValue is the sentinel for "set this column to NULL"; any other value
                ' is written as is.
                If g_allowdebittransactionaccountheads.AccountHeadId.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, g_allowdebittransactionaccountheads.AccountHeadId)
                End If
            End If
            If g_allowdebittransactionaccountheads.AccountCodeType.HasValue Then
                If g_allowdebittransactionaccountheads.AccountCodeType.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("AccountCodeType"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("AccountCodeType"), DbType.Int32, g_allowdebittransactionaccountheads.AccountCodeType)
                End If
            End If
            ' IsAllowed and Tag have no NULL sentinel, so once stored they can be changed by
            ' Update but not cleared to NULL.
            If g_allowdebittransactionaccountheads.IsAllowed.HasValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("IsAllowed"), DbType.Boolean, g_allowdebittransactionaccountheads.IsAllowed)
            End If
            If g_allowdebittransactionaccountheads.Tag IsNot Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Tag"), DbType.String, g_allowdebittransactionaccountheads.Tag)
            End If
            If g_allowdebittransactionaccountheads.CreatedBy.HasValue Then
                If g_allowdebittransactionaccountheads.CreatedBy.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, g_allowdebittransactionaccountheads.CreatedBy)
                End If
            End If
            ' DateTime.MinValue is the sentinel that clears a date column to NULL.
            If g_allowdebittransactionaccountheads.CreatedOn.HasValue Then
                If g_allowdebittransactionaccountheads.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, g_allowdebittransactionaccountheads.CreatedOn)
                End If
            End If
            If g_allowdebittransactionaccountheads.LastModifyBy.HasValue Then
                If g_allowdebittransactionaccountheads.LastModifyBy.Value = Integer.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifyBy"), DbType.Int32, g_allowdebittransactionaccountheads.LastModifyBy)
                End If
            End If
            If g_allowdebittransactionaccountheads.LastModifiedOn.HasValue Then
                If g_allowdebittransactionaccountheads.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_allowdebittransactionaccountheads.LastModifiedOn)
                End If
            End If

            'If primary key or conditions are passed then the primary key(s) will not be updated.
            If String.IsNullOrEmpty(criteria) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AllowDebitTransactionAccountHeadsId"), DbType.Int32, g_allowdebittransactionaccountheads.AllowDebitTransactionAccountHeadsId)
            End If

            ' ExecuteNonQuery returns the count of rows affected, which becomes the method's
            ' result; with criteria this can be any number.
            Try
                If transaction Is Nothing Then
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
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

        End Function

        ''' <summary>
        ''' These first three overloads delete by the entity's key, so the entity must not be
        ''' Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads) As Integer
            Dim result As Integer = Delete(g_allowdebittransactionaccountheads, Nothing, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Delete(g_allowdebittransactionaccountheads, Nothing, transaction, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(g_allowdebittransactionaccountheads, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the entity, which the worker reads only when
        ''' criteria is empty. They therefore need a non-empty criteria, because an empty one sends
        ''' the worker to the Nothing entity for its key.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return result
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Worker for all Delete overloads. It deletes the rows matching criteria when criteria is
        ''' given, otherwise the row whose key matches the entity's
        ''' AllowDebitTransactionAccountHeadsId, and returns the number of rows deleted. For
        ''' example, criteria "IsAllowed = 0" removes every row with that flag, whatever entity is
        ''' passed.
        ''' </summary>
        Public Shared Function Delete(ByVal g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sbDelete As New StringBuilder
            sbDelete.AppendFormat("delete from g_AllowDebitTransactionAccountHeads")
            If String.IsNullOrEmpty(criteria) Then
                sbDelete.AppendFormat(" where AllowDebitTransactionAccountHeadsId =  {0}", database.BuildParameterName("AllowDebitTransactionAccountHeadsId"))
            Else
                ' Criteria is spliced in verbatim and no parameters are bound in this branch, so
                ' any values must already be written into the text.
                sbDelete.AppendFormat(" where {0}", criteria)
            End If

            Dim dbCommand As DbCommand = database.GetSqlStringCommand(sbDelete.ToString())
            ' The key is bound only when the WHERE clause uses its placeholder; with criteria, the
            ' entity is not read at all.
            If String.IsNullOrEmpty(criteria) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AllowDebitTransactionAccountHeadsId"), DbType.Int32, g_allowdebittransactionaccountheads.AllowDebitTransactionAccountHeadsId)
            End If

            Try
                If transaction Is Nothing Then
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Connection handling matches Insert: the connection is closed here only when no
                ' caller transaction owns it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Reads every column of the rows matching criteria, or of all rows when criteria is empty,
        ''' and maps them to entities. No transaction is accepted, so the query always runs on a
        ''' connection of its own.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_AllowDebitTransactionAccountHeads)
            Dim sqlQuery As String = "select * from g_AllowDebitTransactionAccountHeads"
            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria text follows "where" as written, so it uses column names and SQL
                ' syntax, such as "AccountHeadId = 5 and IsAllowed = 1".
                sqlQuery += " where " & criteria
            End If

            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = database.ExecuteReader(CommandType.Text, sqlQuery)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed in Finally so it is released whether BuildList finishes or
                ' throws.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' With no criteria and no connection name, every row of the table comes back from the
        ''' default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of g_AllowDebitTransactionAccountHeads)
            Dim result As List(Of g_AllowDebitTransactionAccountHeads) = Retrieve(String.Empty, String.Empty)
            Return result
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_AllowDebitTransactionAccountHeads)
            Dim result As List(Of g_AllowDebitTransactionAccountHeads) = Retrieve(criteria, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' The key is formatted into the criteria text, so 42 gives
        ''' "AllowDebitTransactionAccountHeadsId = 42". An empty result yields Nothing; otherwise
        ''' the first entity in the list is returned.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal allowdebittransactionaccountheadsid As Integer, ByVal connectionStringName As String) As g_AllowDebitTransactionAccountHeads
            Dim g_allowdebittransactionaccountheadsList As List(Of g_AllowDebitTransactionAccountHeads) = Retrieve(String.Format("AllowDebitTransactionAccountHeadsId = {0}", allowdebittransactionaccountheadsid), connectionStringName)
            If g_allowdebittransactionaccountheadsList.Count = 0 Then
                Return Nothing
            Else
                Return g_allowdebittransactionaccountheadsList(0)
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal allowdebittransactionaccountheadsid As Integer) As g_AllowDebitTransactionAccountHeads
            Dim result As g_AllowDebitTransactionAccountHeads = RetrieveByKey(allowdebittransactionaccountheadsid, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Walks the reader forward once, creating one entity per row. Columns are looked up by
        ''' name, so the query must return all nine columns, which "select *" does while the table
        ''' keeps them. A NULL column is skipped, leaving the property at its default, which is
        ''' Nothing for the nullable properties.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_AllowDebitTransactionAccountHeads)
            Dim g_allowdebittransactionaccountheadsList As New List(Of g_AllowDebitTransactionAccountHeads)
            Dim g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads

            While dataReader.Read()
                g_allowdebittransactionaccountheads = New g_AllowDebitTransactionAccountHeads

                ' The key column is copied like the rest, so an entity built here can be passed
                ' straight to Update or Delete by key.
                If Not IsDBNull(dataReader("AllowDebitTransactionAccountHeadsId")) Then
                    g_allowdebittransactionaccountheads.AllowDebitTransactionAccountHeadsId = CType(dataReader("AllowDebitTransactionAccountHeadsId"), Integer)
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    g_allowdebittransactionaccountheads.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
                End If
                If Not IsDBNull(dataReader("AccountCodeType")) Then
                    g_allowdebittransactionaccountheads.AccountCodeType = CType(dataReader("AccountCodeType"), Integer)
                End If
                If Not IsDBNull(dataReader("IsAllowed")) Then
                    g_allowdebittransactionaccountheads.IsAllowed = CType(dataReader("IsAllowed"), Boolean)
                End If
                If Not IsDBNull(dataReader("Tag")) Then
                    g_allowdebittransactionaccountheads.Tag = CType(dataReader("Tag"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_allowdebittransactionaccountheads.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_allowdebittransactionaccountheads.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    g_allowdebittransactionaccountheads.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_allowdebittransactionaccountheads.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If

                g_allowdebittransactionaccountheadsList.Add(g_allowdebittransactionaccountheads)
            End While

            Return g_allowdebittransactionaccountheadsList
        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, for a table with no rows. For each row it copies
        ''' every public property of the entity from the column of the same name, and DBNull becomes
        ''' Nothing, which for a nullable property means no value. Column values must be of a type
        ''' the property accepts, such as an Int32 column for a Nullable(Of Integer) property.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_AllowDebitTransactionAccountHeads)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim objectList As New List(Of g_AllowDebitTransactionAccountHeads)
            ' This first instance only supplies the property list through GetType; each row gets a
            ' fresh entity below.
            Dim entity As New g_AllowDebitTransactionAccountHeads

            Dim dataRow As DataRow
            Dim properties As Reflection.PropertyInfo() = entity.GetType().GetProperties()
            Dim property_ As Reflection.PropertyInfo

            For index As Integer = 0 To dt.Rows.Count - 1
                dataRow = dt.Rows(index)
                entity = New g_AllowDebitTransactionAccountHeads
                For Each property_ In properties
                    ' The table must have a column for every property name, or this lookup throws.
                    If dataRow(property_.Name) Is DBNull.Value Then
                        property_.SetValue(entity, Nothing, Nothing)
                    Else
                        property_.SetValue(entity, dataRow(property_.Name), Nothing)
                    End If
                Next
                objectList.Add(entity)
            Next

            entity = Nothing
            properties = Nothing

            Return objectList
        End Function

        ''' <summary>
        ''' Returns Nothing for an empty list. Otherwise it builds one column per public property of
        ''' the first element's type and one row per entity, so every element is read with that same
        ''' property set.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal g_allowdebittransactionaccountheadsList As List(Of g_AllowDebitTransactionAccountHeads)) As DataTable
            If g_allowdebittransactionaccountheadsList.Count = 0 Then
                Return Nothing
            End If

            Dim properties As Reflection.PropertyInfo() = g_allowdebittransactionaccountheadsList(0).GetType().GetProperties()
            Dim dataTable_ As New DataTable()
            Dim dataRow As DataRow
            Dim g_allowdebittransactionaccountheads As g_AllowDebitTransactionAccountHeads
            Dim property_ As Reflection.PropertyInfo

            For Each property_ In properties
                If property_.PropertyType().IsGenericType() Then
                    ' DataColumn does not take Nullable types, so the underlying type is recovered
                    ' from the type name. "System.Nullable`1[System.Int32]" is cut from the "["
                    ' onwards and stripped of brackets to "System.Int32", then resolved with
                    ' Type.GetType without throwing and ignoring case.
                    dataTable_.Columns.Add(New DataColumn(property_.Name, Type.GetType(property_.PropertyType.ToString.Substring(property_.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable_.Columns.Add(New DataColumn(property_.Name, property_.PropertyType))
                End If
            Next

            ' Rows follow list order, and every row gets a value for every column.
            For Each g_allowdebittransactionaccountheads In g_allowdebittransactionaccountheadsList
                dataRow = dataTable_.NewRow()
                For Each property_ In properties
                    ' A property that returns Nothing is stored as DBNull.Value, which is how a
                    ' DataTable marks a missing value.
                    If property_.GetValue(g_allowdebittransactionaccountheads, Nothing) Is Nothing Then
                        dataRow(property_.Name) = DBNull.Value
                    Else
                        dataRow(property_.Name) = property_.GetValue(g_allowdebittransactionaccountheads, Nothing)
                    End If
                Next
                dataTable_.Rows.Add(dataRow)
            Next

            dataRow = Nothing
            properties = Nothing

            Return dataTable_
        End Function

    End Class
End Namespace
