#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the g_BankDirectorBranches table for g_BankDirectorBranches objects,
''' using Enterprise Library Database objects. Every public overload funnels into one full-argument
''' Insert, Update, Delete or Retrieve, which picks the database, builds parameterised SQL text, and
''' runs it either standalone or inside the caller's DbTransaction. BuildList, ToListOfObjects and
''' ToDataTable convert between readers, DataTables and entity lists. The class holds no state, so
''' each call creates its own Database from the given connection string name, or from
''' ConfigManager.ConnectionStringName when that name is empty.
''' </summary>
Public Class g_BankDirectorBranchesDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Uses the default connection and no transaction. The generated key is written into a local
    ''' and dropped, so callers who need the new id must use an overload with a ByRef
    ''' BankDirectorBranchId.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches)
        Dim bankdirectorbranchid As Int32 = 0
        Insert(g_bankdirectorbranches, Nothing, String.Empty, bankdirectorbranchid)
    End Sub

    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal connectionStringName As String)
        Dim bankdirectorbranchid As Int32 = 0
        Insert(g_bankdirectorbranches, Nothing, connectionStringName, bankdirectorbranchid)
    End Sub

    ''' <summary>
    ''' The new identity value comes back through the ByRef BankDirectorBranchId argument once the
    ''' four-argument Insert completes.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByRef BankDirectorBranchId As Int32)
        Insert(g_bankdirectorbranches, Nothing, String.Empty, BankDirectorBranchId)
    End Sub

    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal connectionStringName As String, ByRef BankDirectorBranchId As Int32)
        Insert(g_bankdirectorbranches, Nothing, connectionStringName, BankDirectorBranchId)
    End Sub

    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction, ByRef BankDirectorBranchId As Int32)
        Insert(g_bankdirectorbranches, transaction, String.Empty, BankDirectorBranchId)
    End Sub

    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim bankdirectorbranchid As Int32 = 0
        Insert(g_bankdirectorbranches, transaction, connectionStringName, bankdirectorbranchid)
    End Sub

    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction)
        Dim bankdirectorbranchid As Int32 = 0
        Insert(g_bankdirectorbranches, transaction, String.Empty, bankdirectorbranchid)
    End Sub

    ''' <summary>
    ''' The full Insert that every other Insert overload reaches. It writes all six non-key columns,
    ''' so none is skipped, and it reads the new key back in the same batch. A null or empty
    ''' connectionStringName selects the configured default connection. When transaction is Nothing,
    ''' the command runs on its own connection. Otherwise it joins the caller's transaction, whose
    ''' connection it leaves alone.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BankDirectorBranchId As Int32)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim insertCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into g_BankDirectorBranches(")
        sqlCommand.Append("[BankDirectorId], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("BankDirectorId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' scope_identity() returns the identity created by this insert in the current scope.
        ' ExecuteScalar therefore yields the new BankDirectorBranchId rather than a row count.
        sqlCommand.Append(" select scope_identity()")

        insertCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        Dim objvalue As Object

        ' Each nullable property without a value is sent as DBNull. Integer properties are sent as
        ' they are, even when the value is Integer.MinValue; only Update treats that value as a
        ' request for NULL.
        If g_bankdirectorbranches.BankDirectorId.HasValue Then
            objvalue = g_bankdirectorbranches.BankDirectorId
        Else
            objvalue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("BankDirectorId"), DbType.Int32, objvalue)
        If g_bankdirectorbranches.OrgElementId.HasValue Then
            objvalue = g_bankdirectorbranches.OrgElementId
        Else
            objvalue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, objvalue)
        If g_bankdirectorbranches.CreatedBy.HasValue Then
            objvalue = g_bankdirectorbranches.CreatedBy
        Else
            objvalue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objvalue)
        ' A date equal to DateTime.MinValue is stored as NULL, as is a missing date. An
        ' uninitialised DateTime therefore never reaches the column.
        If g_bankdirectorbranches.CreatedOn.HasValue AndAlso g_bankdirectorbranches.CreatedOn.Value <> DateTime.MinValue Then
            objvalue = g_bankdirectorbranches.CreatedOn
        Else
            objvalue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objvalue)
        If g_bankdirectorbranches.LastModifiedBy.HasValue Then
            objvalue = g_bankdirectorbranches.LastModifiedBy
        Else
            objvalue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objvalue)
        If g_bankdirectorbranches.LastModifiedOn.HasValue AndAlso g_bankdirectorbranches.LastModifiedOn.Value <> DateTime.MinValue Then
            objvalue = g_bankdirectorbranches.LastModifiedOn
        Else
            objvalue = DBNull.Value
        End If
        db.AddInParameter(insertCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objvalue)


        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns an Object, and the identity value is converted to Int32
                ' when it is assigned to the ByRef argument.
                BankDirectorBranchId = db.ExecuteScalar(insertCommand)
            Else
                BankDirectorBranchId = db.ExecuteScalar(insertCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it for a standalone call. A
            ' caller-supplied transaction owns its connection, so closing it here would break the
            ' caller's remaining work in that transaction.
            If (transaction Is Nothing AndAlso insertCommand.Connection IsNot Nothing) Then
                If insertCommand.Connection.State = ConnectionState.Open Then
                    insertCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates the row whose BankDirectorBranchId matches the entity's key, on the default
    ''' connection, with no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Update(g_bankdirectorbranches, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer
        rowsAffected = Update(g_bankdirectorbranches, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer
        rowsAffected = Update(g_bankdirectorbranches, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function


    ''' <summary>
    ''' With criteria, the WHERE clause is the given text instead of the key match, so one call can
    ''' update many rows. Every matched row gets the same SET values.
    ''' </summary>
    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal criteria As String) As Integer
        Dim rowsAffected As Integer
        rowsAffected = Update(g_bankdirectorbranches, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer
        rowsAffected = Update(g_bankdirectorbranches, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer
        rowsAffected = Update(g_bankdirectorbranches, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' The full Update that every other Update overload reaches. Only properties that have a value
    ''' appear in the SET list, so a property left at Nothing keeps its column unchanged. To write
    ''' NULL, set an integer property to Integer.MinValue or a date to DateTime.MinValue. Returns
    ''' the number of rows the database reports as affected.
    ''' </summary>
    Public Shared Function Update(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim updateCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        If g_bankdirectorbranches.BankDirectorId.HasValue = True Then
            ' A comma goes before a column only when the builder already holds a column. This
            ' produces lists such as "BankDirectorId = @BankDirectorId, LastModifiedOn =
            ' @LastModifiedOn" with no leading or trailing separator.
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("BankDirectorId = {0}", db.BuildParameterName("BankDirectorId"))
        End If

        If g_bankdirectorbranches.OrgElementId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If

        If g_bankdirectorbranches.CreatedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If g_bankdirectorbranches.CreatedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If g_bankdirectorbranches.LastModifiedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If g_bankdirectorbranches.LastModifiedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' When no property has a value, the SET list is empty. The method returns 0 without
        ' contacting the database, because "update ... set  where ..." would not be valid SQL.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is found by the entity's own key. The matching parameter is
        ' added further down under the same condition, so the two checks must stay in step.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  BankDirectorBranchId = {0}", db.BuildParameterName("BankDirectorBranchId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted only after the SET list is known to be non-empty. For example,
        ' BankDirectorId = 5 with every other property Nothing gives "update
        ' g_BankDirectorBranches set BankDirectorId = @BankDirectorId  where  BankDirectorBranchId
        ' = @BankDirectorBranchId" (parameter prefix as produced by BuildParameterName).
        sqlCommand.Insert(0, "update g_BankDirectorBranches set ")

        updateCommand = db.GetSqlStringCommand(sqlCommand.ToString())


        ' Parameters are added under the same HasValue conditions that built the SET list. Each
        ' placeholder in the SQL text therefore gets exactly one parameter.
        If g_bankdirectorbranches.BankDirectorId.HasValue = True Then
            ' Integer.MinValue means "set this column to NULL". For example, OrgElementId =
            ' Integer.MinValue sends DBNull for @OrgElementId, so the column is cleared rather
            ' than skipped.
            If g_bankdirectorbranches.BankDirectorId.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("BankDirectorId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("BankDirectorId"), DbType.Int32, g_bankdirectorbranches.BankDirectorId)
            End If
        End If

        If g_bankdirectorbranches.OrgElementId.HasValue = True Then
            If g_bankdirectorbranches.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_bankdirectorbranches.OrgElementId)
            End If
        End If

        If g_bankdirectorbranches.CreatedBy.HasValue = True Then
            If g_bankdirectorbranches.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_bankdirectorbranches.CreatedBy)
            End If
        End If

        If g_bankdirectorbranches.CreatedOn.HasValue = True Then
            ' DateTime.MinValue plays the same role for date columns: the column is set to NULL.
            If g_bankdirectorbranches.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_bankdirectorbranches.CreatedOn)
            End If
        End If

        If g_bankdirectorbranches.LastModifiedBy.HasValue = True Then
            If g_bankdirectorbranches.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_bankdirectorbranches.LastModifiedBy)
            End If
        End If

        If g_bankdirectorbranches.LastModifiedOn.HasValue = True Then
            If g_bankdirectorbranches.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(updateCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_bankdirectorbranches.LastModifiedOn)
            End If
        End If


        ' The key parameter is needed only for the default WHERE clause. Caller criteria are plain
        ' SQL text and are given no parameters.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(updateCommand, db.BuildParameterName("BankDirectorBranchId"), DbType.Int32, g_bankdirectorbranches.BankDirectorBranchId)
        End If

        Dim result As Integer
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(updateCommand)
            Else
                result = db.ExecuteNonQuery(updateCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection opened for this standalone call is closed; a
            ' transaction's connection stays open for the caller.
            If (transaction Is Nothing AndAlso updateCommand.Connection IsNot Nothing) Then
                If updateCommand.Connection.State = ConnectionState.Open Then
                    updateCommand.Connection.Close()
                End If
            End If
        End Try

        Return result

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the single row whose key equals the entity's BankDirectorBranchId, on the default
    ''' connection.
    ''' </summary>
    Public Shared Function Delete(ByVal g_bankdirectorbranches As g_BankDirectorBranches) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Delete(g_bankdirectorbranches, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Delete(g_bankdirectorbranches, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Delete(g_bankdirectorbranches, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' Deletes every row matching the SQL condition text. These overloads pass no entity, so they
    ''' depend on criteria being non-empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Delete(Nothing, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim rowsAffected As Integer
        rowsAffected = g_BankDirectorBranchesDalc.Delete(Nothing, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' The full Delete that every other Delete overload reaches. When criteria is empty, the entity
    ''' supplies the key, so it must not be Nothing. When criteria is given, the entity is not read
    ''' at all. Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal g_bankdirectorbranches As g_BankDirectorBranches, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from g_BankDirectorBranches")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where BankDirectorBranchId =  {0}", db.BuildParameterName("BankDirectorBranchId"))
        Else
            ' The criteria text is placed after WHERE exactly as given. For example,
            ' "BankDirectorId = 7" removes every branch row for that director.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim deleteCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The key parameter is added only in the no-criteria case, matching the placeholder
        ' written above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(deleteCommand, db.BuildParameterName("BankDirectorBranchId"), DbType.Int32, g_bankdirectorbranches.BankDirectorBranchId)
        End If

        Dim result As Integer
        Try
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(deleteCommand)
            Else
                result = db.ExecuteNonQuery(deleteCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' A standalone call closes its own connection; a caller-supplied transaction keeps its
            ' connection open.
            If (transaction Is Nothing AndAlso deleteCommand.Connection IsNot Nothing) Then
                If deleteCommand.Connection.State = ConnectionState.Open Then
                    deleteCommand.Connection.Close()
                End If
            End If
        End Try

        Return result

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' The full Retrieve that every other Retrieve overload reaches. It runs "select * from
    ''' g_BankDirectorBranches", adding " where " and the criteria text when criteria is non-empty.
    ''' An empty criteria returns the whole table. Every matched row becomes one entity, in the
    ''' order the reader returns them; no matches gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_BankDirectorBranches)

        Dim db As Database
        Dim dataReader As DbDataReader = Nothing
        Dim sqlComm As String = "select * from g_BankDirectorBranches"

        If String.IsNullOrEmpty(criteria) = False Then
            sqlComm = sqlComm & " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Try
            ' BuildList reads the reader to the end before this method returns. The reader is then
            ' closed in the Finally block, whether mapping succeeds or throws.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlComm), DbDataReader)
            Return g_BankDirectorBranchesDalc.BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing Then
                If dataReader.IsClosed = False Then dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of g_BankDirectorBranches)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_BankDirectorBranches)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria text from the key. For example, id 12 gives "BankDirectorBranchId = 12".
    ''' Returns the first match, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal bankdirectorbranchid As Int32, ByVal connectionStringName As String) As g_BankDirectorBranches

        Dim g_bankdirectorbranchesList As List(Of g_BankDirectorBranches) = _
            Retrieve(String.Format("BankDirectorBranchId = {0}", bankdirectorbranchid), connectionStringName)

        If g_bankdirectorbranchesList.Count = 0 Then
            Return Nothing
        Else
            Return g_bankdirectorbranchesList(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(ByVal bankdirectorbranchid As Int32) As g_BankDirectorBranches
        Return RetrieveByKey(bankdirectorbranchid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new entity by column name. All seven columns must be present in
    ''' the result set, or the reader's indexer throws. A DBNull column is skipped, so its property
    ''' keeps the default of a newly created entity. Each non-null value is assigned from Object and
    ''' converted to the property's type.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_BankDirectorBranches)

        Dim g_bankdirectorbranchesList As New List(Of g_BankDirectorBranches)
        Dim bankDirectorBranch As g_BankDirectorBranches

        While dataReader.Read()

            bankDirectorBranch = New g_BankDirectorBranches
            If Not IsDBNull(dataReader("BankDirectorBranchId")) = True Then bankDirectorBranch.BankDirectorBranchId = dataReader("BankDirectorBranchId")
            If Not IsDBNull(dataReader("BankDirectorId")) = True Then bankDirectorBranch.BankDirectorId = dataReader("BankDirectorId")
            If Not IsDBNull(dataReader("OrgElementId")) = True Then bankDirectorBranch.OrgElementId = dataReader("OrgElementId")
            If Not IsDBNull(dataReader("CreatedBy")) = True Then bankDirectorBranch.CreatedBy = dataReader("CreatedBy")
            If Not IsDBNull(dataReader("CreatedOn")) = True Then bankDirectorBranch.CreatedOn = dataReader("CreatedOn")
            If Not IsDBNull(dataReader("LastModifiedBy")) = True Then bankDirectorBranch.LastModifiedBy = dataReader("LastModifiedBy")
            If Not IsDBNull(dataReader("LastModifiedOn")) = True Then bankDirectorBranch.LastModifiedOn = dataReader("LastModifiedOn")

            g_bankdirectorbranchesList.Add(bankDirectorBranch)

        End While

        Return g_bankdirectorbranchesList

    End Function

    ''' <summary>
    ''' Maps a DataTable to entities through reflection on g_BankDirectorBranches' public
    ''' properties. The table needs a column named after each property, or the row indexer throws.
    ''' Each column value must fit its property's type, or SetValue throws. An empty table yields
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_BankDirectorBranches)


        If dt.Rows.Count = 0 Then
            Return Nothing
        Else

            Dim g_bankdirectorbranchesList As New List(Of g_BankDirectorBranches)
            Dim bankDirectorBranch As New g_BankDirectorBranches
            ' The property list is read once from a sample instance and reused for every row. Each
            ' row still gets its own new entity below.
            Dim props As PropertyInfo() = bankDirectorBranch.GetType.GetProperties

            Dim row As DataRow

            For i As Integer = 0 To dt.Rows.Count - 1

                row = dt.Rows(i)

                bankDirectorBranch = New g_BankDirectorBranches

                For Each mypropertyInfo As PropertyInfo In props

                    ' DBNull columns become Nothing, which leaves a nullable property with no
                    ' value.
                    If row(mypropertyInfo.Name) Is DBNull.Value Then

                        mypropertyInfo.SetValue(bankDirectorBranch, Nothing, Nothing)

                    Else

                        mypropertyInfo.SetValue(bankDirectorBranch, row(mypropertyInfo.Name), Nothing)

                    End If

                Next

                g_bankdirectorbranchesList.Add(bankDirectorBranch)

            Next

            bankDirectorBranch = Nothing
            props = Nothing

            Return g_bankdirectorbranchesList

        End If

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's runtime type, and
    ''' one row per list item. An empty list returns Nothing, because there is no item to read
    ''' property types from.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_bankdirectorbranchesList As List(Of g_BankDirectorBranches)) As DataTable

        If g_bankdirectorbranchesList.Count = 0 Then
            Return Nothing
        Else

            Dim props As PropertyInfo() = g_bankdirectorbranchesList(0).GetType.GetProperties

            Dim dt As New DataTable

            For i As Integer = 0 To props.Length - 1

                Dim prop As PropertyInfo = props(i)

                ' DataColumn cannot hold a Nullable type, so the inner type name is pulled out of
                ' the type's text form. For example, "System.Nullable`1[System.Int32]" is cut at
                ' "[" to "[System.Int32]", and the brackets are removed to leave "System.Int32".
                ' Type.GetType is called so that it returns Nothing instead of throwing, with a
                ' case-insensitive name match.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next

            Dim bankDirectorBranch As g_BankDirectorBranches
            Dim row As DataRow

            For i As Integer = 0 To g_bankdirectorbranchesList.Count - 1

                bankDirectorBranch = g_bankdirectorbranchesList(i)

                row = dt.NewRow

                For Each prop As PropertyInfo In props

                    ' A property that returns Nothing, such as a nullable with no value, is stored
                    ' as DBNull, which is how a DataRow marks an empty cell.
                    If prop.GetValue(bankDirectorBranch, Nothing) Is Nothing Then

                        row(prop.Name) = DBNull.Value

                    Else

                        row(prop.Name) = prop.GetValue(bankDirectorBranch, Nothing)

                    End If

                Next

                dt.Rows.Add(row)

            Next

            row = Nothing
            props = Nothing

            Return dt

        End If

    End Function

#End Region

End Class
End Namespace
