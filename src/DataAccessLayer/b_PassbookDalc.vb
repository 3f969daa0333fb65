Imports System.Text
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods for the b_Passbook table: insert, update, delete and select
    ''' through Enterprise Library Database objects, plus reflection-based conversion between
    ''' b_Passbook lists and DataTables. Each database method builds its own Database object from
    ''' the given connection string name, or from ConfigManager.ConnectionStringName when the name
    ''' is empty, so calls share no state with each other.
    ''' </summary>
    Public Class b_PassbookDalc
        ''' <summary>
        ''' Overloads without PassbookId pass Nothing to the ByRef Integer parameter, so VB binds it
        ''' to a temporary and the identity returned by the database is discarded; an empty
        ''' connection string name selects the configured default.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbook As b_Passbook)
            Insert(b_passbook, Nothing, String.Empty, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByVal connectionStringName As String)
            Insert(b_passbook, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' After the call, PassbookId holds the identity generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByRef PassbookId As Integer)
            Insert(b_passbook, Nothing, String.Empty, PassbookId)
        End Sub

        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByVal connectionStringName As String, ByRef PassbookId As Integer)
            Insert(b_passbook, Nothing, connectionStringName, PassbookId)
        End Sub

        ''' <summary>
        ''' Runs the insert inside the caller's transaction on the default connection string, and
        ''' returns the new identity through PassbookId.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction, ByRef PassbookId As Integer)
            Insert(b_passbook, transaction, String.Empty, PassbookId)
        End Sub

        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(b_passbook, transaction, connectionStringName, Nothing)
        End Sub

        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction)
            Insert(b_passbook, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts every column except PassbookId, which the database generates, and reads the new
        ''' key back in the same batch. Passing a transaction runs the command on that transaction's
        ''' connection and leaves it open; passing Nothing lets the Database open and manage its own
        ''' connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PassbookId As Integer)
            Dim db As Database

            ' The same rule is used by every database method here: an empty or Nothing name falls
            ' back to ConfigManager.ConnectionStringName, otherwise the given name is looked up in
            ' configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim sqlInsertCommand As New StringBuilder()

            sqlInsertCommand.Append("insert into b_Passbook(")
            sqlInsertCommand.Append("[AccountId], [LedgerId], [LastLineNo], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlInsertCommand.Append(") values( ")
            ' Placeholders come from db.BuildParameterName so their prefix matches the provider;
            ' the same names are rebuilt when the parameters are added below, so the SQL text and
            ' the parameter list must be changed together.
            sqlInsertCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LedgerId"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastLineNo"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlInsertCommand.Append(")")
            ' scope_identity() returns the identity produced by this insert in the current scope,
            ' so rows inserted elsewhere, for example by triggers, do not change it; ExecuteScalar
            ' then reads it from the single result row.
            sqlInsertCommand.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(sqlInsertCommand.ToString())
            Dim AccountId_val As Object
            Dim LedgerId_val As Object
            Dim LastLineNo_val As Object
            Dim EnteredBy_val As Object
            Dim CreatedBy_val As Object
            Dim CreatedOn_val As Object
            Dim LastModifiedBy_val As Object
            Dim LastModifiedOn_val As Object

            ' A property left as Nothing is sent as DBNull so the column is written as NULL;
            ' unlike Update, an Integer.MinValue value is written as an ordinary number here.
            If b_passbook.AccountId IsNot Nothing Then
                AccountId_val = b_passbook.AccountId
            Else
                AccountId_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, AccountId_val)
            If b_passbook.LedgerId IsNot Nothing Then
                LedgerId_val = b_passbook.LedgerId
            Else
                LedgerId_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LedgerId"), DbType.Int32, LedgerId_val)
            If b_passbook.LastLineNo IsNot Nothing Then
                LastLineNo_val = b_passbook.LastLineNo
            Else
                LastLineNo_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastLineNo"), DbType.Int32, LastLineNo_val)
            If b_passbook.EnteredBy IsNot Nothing Then
                EnteredBy_val = b_passbook.EnteredBy
            Else
                EnteredBy_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, EnteredBy_val)
            If b_passbook.CreatedBy IsNot Nothing Then
                CreatedBy_val = b_passbook.CreatedBy
            Else
                CreatedBy_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, CreatedBy_val)
            ' For dates both Nothing and DateTime.MinValue become NULL, so an unset date on a new
            ' object is stored as NULL rather than as the earliest DateTime.
            If b_passbook.CreatedOn IsNot Nothing AndAlso b_passbook.CreatedOn.Value <> DateTime.MinValue Then
                CreatedOn_val = b_passbook.CreatedOn
            Else
                CreatedOn_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOn_val)
            If b_passbook.LastModifiedBy IsNot Nothing Then
                LastModifiedBy_val = b_passbook.LastModifiedBy
            Else
                LastModifiedBy_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedBy_val)
            If b_passbook.LastModifiedOn IsNot Nothing AndAlso b_passbook.LastModifiedOn.Value <> DateTime.MinValue Then
                LastModifiedOn_val = b_passbook.LastModifiedOn
            Else
                LastModifiedOn_val = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOn_val)

            ' Either branch returns the scalar from the trailing select; the transaction form
            ' reuses the connection already attached to that transaction.
            Try
                If transaction Is Nothing Then
                    ' scope_identity() yields a decimal on SQL Server, and CType converts it to
                    ' Integer; a DBNull result cannot be converted and would raise an
                    ' InvalidCastException.
                    PassbookId = CType(db.ExecuteScalar(sqlCommand), Integer)
                Else
                    PassbookId = CType(db.ExecuteScalar(sqlCommand, transaction), Integer)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed, because a
                ' transaction's connection belongs to the caller and must stay open until it
                ' commits or rolls back.
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Update overloads that pass Nothing for criteria update the single row whose PassbookId
        ''' matches the object; each returns the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal b_passbook As b_Passbook) As Integer
            Update = Update(b_passbook, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction) As Integer
            Update = Update(b_passbook, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(b_passbook, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria the row is chosen by that predicate, and the object's PassbookId is
        ''' ignored.
        ''' </summary>
        Public Shared Function Update(ByVal b_passbook As b_Passbook, ByVal criteria As String) As Integer
            Update = Update(b_passbook, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_passbook As b_Passbook, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(b_passbook, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_passbook As b_Passbook, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(b_passbook, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a partial update: only properties that are not Nothing appear in the SET list, so
        ''' Nothing means leave the column unchanged, and Integer.MinValue or DateTime.MinValue
        ''' means write NULL. Returns the affected row count, or 0 when there is nothing to set.
        ''' </summary>
        Public Shared Function Update(ByVal b_passbook As b_Passbook, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim sqlUpdateCommand As New StringBuilder()

            ' The comma is added only when the builder already holds an item, so the first present
            ' property starts the list and each later one is separated from the previous one.
            If Not b_passbook.AccountId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If Not b_passbook.LedgerId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
            End If

            If Not b_passbook.LastLineNo Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("LastLineNo = {0}", db.BuildParameterName("LastLineNo"))
            End If

            If Not b_passbook.EnteredBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            If Not b_passbook.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If Not b_passbook.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If Not b_passbook.LastModifiedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If Not b_passbook.LastModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                    sqlUpdateCommand.Append(", ")
                End If
                sqlUpdateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When every property is Nothing the SET list is empty, and 0 is returned without
            ' opening a connection, even if criteria was supplied.
            If sqlUpdateCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria the key predicate is used; otherwise the criteria text follows
            ' "where" verbatim, must be a complete SQL predicate, and every row it matches gets
            ' the same values.
            If String.IsNullOrEmpty(criteria) Then
                sqlUpdateCommand.AppendFormat("  where  PassbookId = {0}", db.BuildParameterName("PassbookId"))
            Else
                sqlUpdateCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The "update b_Passbook set " prefix is inserted at position 0 only now, so the
            ' length test above measured only the SET list. Example: AccountId = 5, LastLineNo =
            ' Integer.MinValue, all others Nothing, no criteria gives "update b_Passbook set
            ' AccountId = @AccountId, LastLineNo = @LastLineNo  where  PassbookId = @PassbookId",
            ' with LastLineNo bound to NULL.
            sqlUpdateCommand.Insert(0, "update b_Passbook set ")

            sqlCommand = db.GetSqlStringCommand(sqlUpdateCommand.ToString())

            ' Parameters are added under exactly the same Nothing tests as the SET items, so each
            ' placeholder has one matching parameter; Integer.MinValue is the marker for NULL
            ' because Nothing already means skip the column.
            If Not b_passbook.AccountId Is Nothing Then
                If (b_passbook.AccountId = Integer.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_passbook.AccountId)
                End If
            End If

            If Not b_passbook.LedgerId Is Nothing Then
                If (b_passbook.LedgerId = Integer.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LedgerId"), DbType.Int32, b_passbook.LedgerId)
                End If
            End If

            If Not b_passbook.LastLineNo Is Nothing Then
                If (b_passbook.LastLineNo = Integer.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastLineNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastLineNo"), DbType.Int32, b_passbook.LastLineNo)
                End If
            End If

            If Not b_passbook.EnteredBy Is Nothing Then
                If (b_passbook.EnteredBy = Integer.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, b_passbook.EnteredBy)
                End If
            End If

            If Not b_passbook.CreatedBy Is Nothing Then
                If (b_passbook.CreatedBy = Integer.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_passbook.CreatedBy)
                End If
            End If

            If Not b_passbook.CreatedOn Is Nothing Then
                ' DateTime.MinValue is the NULL marker for date columns, matching how Insert
                ' treats unset dates.
                If (b_passbook.CreatedOn = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_passbook.CreatedOn)
                End If
            End If

            If Not b_passbook.LastModifiedBy Is Nothing Then
                If (b_passbook.LastModifiedBy = Integer.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_passbook.LastModifiedBy)
                End If
            End If

            If Not b_passbook.LastModifiedOn Is Nothing Then
                If (b_passbook.LastModifiedOn = DateTime.MinValue) Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_passbook.LastModifiedOn)
                End If
            End If

            ' The key parameter exists only when the key predicate was written; with criteria the
            ' object's PassbookId is never sent.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PassbookId"), DbType.Int32, b_passbook.PassbookId)
            End If

            ' ExecuteNonQuery returns the number of rows changed, which is 0 when no row matched.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, a transaction's connection is left open for the caller to finish
                ' the transaction.
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Delete overloads that take an object remove the row with that object's PassbookId; those
        ''' that take only criteria pass Nothing for the object.
        ''' </summary>
        Public Shared Function Delete(ByVal b_passbook As b_Passbook) As Integer
            Delete = Delete(b_passbook, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(b_passbook, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_passbook As b_Passbook, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(b_passbook, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes every row matched by the criteria predicate, for example "AccountId = 7" removes
        ''' all passbooks of that account.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Returns the number of rows deleted. When criteria is empty, b_passbook must not be
        ''' Nothing, because its PassbookId supplies the key parameter; when criteria is given,
        ''' b_passbook is not read at all.
        ''' </summary>
        Public Shared Function Delete(ByVal b_passbook As b_Passbook, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand

            Dim sqlDeleteCommand As New StringBuilder()

            sqlDeleteCommand.AppendFormat("delete from b_Passbook")

            If String.IsNullOrEmpty(criteria) Then
                sqlDeleteCommand.AppendFormat(" where PassbookId =  {0}", db.BuildParameterName("PassbookId"))
            Else
                ' The criteria text is placed after "where" verbatim, so it must be a valid SQL
                ' predicate and it alone decides how many rows are removed.
                sqlDeleteCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(sqlDeleteCommand.ToString())

            ' The key parameter is added under the same test that wrote the key predicate, so
            ' placeholder and parameter stay paired.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PassbookId"), DbType.Int32, b_passbook.PassbookId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' With no transaction the command's own connection is closed if it is still open;
                ' a caller's transaction connection is left open.
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects all columns of b_Passbook, optionally filtered by a raw SQL predicate appended
        ''' after "where", and maps every row through BuildList; an empty criteria returns the whole
        ''' table, and no matching rows gives an empty list rather than Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Passbook)

            Dim sqlSelectCommand As String = "select * from b_Passbook"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlSelectCommand = sqlSelectCommand + " where " + criteria
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared before the Try so the Finally can see it; it stays Nothing if ExecuteReader
            ' fails, which the Nothing test in Finally covers.
            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlSelectCommand), DbDataReader)
                ' BuildList reads the reader to its end before the Finally closes it, so the
                ' returned list no longer depends on the open reader.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of b_Passbook)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Passbook)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into a predicate, for example 42 gives "PassbookId = 42", and
        ''' returns the first matching object, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal passbookid As Integer, ByVal connectionStringName As String) As b_Passbook
            Dim b_passbookList As List(Of b_Passbook) = Retrieve(String.Format("PassbookId = {0}", passbookid), connectionStringName)

            If (b_passbookList.Count = 0) Then
                Return Nothing
            End If

            Return b_passbookList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal passbookid As Integer) As b_Passbook
            RetrieveByKey = RetrieveByKey(passbookid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each reader row to a new b_Passbook by column name. A column holding DBNull is
        ''' skipped, so that property keeps the value the new object was constructed with. Every
        ''' column named here must be present in the result set, which the select * in Retrieve
        ''' provides.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_Passbook)
            Dim b_passbookList As New List(Of b_Passbook)

            Dim b_passbook As b_Passbook

            While dataReader.Read()
                b_passbook = New b_Passbook()
                If (Not IsDBNull(dataReader("PassbookId"))) Then b_passbook.PassbookId = CType(dataReader("PassbookId"), Integer)
                If (Not IsDBNull(dataReader("AccountId"))) Then b_passbook.AccountId = CType(dataReader("AccountId"), Integer)
                If (Not IsDBNull(dataReader("LedgerId"))) Then b_passbook.LedgerId = CType(dataReader("LedgerId"), Integer)
                If (Not IsDBNull(dataReader("LastLineNo"))) Then b_passbook.LastLineNo = CType(dataReader("LastLineNo"), Integer)
                If (Not IsDBNull(dataReader("EnteredBy"))) Then b_passbook.EnteredBy = CType(dataReader("EnteredBy"), Integer)
                If (Not IsDBNull(dataReader("CreatedBy"))) Then b_passbook.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                If (Not IsDBNull(dataReader("CreatedOn"))) Then b_passbook.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then b_passbook.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then b_passbook.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                b_passbookList.Add(b_passbook)
            End While

            Return b_passbookList
        End Function

        ''' <summary>
        ''' Converts a DataTable to objects by reflection. An empty table returns Nothing rather
        ''' than an empty list, so callers must test for Nothing. Every public property of
        ''' b_Passbook needs a column with the same name, and each value is assigned without
        ''' conversion, so column types must match property types.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Passbook)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim b_passbookList As New List(Of b_Passbook)()

            Dim b_passbook As New b_Passbook()
            ' The property list is read once from a temporary instance and reused for every row.
            Dim propertyInfo As Reflection.PropertyInfo() = b_passbook.[GetType]().GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                b_passbook = New b_Passbook()
                For Each info As Reflection.PropertyInfo In propertyInfo
                    ' DBNull is mapped to Nothing, so a nullable property stays empty for a NULL
                    ' column.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(b_passbook, Nothing, Nothing)
                    Else
                        info.SetValue(b_passbook, dr(info.Name), Nothing)
                    End If
                Next
                b_passbookList.Add(b_passbook)
            Next
            b_passbook = Nothing
            propertyInfo = Nothing

            Return b_passbookList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first element's runtime
        ''' type, then one row per object. An empty list returns Nothing rather than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_passbookList As List(Of b_Passbook)) As DataTable
            If b_passbookList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfo As Reflection.PropertyInfo() = b_passbookList(0).[GetType]().GetProperties()

            Dim dt As New DataTable()
            For Each info As Reflection.PropertyInfo In propertyInfo
                ' DataColumn does not accept Nullable types, so the generic argument is extracted
                ' from the type name. Example: Nullable(Of Integer) prints as
                ' "System.Nullable`1[System.Int32]"; taking the text from "[" and stripping the
                ' brackets leaves "System.Int32", which Type.GetType resolves without throwing and
                ' ignoring case.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next
            Dim b_passbook As b_Passbook
            Dim dr As DataRow
            For Each b_passbook In b_passbookList
                dr = dt.NewRow()
                For Each info As Reflection.PropertyInfo In propertyInfo
                    ' A property that returns Nothing is stored as DBNull, the DataTable
                    ' representation of a missing value.
                    If info.GetValue(b_passbook, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(b_passbook, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            propertyInfo = Nothing

            Return dt
        End Function
    End Class
End Namespace
