#Region "Namespaces..."
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data access for the rbi_Statement2 table, built on Enterprise Library's Database. Every
''' public overload passes its arguments to one full Insert, Update, Delete or Retrieve. That method
''' picks a database (the named connection string, or ConfigManager.ConnectionStringName when the
''' name is Nothing or empty), builds SQL text, and runs it on its own connection or inside a
''' DbTransaction supplied by the caller. The class keeps no state between calls. ToListOfObjects
''' and ToDataTable convert between entity lists and DataTables by reflection, without touching the
''' database.
''' </summary>
Public Class rbi_Statement2Dalc

#Region "Insert Method's..."

    ''' <summary>
    ''' Inserts a record into the rbi_Statement2 table.
    ''' </summary>
    ''' <param name="rbi_statement2">rbi_Statement2  object to insert.</param>
    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2)
        ' The generated key is written into this local and then dropped; use an overload with a
        ' ByRef StatementId to receive it.
        Dim StatementId As Integer = 0
        ' Passing Nothing for the transaction and an empty name makes the full overload run on its
        ' own connection against the default connection string.
        Insert(rbi_statement2, Nothing, String.Empty, StatementId)
    End Sub

    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByVal connectionStringName As String)
        Dim StatementId As Integer = 0
        Insert(rbi_statement2, Nothing, connectionStringName, StatementId)
    End Sub

    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByRef StatementId As Integer)
        Insert(rbi_statement2, Nothing, String.Empty, StatementId)
    End Sub

    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByVal connectionStringName As String, ByRef StatementId As Integer)
        Insert(rbi_statement2, Nothing, connectionStringName, StatementId)
    End Sub

    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction, ByRef StatementId As Integer)
        Insert(rbi_statement2, transaction, String.Empty, StatementId)
    End Sub

    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim StatementId As Integer = 0
        Insert(rbi_statement2, transaction, connectionStringName, StatementId)
    End Sub

    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction)
        Dim StatementId As Integer = 0
        Insert(rbi_statement2, transaction, String.Empty, StatementId)
    End Sub

    ''' <summary>
    ''' Full insert that every other Insert overload reaches. It inserts the seven non-key columns
    ''' and writes the new row's identity into StatementId. A Nullable without a value and a Nothing
    ''' string go in as DBNull. Unlike Update, Integer.MinValue has no special meaning here and is
    ''' stored as is. With a transaction, the command runs on that transaction's connection and the
    ''' connection is left open for the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StatementId As Integer)

        'Create a database object...
        Dim db As Database
        ' An empty or Nothing name selects the application's default connection string; Update,
        ' Delete and Retrieve repeat the same rule.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Insert SQL command...
        Dim InsertBuilder As StringBuilder = New StringBuilder

        InsertBuilder.Append("insert into rbi_Statement2(")
        InsertBuilder.Append("[BlockNo], [Caption], [ParentStatementId], [SequenceNo], [IsBold], [IsFormula], [ParamValue]")
        InsertBuilder.Append(") values( ")

        ' BuildParameterName gives each placeholder the prefix the provider expects, for example
        ' @BlockNo on SQL Server. The same call is used when adding the parameters below, so the
        ' names in the text and in the parameter list match.
        InsertBuilder.AppendFormat("{0}", db.BuildParameterName("BlockNo"))
        InsertBuilder.AppendFormat(",{0}", db.BuildParameterName("Caption"))
        InsertBuilder.AppendFormat(",{0}", db.BuildParameterName("ParentStatementId"))
        InsertBuilder.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
        InsertBuilder.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
        InsertBuilder.AppendFormat(",{0}", db.BuildParameterName("IsFormula"))
        InsertBuilder.AppendFormat(",{0}", db.BuildParameterName("ParamValue"))
        InsertBuilder.Append(")")

        ' Appending scope_identity to the same batch makes ExecuteScalar return the identity
        ' produced by this insert. CInt then converts that numeric result to Integer.
        InsertBuilder.Append(" select scope_identity()")

        Dim insertCommand As DbCommand = db.GetSqlStringCommand(InsertBuilder.ToString())

        ' One Object is reused for every parameter because a Nullable without a value has to be
        ' sent as DBNull.Value.
        Dim value As Object

        If rbi_statement2.BlockNo.HasValue Then
            value = rbi_statement2.BlockNo
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(insertCommand, db.BuildParameterName("BlockNo"), DbType.Int32, value)

        If rbi_statement2.Caption IsNot Nothing Then
            value = rbi_statement2.Caption
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(insertCommand, db.BuildParameterName("Caption"), DbType.String, value)

        If rbi_statement2.ParentStatementId.HasValue Then
            value = rbi_statement2.ParentStatementId
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(insertCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, value)

        If rbi_statement2.SequenceNo.HasValue Then
            value = rbi_statement2.SequenceNo
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(insertCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, value)

        If rbi_statement2.IsBold.HasValue Then
            value = rbi_statement2.IsBold
        Else
            value = DBNull.Value
        End If

        ' IsBold and IsFormula are Integer flags on the entity and are sent as Int32, not as
        ' Boolean.
        db.AddInParameter(insertCommand, db.BuildParameterName("IsBold"), DbType.Int32, value)

        If rbi_statement2.IsFormula.HasValue Then
            value = rbi_statement2.IsFormula
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(insertCommand, db.BuildParameterName("IsFormula"), DbType.Int32, value)

        If rbi_statement2.ParamValue IsNot Nothing Then
            value = rbi_statement2.ParamValue
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(insertCommand, db.BuildParameterName("ParamValue"), DbType.String, value)


        'Execute the query...
        Try
            ' With a transaction the insert runs on that transaction's connection, so it commits
            ' or rolls back together with the caller's other work.
            If transaction Is Nothing Then
                StatementId = CInt(db.ExecuteScalar(insertCommand))
            Else
                StatementId = CInt(db.ExecuteScalar(insertCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owned it. A connection belonging to
            ' the caller's transaction must stay open until the caller commits or rolls back.
            If transaction Is Nothing Then
                If insertCommand.Connection IsNot Nothing Then
                    If insertCommand.Connection.State = ConnectionState.Open Then
                        insertCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method's..."
    ''' <summary>
    ''' Updates a record in the rbi_Statement2 table.
    ''' </summary>
    ''' <param name="rbi_statement2">rbi_Statement2  object to update.</param>
    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2) As Integer

        ' With no criteria and no transaction, the update targets the row whose key equals
        ' rbi_statement2.StatementId.
        Return Update(rbi_statement2, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction) As Integer

        Return Update(rbi_statement2, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(rbi_statement2, Nothing, transaction, connectionStringName)

    End Function

    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2, ByVal criteria As String) As Integer

        Return Update(rbi_statement2, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(rbi_statement2, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(rbi_statement2, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Full update used by every other Update overload; it returns the number of rows affected.
    ''' Only properties holding a value (or a non-Nothing string) are written, so an unset property
    ''' keeps the stored value. For Integer properties, Integer.MinValue writes NULL. Strings have
    ''' no such marker: Nothing skips the column and an empty string stores an empty string. When
    ''' criteria is given, it replaces the key match and goes into the SQL text as written.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statement2 As rbi_Statement2, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create a database object...
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Update SQL command...
        Dim UpdateBuilder As StringBuilder = New StringBuilder

        ' Each set property adds "Column = parameter", with a comma only when the builder already
        ' holds text. Example on SQL Server: with only Caption and SequenceNo set, the builder
        ' holds "Caption = @Caption, SequenceNo = @SequenceNo".
        If rbi_statement2.BlockNo.HasValue Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("BlockNo = {0}", db.BuildParameterName("BlockNo"))
        End If

        If rbi_statement2.Caption IsNot Nothing Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
        End If

        If rbi_statement2.ParentStatementId.HasValue Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("ParentStatementId = {0}", db.BuildParameterName("ParentStatementId"))
        End If

        If rbi_statement2.SequenceNo.HasValue Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
        End If

        If rbi_statement2.IsBold.HasValue Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
        End If

        If rbi_statement2.IsFormula.HasValue Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("IsFormula = {0}", db.BuildParameterName("IsFormula"))
        End If

        If rbi_statement2.ParamValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(UpdateBuilder.ToString()) Then
                UpdateBuilder.Append(", ")
            End If
            UpdateBuilder.AppendFormat("ParamValue = {0}", db.BuildParameterName("ParamValue"))
        End If

        ' When no property is set there is nothing to change. The method returns 0 rows affected
        ' without running any command.
        If UpdateBuilder.Length = 0 Then
            Return 0
        End If

        ' Without criteria the row is matched by its key, so rbi_statement2.StatementId must be
        ' set. With criteria, the StatementId parameter is neither referenced nor added.
        If String.IsNullOrEmpty(criteria) Then
            UpdateBuilder.AppendFormat("  where  StatementId = {0}", db.BuildParameterName("StatementId"))
        Else
            UpdateBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' The statement prefix is inserted last because it can only be added once the SET list is
        ' known to be non-empty. Continuing the example: "update rbi_Statement2 set Caption =
        ' @Caption, SequenceNo = @SequenceNo  where  StatementId = @StatementId".
        UpdateBuilder.Insert(0, "update rbi_Statement2 set ")

        Dim updateCommand As DbCommand = db.GetSqlStringCommand(UpdateBuilder.ToString())

        ' Parameters are added under exactly the same conditions as the SET clauses above, so each
        ' placeholder has one matching parameter. Changing one block means changing the other.
        If rbi_statement2.BlockNo.HasValue Then
            ' Integer.MinValue marks a column to clear: the column stays in the SET clause but its
            ' parameter is DBNull. Example: BlockNo = Integer.MinValue produces "BlockNo =
            ' @BlockNo" with @BlockNo bound to NULL.
            If rbi_statement2.BlockNo.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("BlockNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("BlockNo"), DbType.Int32, rbi_statement2.BlockNo)
            End If
        End If

        ' Caption and ParamValue have no clearing marker, so Update cannot set these columns to
        ' NULL.
        If rbi_statement2.Caption IsNot Nothing Then
            db.AddInParameter(updateCommand, db.BuildParameterName("Caption"), DbType.String, rbi_statement2.Caption)
        End If

        If rbi_statement2.ParentStatementId.HasValue Then
            If rbi_statement2.ParentStatementId.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("ParentStatementId"), DbType.Int32, rbi_statement2.ParentStatementId)
            End If
        End If

        If rbi_statement2.SequenceNo.HasValue Then
            If rbi_statement2.SequenceNo.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("SequenceNo"), DbType.Int32, rbi_statement2.SequenceNo)
            End If
        End If

        If rbi_statement2.IsBold.HasValue Then
            If rbi_statement2.IsBold.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("IsBold"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("IsBold"), DbType.Int32, rbi_statement2.IsBold)
            End If
        End If

        If rbi_statement2.IsFormula.HasValue Then
            If rbi_statement2.IsFormula.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("IsFormula"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("IsFormula"), DbType.Int32, rbi_statement2.IsFormula)
            End If
        End If

        If rbi_statement2.ParamValue IsNot Nothing Then
            db.AddInParameter(updateCommand, db.BuildParameterName("ParamValue"), DbType.String, rbi_statement2.ParamValue)
        End If

        ' The key parameter pairs with the default where clause built above and is left out when
        ' caller criteria replaced that clause.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(updateCommand, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement2.StatementId)
        End If

        Dim result As Integer
        'Execute the query...
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(updateCommand)
            Else
                result = db.ExecuteNonQuery(updateCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, a connection that belongs to the caller's transaction is not closed
            ' here.
            If transaction Is Nothing Then
                If updateCommand.Connection IsNot Nothing Then
                    If updateCommand.Connection.State = ConnectionState.Open Then
                        updateCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return result

    End Function

#End Region

#Region "Delete Method's..."
    ''' <summary>
    ''' Deletes a record from the rbi_Statement2 table by its primary key.
    ''' </summary>
    ''' <param name="rbi_statement2">rbi_Statement2 object to delete.</param>
    Public Shared Function Delete(ByVal rbi_statement2 As rbi_Statement2) As Integer

        ' Deletes by key, so rbi_statement2 must not be Nothing and must carry its StatementId.
        Return Delete(rbi_statement2, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction) As Integer

        Return Delete(rbi_statement2, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal rbi_statement2 As rbi_Statement2, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(rbi_statement2, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloads that take only criteria pass Nothing for the entity. This works only because
    ''' non-empty criteria skips the key parameter, which would otherwise read StatementId from
    ''' Nothing. An empty criteria string here ends in a NullReferenceException.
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
    ''' Full delete used by every Delete overload; it returns the number of rows removed. Criteria,
    ''' when given, becomes the where clause as written, e.g. "BlockNo = 3" removes the rows whose
    ''' BlockNo is 3. Otherwise the row is matched by the entity's StatementId.
    ''' </summary>
    Public Shared Function Delete(ByVal rbi_statement2 As rbi_Statement2, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        'Create a database object...
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Create the Delete SQL command...
        Dim DeleteBuilder As StringBuilder = New StringBuilder

        DeleteBuilder.AppendFormat("delete from rbi_Statement2")

        If String.IsNullOrEmpty(criteria) Then
            ' Create the Primary Key sql clause...
            DeleteBuilder.AppendFormat(" where StatementId =  {0}", db.BuildParameterName("StatementId"))
        Else
            DeleteBuilder.AppendFormat(" where {0}", criteria)
        End If

        Dim deleteCommand As DbCommand = db.GetSqlStringCommand(DeleteBuilder.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(deleteCommand, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement2.StatementId)
        End If
        Dim result As Integer
        'Execute the query...
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(deleteCommand)
            Else
                result = db.ExecuteNonQuery(deleteCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method opened itself is closed; a transaction's connection is
            ' left to the caller.
            If transaction Is Nothing Then
                If deleteCommand.Connection IsNot Nothing Then
                    If deleteCommand.Connection.State = ConnectionState.Open Then
                        deleteCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return result

    End Function

#End Region

#Region "Retrieve Method's..."
    ''' <summary>
    ''' Selects records from the rbi_Statement2 table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.rbi_Statement2)

        'Create a database object...
        Dim db As Database
        ' Create the sql command...
        Dim sql As String = "select * from rbi_Statement2"
        ' Criteria is appended after "where" as raw SQL text, so it can be any condition the table
        ' accepts, e.g. "ParentStatementId = 5". Empty criteria returns all rows.
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        'Execute the query...
        Dim dataReader As IDataReader = Nothing
        ' The Return inside Try still runs the Finally block, so the reader is closed after
        ' BuildList has consumed its rows, and also when reading throws.
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (dataReader IsNot Nothing) AndAlso (dataReader.IsClosed = False) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows, read through the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.rbi_Statement2)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.rbi_Statement2)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria from the integer key. For example, 42 gives "select * from
    ''' rbi_Statement2 where StatementId = 42". Returns the first row read, or Nothing when no row
    ''' matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal statementid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.rbi_Statement2
        Dim rbi_statement21 As List(Of Pelravia.Bank.Model.rbi_Statement2) = Retrieve(String.Format("StatementId = {0}", statementid), connectionStringName)
        If rbi_statement21.Count = 0 Then Return Nothing
        Return rbi_statement21(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal statementid As Integer) As Pelravia.Bank.Model.rbi_Statement2
        Return RetrieveByKey(statementid, String.Empty)
    End Function

#End Region

#Region "Build a list from DataReader"

    ''' <summary>
    ''' Turns each reader row into a new entity, in the order the reader returns rows. Columns are
    ''' read by name, so all eight names must be present in the result set or the indexer throws. A
    ''' DBNull column is skipped, leaving that property as the new entity set it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.rbi_Statement2)

        Dim rbi_statement2List As New List(Of Pelravia.Bank.Model.rbi_Statement2)

        Do While dataReader.Read()

            Dim statementItem As New rbi_Statement2

            If Not IsDBNull(dataReader("StatementId")) Then
                statementItem.StatementId = CType(dataReader("StatementId"), Integer)
            End If

            If Not IsDBNull(dataReader("BlockNo")) Then
                statementItem.BlockNo = CType(dataReader("BlockNo"), Integer)
            End If

            If Not IsDBNull(dataReader("Caption")) Then
                statementItem.Caption = CType(dataReader("Caption"), String)
            End If

            If Not IsDBNull(dataReader("ParentStatementId")) Then
                statementItem.ParentStatementId = CType(dataReader("ParentStatementId"), Integer)
            End If

            If Not IsDBNull(dataReader("SequenceNo")) Then
                statementItem.SequenceNo = CType(dataReader("SequenceNo"), Integer)
            End If

            If Not IsDBNull(dataReader("IsBold")) Then
                statementItem.IsBold = CType(dataReader("IsBold"), Integer)
            End If

            If Not IsDBNull(dataReader("IsFormula")) Then
                statementItem.IsFormula = CType(dataReader("IsFormula"), Integer)
            End If

            If Not IsDBNull(dataReader("ParamValue")) Then
                statementItem.ParamValue = CType(dataReader("ParamValue"), String)
            End If

            rbi_statement2List.Add(statementItem)

        Loop

        Return rbi_statement2List

    End Function
#End Region

#Region "Converts to List Of Objects Datatable"

    ''' <summary>
    ''' Converts a DataTable to entities by reflection, without touching the database. An empty
    ''' table returns Nothing rather than an empty list. Each public property of rbi_Statement2
    ''' needs a column of the same name, or the row indexer throws. Values are assigned without
    ''' conversion, so column types must fit the property types. DBNull becomes Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rbi_Statement2)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim rbi_statement2List As New List(Of Pelravia.Bank.Model.rbi_Statement2)
            ' This instance is created only to read the property list once; each row below gets a
            ' fresh instance so rows do not share an object.
            Dim statementItem As New rbi_Statement2()

            Dim properties() As System.Reflection.PropertyInfo = statementItem.GetType().GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                dr = dt.Rows(i)

                statementItem = New rbi_Statement2()
                For Each pi As System.Reflection.PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(statementItem, Nothing, Nothing)
                    Else
                        pi.SetValue(statementItem, dr(pi.Name), Nothing)
                    End If
                Next
                rbi_statement2List.Add(statementItem)
            Next

            statementItem = Nothing
            properties = Nothing
            Return rbi_statement2List
        End If
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's runtime type,
    ''' then adds one row per item; the items are expected to share that type. An empty list returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal rbi_statement2List As List(Of rbi_Statement2)) As DataTable
        If rbi_statement2List.Count = 0 Then
            Return Nothing
        Else
            Dim properties() As System.Reflection.PropertyInfo = rbi_statement2List(0).GetType().GetProperties()
            Dim dt = New DataTable()
            Dim i As Integer = 0
            Dim dr As DataRow
            While i < properties.Length
                Dim obj = properties(i)
                ' DataColumn does not accept Nullable types, so the type name is unwrapped.
                ' Example: "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]",
                ' and removing the brackets gives "System.Int32". Type.GetType then resolves that
                ' name without throwing, ignoring case.
                If properties(i).PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(obj.Name, Type.GetType(properties(i).PropertyType.ToString().Substring(properties(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(obj.Name, properties(i).PropertyType))
                End If
                i += 1
            End While
            Dim statementItem As rbi_Statement2
            i = 0
            While i < rbi_statement2List.Count
                statementItem = rbi_statement2List(i)

                dr = dt.NewRow()

                For Each pi As System.Reflection.PropertyInfo In properties
                    ' A Nothing property value is stored as DBNull so the DataTable holds a proper
                    ' null.
                    If pi.GetValue(statementItem, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(statementItem, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End If
    End Function
#End Region

End Class
End Namespace
