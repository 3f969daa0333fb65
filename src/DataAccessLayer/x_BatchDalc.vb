Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the x_Batch table through Enterprise Library's Database
    ''' abstraction. Each operation has several static overloads that fill in defaults and pass them
    ''' to one full-parameter method. Each full method gets a Database from the given connection
    ''' string name, or from ConfigManager.ConnectionStringName when that name is empty. It then
    ''' builds parameterized SQL text and runs it either on its own or inside a DbTransaction the
    ''' caller passes in. When no transaction is passed, the method closes the command's connection
    ''' in Finally if it is still open; with a transaction, the connection is left to the caller.
    ''' Retrieve turns reader rows into x_Batch objects through BuildList, and two reflection
    ''' helpers convert between lists of x_Batch and DataTables.
    ''' </summary>
    Public Class x_BatchDalc
        ''' <summary>
        ''' Uses the default connection and no transaction. The generated key goes into a local and
        ''' is thrown away.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batch As x_Batch)

            Dim BatchId As Integer = 0
            Insert(x_batch, Nothing, String.Empty, BatchId)

        End Sub


        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByVal connectionStringName As String)

            Dim BatchId As Integer = 0
            Insert(x_batch, Nothing, connectionStringName, BatchId)

        End Sub


        ''' <summary>
        ''' Returns the new identity value through the ByRef BatchId, so the caller can use the key
        ''' of the row just inserted.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByRef BatchId As Integer)

            Insert(x_batch, Nothing, String.Empty, BatchId)

        End Sub
        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByVal connectionStringName As String, ByRef BatchId As Integer)

            Insert(x_batch, Nothing, connectionStringName, BatchId)

        End Sub
        ''' <summary>
        ''' Runs inside the caller's transaction, so the insert commits or rolls back with the
        ''' caller's other work.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction, ByRef BatchId As Integer)

            Insert(x_batch, transaction, String.Empty, BatchId)

        End Sub

        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

            Dim BatchId As Integer = 0
            Insert(x_batch, transaction, connectionStringName, BatchId)

        End Sub
        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction)

            Dim BatchId As Integer = 0
            Insert(x_batch, transaction, String.Empty, BatchId)

        End Sub


        ''' <summary>
        ''' Inserts one row with all six non-key columns and reads the new key back from
        ''' scope_identity() in the same command text. Nothing values and DateTime.MinValue dates
        ''' are sent as DBNull. Unlike Update, an Int32.MinValue integer is stored as that number.
        ''' The key is returned only through the ByRef BatchId; the BatchId property of x_batch is
        ''' not set here.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef BatchId As Integer)


            Dim db As Database
            ' An empty or Nothing name falls back to the configured default connection string
            ' name.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim val As Object
            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into x_Batch(")

            sqlCommand.Append("[BatchNumber], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")


            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix. The same call is used later
            ' in AddInParameter, so each placeholder in the text matches the parameter bound to
            ' it.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("BatchNumber"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' Appending a select makes ExecuteScalar return the identity value generated by this
            ' insert's scope, so no second round trip is needed to learn the key.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' A BatchNumber with no value is stored as NULL. Any number it holds, including
            ' Int32.MinValue, is stored unchanged.
            If x_batch.BatchNumber.HasValue = True Then
                val = x_batch.BatchNumber.Value
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.Int32, val)
            ' DateTime.MinValue counts as no date, so a default Date, for example, is stored as
            ' NULL rather than as that minimum value.
            If x_batch.TransactionDate.HasValue = True AndAlso x_batch.TransactionDate.Value <> DateTime.MinValue Then
                val = x_batch.TransactionDate.Value
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, val)
            If x_batch.CreatedBy.HasValue = True Then
                val = x_batch.CreatedBy.Value
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
            If x_batch.CreatedOn.HasValue = True AndAlso x_batch.CreatedOn.Value <> DateTime.MinValue Then
                val = x_batch.CreatedOn.Value
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
            If x_batch.LastModifiedBy.HasValue = True Then
                val = x_batch.LastModifiedBy.Value
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
            If x_batch.LastModifiedOn.HasValue = True AndAlso x_batch.LastModifiedOn.Value <> DateTime.MinValue Then
                val = x_batch.LastModifiedOn.Value
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

            Try
                ' Without a transaction the Database runs the command on a connection of its own.
                ' With one, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                    ' CInt converts the numeric result of scope_identity() to the Integer key.
                    BatchId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    BatchId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes only when this method owns the connection. A transaction's connection
                ' must stay open for the caller's later commands and the commit.
                If (transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub
        ''' <summary>
        ''' Criteria is Nothing, so the row is matched by x_batch.BatchId.
        ''' </summary>
        Public Shared Function Update(ByVal x_batch As x_Batch) As Integer

            Dim affectedRows As Integer = Update(x_batch, Nothing, Nothing, String.Empty)
            Return affectedRows

        End Function
        Public Shared Function Update(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction) As Integer

            Dim affectedRows As Integer = Update(x_batch, Nothing, transaction, String.Empty)
            Return affectedRows

        End Function
        Public Shared Function Update(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim affectedRows As Integer = Update(x_batch, Nothing, transaction, connectionStringName)
            Return affectedRows

        End Function
        ''' <summary>
        ''' Criteria is raw where-clause text that replaces the BatchId match. The SET values still
        ''' come from x_batch, so every row matching criteria gets the same values.
        ''' </summary>
        Public Shared Function Update(ByVal x_batch As x_Batch, ByVal criteria As String) As Integer

            Dim affectedRows As Integer = Update(x_batch, criteria, Nothing, String.Empty)
            Return affectedRows

        End Function
        Public Shared Function Update(ByVal x_batch As x_Batch, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Dim affectedRows As Integer = Update(x_batch, criteria, Nothing, connectionStringName)
            Return affectedRows

        End Function
        Public Shared Function Update(ByVal x_batch As x_Batch, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

            Dim affectedRows As Integer = Update(x_batch, criteria, transaction, String.Empty)
            Return affectedRows

        End Function
        ''' <summary>
        ''' Builds a partial update: only properties that have a value appear in the SET list, so a
        ''' Nothing property leaves its column unchanged. To write NULL, set Int32.MinValue for an
        ''' integer or DateTime.MinValue for a date; those values are bound as DBNull. Returns the
        ''' number of affected rows, or 0 without running any command when no property has a value.
        ''' </summary>
        Public Shared Function Update(ByVal x_batch As x_Batch, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            If x_batch.BatchNumber.HasValue = True Then
                ' A comma is added only after the first assignment, so the list never starts with
                ' one. For example, with only TransactionDate and CreatedBy set and an @ prefix,
                ' the list is "TransactionDate = @TransactionDate, CreatedBy = @CreatedBy".
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("BatchNumber = {0}", db.BuildParameterName("BatchNumber"))
            End If
            If x_batch.TransactionDate.HasValue = True Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If x_batch.CreatedBy.HasValue = True Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_batch.CreatedOn.HasValue = True Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_batch.LastModifiedBy.HasValue = True Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_batch.LastModifiedOn.HasValue = True Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' An empty SET list would make the UPDATE statement invalid, so 0 affected rows is
            ' returned before any SQL is run.
            If sqlCommand.Length = 0 Then
                Return 0
            End If
            ' BatchId is never in the SET list. With no criteria, it only selects the row to
            ' update.
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat("  where  BatchId = {0}", db.BuildParameterName("BatchId"))

            Else
                ' Criteria is appended word for word after where, so it must be valid SQL for the
                ' x_Batch table.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update x_Batch set" prefix is added at the front only once the SET list is
            ' known to be non-empty.
            sqlCommand.Insert(0, "update x_Batch set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If x_batch.BatchNumber.HasValue = True Then
                ' Int32.MinValue stands for NULL here, because a Nothing value already means
                ' "leave this column out".
                If x_batch.BatchNumber.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.Int32, x_batch.BatchNumber)
                End If
            End If
            If x_batch.TransactionDate.HasValue = True Then
                ' DateTime.MinValue likewise writes NULL for a date column that has a value.
                If x_batch.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_batch.TransactionDate)
                End If
            End If
            If x_batch.CreatedBy.HasValue = True Then
                If x_batch.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_batch.CreatedBy)
                End If
            End If
            If x_batch.CreatedOn.HasValue = True Then
                If x_batch.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_batch.CreatedOn)
                End If
            End If
            If x_batch.LastModifiedBy.HasValue = True Then
                If x_batch.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_batch.LastModifiedBy)
                End If
            End If
            If x_batch.LastModifiedOn.HasValue = True Then
                If x_batch.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_batch.LastModifiedOn)
                End If
            End If
            ' Bound only when the where text contains the BatchId placeholder. Custom criteria
            ' have no such placeholder, so binding it there would add an unused parameter.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BatchId"), DbType.Int32, x_batch.BatchId)

            End If
            Dim affectedRows As Integer

            Try
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same ownership rule as in Insert: a transaction's connection is never closed
                ' here.
                If (transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End Try

            ' Rows matched by the where clause. This is 0 when no row has the given BatchId or
            ' matches the criteria.
            Return affectedRows
        End Function
        ''' <summary>
        ''' Criteria is Nothing, so the row to delete is found by x_batch.BatchId.
        ''' </summary>
        Public Shared Function Delete(ByVal x_batch As x_Batch) As Integer

            Dim affectedRows As Integer = Delete(x_batch, Nothing, Nothing, String.Empty)
            Return affectedRows

        End Function
        Public Shared Function Delete(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction) As Integer

            Dim affectedRows As Integer = Delete(x_batch, Nothing, transaction, String.Empty)
            Return affectedRows

        End Function
        Public Shared Function Delete(ByVal x_batch As x_Batch, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim affectedRows As Integer = Delete(x_batch, Nothing, transaction, connectionStringName)
            Return affectedRows

        End Function
        ''' <summary>
        ''' Passes Nothing for x_batch, which is read only when criteria is empty. Callers of the
        ''' criteria overloads must therefore give non-empty criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return affectedRows

        End Function
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return affectedRows

        End Function


        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

            Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return affectedRows

        End Function
        ''' <summary>
        ''' Deletes either the one row whose BatchId equals x_batch.BatchId (when criteria is empty)
        ''' or every row matching the criteria text. Returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal x_batch As x_Batch, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer


            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from x_Batch")
            ' The same IsNullOrEmpty test picks the where text here and decides at the parameter
            ' step below whether to bind BatchId, so the placeholder and the parameter always come
            ' together.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where BatchId =  {0}", db.BuildParameterName("BatchId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BatchId"), DbType.Int32, x_batch.BatchId)
            End If
            Dim affectedRows As Integer
            Try
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes the connection only when no transaction was given, as in Insert and
                ' Update.
                If (transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return affectedRows

        End Function
        ''' <summary>
        ''' Selects every column. The rows are filtered by criteria appended after where, or the
        ''' whole table is returned when criteria is empty. The column set must include every name
        ''' BuildList reads.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_Batch)

            Dim sqlCommand As String = "select * from x_Batch"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand &= " where " & criteria
            End If
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' The Return value is evaluated first, so BuildList reads the reader to the end
                ' before Finally closes it.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader stays Nothing if ExecuteReader threw, so it is closed only if it was
                ' created and is still open.
                If dataReader Is Nothing = False Then
                    If dataReader.IsClosed = False Then dataReader.Close()
                End If
            End Try

        End Function

        Public Shared Function Retrieve() As List(Of x_Batch)

            Dim x_batchList As List(Of x_Batch) = Retrieve(String.Empty, String.Empty)
            Return x_batchList
        End Function
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_Batch)

            Dim x_batchList As List(Of x_Batch) = Retrieve(criteria, String.Empty)
            Return x_batchList

        End Function


        ''' <summary>
        ''' Formats the integer key into the criteria, so batchid 42 becomes "BatchId = 42". Returns
        ''' Nothing when no row matches; otherwise returns the first element of the list.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal batchid As Integer, ByVal connectionStringName As String) As x_Batch

            Dim x_batchList As List(Of x_Batch) = Retrieve(String.Format("BatchId = {0}", batchid), connectionStringName)
            If (x_batchList.Count = 0) Then
                Return Nothing
            End If
            Return x_batchList(0)
        End Function
        Public Shared Function RetrieveByKey(ByVal batchid As Integer) As x_Batch

            Dim x_batchList As x_Batch = RetrieveByKey(batchid, String.Empty)
            Return x_batchList
        End Function

        ''' <summary>
        ''' Maps each reader row to a new x_Batch by column name. A DBNull column is skipped, so
        ''' that property keeps the value a new x_Batch starts with. The reader must have all seven
        ''' named columns, because reading a missing name throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_Batch)

            Dim x_batchList As New List(Of x_Batch)
            Dim x_batch As x_Batch

            Do While dataReader.Read()
                x_batch = New x_Batch()
                ' IsDBNull is checked before CType, because converting DBNull to Integer or Date
                ' would throw.
                If IsDBNull(dataReader("BatchId")) = False Then
                    x_batch.BatchId = CType(dataReader("BatchId"), Integer)
                End If
                If IsDBNull(dataReader("BatchNumber")) = False Then
                    x_batch.BatchNumber = CType(dataReader("BatchNumber"), Integer)
                End If
                If IsDBNull(dataReader("TransactionDate")) = False Then
                    x_batch.TransactionDate = CType(dataReader("TransactionDate"), Date)
                End If
                If IsDBNull(dataReader("CreatedBy")) = False Then
                    x_batch.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If IsDBNull(dataReader("CreatedOn")) = False Then
                    x_batch.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If
                If IsDBNull(dataReader("LastModifiedBy")) = False Then
                    x_batch.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If IsDBNull(dataReader("LastModifiedOn")) = False Then
                    x_batch.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If

                x_batchList.Add(x_batch)
            Loop
            Return x_batchList

        End Function


        ''' <summary>
        ''' Fills one x_Batch per DataRow by reflection: each public property is set from the column
        ''' with the same name. The table must have a column for every property. Values are assigned
        ''' without conversion, so column types must match property types. DBNull becomes Nothing. A
        ''' table with no rows returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_Batch)

            Dim dataRow As DataRow
            Dim x_batchList As List(Of x_Batch)
            Dim x_batch As x_Batch
            Dim currentPropertyInfo As System.Reflection.PropertyInfo
            Dim propertiesInfo() As System.Reflection.PropertyInfo
            Dim rowIndex As Integer

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            x_batchList = New List(Of x_Batch)
            ' This instance only supplies the property list. Each row below gets its own new
            ' instance, so no values are shared between rows.
            x_batch = New x_Batch
            propertiesInfo = x_batch.GetType().GetProperties()


            For rowIndex = 0 To dt.Rows.Count - 1
                dataRow = dt.Rows(rowIndex)
                x_batch = New x_Batch()

                For Each currentPropertyInfo In propertiesInfo
                    ' Setting Nothing on a Nullable property leaves it without a value, which
                    ' matches the database NULL.
                    If dataRow(currentPropertyInfo.Name) Is DBNull.Value Then
                        currentPropertyInfo.SetValue(x_batch, Nothing, Nothing)
                    Else
                        currentPropertyInfo.SetValue(x_batch, dataRow(currentPropertyInfo.Name), Nothing)
                    End If
                Next

                x_batchList.Add(x_batch)

            Next
            x_batch = Nothing
            propertiesInfo = Nothing
            Return x_batchList

        End Function

        ''' <summary>
        ''' Builds one column per public property of the first item's runtime type, then one row per
        ''' item. An empty list returns Nothing, because there is no first item to read the
        ''' properties from.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_batchList As List(Of x_Batch)) As DataTable

            Dim dataRow As DataRow
            Dim dt As DataTable
            Dim rowIndex As Integer
            Dim currentPropertyInfo As System.Reflection.PropertyInfo
            Dim x_batch As x_Batch
            Dim propertiesInfo() As System.Reflection.PropertyInfo

            If x_batchList.Count = 0 Then
                Return Nothing
            End If

            propertiesInfo = x_batchList(0).GetType().GetProperties()
            dt = New DataTable()

            For rowIndex = 0 To propertiesInfo.Length - 1
                currentPropertyInfo = propertiesInfo(rowIndex)
                ' DataColumn cannot take a Nullable type, so the type argument is cut out of the
                ' type name. For example, "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32". Type.GetType is then called with throwOnError False and
                ' ignoreCase True.
                If (currentPropertyInfo.PropertyType.IsGenericType = True) Then
                    dt.Columns.Add(New System.Data.DataColumn(currentPropertyInfo.Name, System.Type.GetType(currentPropertyInfo.PropertyType.ToString().Substring(currentPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New System.Data.DataColumn(currentPropertyInfo.Name, currentPropertyInfo.PropertyType))
                End If
            Next

            For rowIndex = 0 To x_batchList.Count - 1
                x_batch = x_batchList.Item(rowIndex)
                dataRow = dt.NewRow()
                For Each currentPropertyInfo In propertiesInfo
                    ' GetValue returns Nothing for an empty Nullable, and that becomes DBNull so
                    ' the typed column accepts it.
                    If currentPropertyInfo.GetValue(x_batch, Nothing) Is Nothing Then
                        dataRow(currentPropertyInfo.Name) = DBNull.Value
                    Else
                        dataRow(currentPropertyInfo.Name) = currentPropertyInfo.GetValue(x_batch, Nothing)
                    End If
                Next
                ' NewRow only creates a row with the table's schema; the row is part of the table
                ' once Rows.Add runs.
                dt.Rows.Add(dataRow)
            Next
            dataRow = Nothing
            propertiesInfo = Nothing
            Return dt

        End Function


    End Class
End Namespace
