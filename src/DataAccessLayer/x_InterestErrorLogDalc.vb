#Region " Namespace Imports "
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps x_InterestErrorLog objects to and from the x_InterestErrorLog table with hand-built SQL
    ''' text run through the Enterprise Library Database API. Every public overload of Insert,
    ''' Update, Delete, Retrieve and RetrieveByKey fills in defaults and forwards to one full method
    ''' per operation. Each full method resolves a Database from the given connection string name,
    ''' falling back to ConfigManager.ConnectionStringName when it is empty. It then builds
    ''' parameterised SQL, runs it alone or inside the caller's DbTransaction, and closes the
    ''' command's connection only when no transaction was given. BuildList turns a data reader into
    ''' objects, and ToListOfObjects and ToDataTable convert between lists and DataTables by
    ''' reflection over the object's properties.
    ''' </summary>
    Public Class x_InterestErrorLogDalc

#Region "Insert Method"

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog)
            ' Passing Nothing to the ByRef key parameter makes VB pass a temporary value, so the
            ' identity generated by this insert is not returned to the caller.
            Insert(x_interesterrorlog, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, connectionStringName As String)
            Insert(x_interesterrorlog, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, ByRef InterestErrorLogId As Integer)
            ' The caller's variable is passed ByRef all the way down, so after the call it holds
            ' the InterestErrorLogId the database generated.
            Insert(x_interesterrorlog, Nothing, String.Empty, InterestErrorLogId)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, connectionStringName As String, ByRef InterestErrorLogId As Integer)
            Insert(x_interesterrorlog, Nothing, connectionStringName, InterestErrorLogId)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, transaction As DbTransaction, ByRef InterestErrorLogId As Integer)
            ' With a transaction, the insert runs on the transaction's connection and takes part
            ' in its commit or rollback.
            Insert(x_interesterrorlog, transaction, String.Empty, InterestErrorLogId)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, transaction As DbTransaction, connectionStringName As String)
            Insert(x_interesterrorlog, transaction, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, transaction As DbTransaction)
            Insert(x_interesterrorlog, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a new x_InterestErrorLog object to the database.
        ''' </summary>
        Public Shared Sub Insert(x_interesterrorlog As x_InterestErrorLog, transaction As DbTransaction, connectionStringName As String, ByRef InterestErrorLogId As Integer)

            ' Both Nothing and "" count as empty here, so every overload that passes String.Empty
            ' uses the configured default connection string name.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As String

            ' The column list and the placeholder list must stay in the same order, because values
            ' bind by position in the insert. InterestErrorLogId is left out, so the database
            ' supplies it.
            Dim sql As New StringBuilder()
            sql.Append("insert into x_InterestErrorLog(")
            sql.Append("[AccountId], [OnDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            sql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("OnDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")
            ' The trailing select makes the batch return the identity created in this scope, which
            ' ExecuteScalar below reads as the new key.
            sql.Append(" select scope_identity()")

            sqlCommand = sql.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' Nullable fields with no value are sent as DBNull so the column is stored as NULL.
            ' Unlike Update, Int32.MinValue is not treated as a null marker here and is stored as
            ' is.
            Dim val_AccountId As Object
            If x_interesterrorlog.AccountId.HasValue Then
                val_AccountId = x_interesterrorlog.AccountId
            Else
                val_AccountId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, val_AccountId)

            Dim val_OnDate As Object
            ' DateTime.MinValue counts as unset, so a date that was never assigned is stored as
            ' NULL.
            If x_interesterrorlog.OnDate.HasValue AndAlso x_interesterrorlog.OnDate.Value <> DateTime.MinValue Then
                val_OnDate = x_interesterrorlog.OnDate
            Else
                val_OnDate = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OnDate"), DbType.DateTime, val_OnDate)

            Dim val_Remarks As Object
            ' Only Nothing becomes NULL; an empty Remarks string is stored as an empty string.
            If Not x_interesterrorlog.Remarks Is Nothing Then
                val_Remarks = x_interesterrorlog.Remarks
            Else
                val_Remarks = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, val_Remarks)

            Dim val_CreatedBy As Object
            If x_interesterrorlog.CreatedBy.HasValue Then
                val_CreatedBy = x_interesterrorlog.CreatedBy
            Else
                val_CreatedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val_CreatedBy)

            Dim val_CreatedOn As Object
            If x_interesterrorlog.CreatedOn.HasValue AndAlso x_interesterrorlog.CreatedOn.Value <> DateTime.MinValue Then
                val_CreatedOn = x_interesterrorlog.CreatedOn
            Else
                val_CreatedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val_CreatedOn)

            Dim val_LastModifiedBy As Object
            If x_interesterrorlog.LastModifiedBy.HasValue Then
                val_LastModifiedBy = x_interesterrorlog.LastModifiedBy
            Else
                val_LastModifiedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val_LastModifiedBy)

            Dim val_LastModifiedOn As Object
            If x_interesterrorlog.LastModifiedOn.HasValue AndAlso x_interesterrorlog.LastModifiedOn.Value <> DateTime.MinValue Then
                val_LastModifiedOn = x_interesterrorlog.LastModifiedOn
            Else
                val_LastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val_LastModifiedOn)

            ' ExecuteScalar returns the scope_identity value from the batch, and CInt converts
            ' that numeric result to the Integer key handed back through the ByRef parameter.
            Try
                If transaction Is Nothing Then
                    InterestErrorLogId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    InterestErrorLogId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' When no transaction was supplied, any connection the command still holds open is
                ' closed. A transaction's connection belongs to the caller, who must keep it open
                ' until commit or rollback.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region



#Region "Update Method"

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog) As Integer
            ' Update overloads pass Nothing for criteria, which makes the full Update target the
            ' single row whose InterestErrorLogId equals the object's key.
            Return Update(x_interesterrorlog, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal transaction As DbTransaction) As Integer
            Return Update(x_interesterrorlog, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_interesterrorlog, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal criteria As String) As Integer
            Return Update(x_interesterrorlog, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_interesterrorlog, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_interesterrorlog, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Update(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Empty names resolve to ConfigManager.ConnectionStringName, the same fallback Insert
            ' uses.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlUpdateClause As String
            Dim sqlCommand As New StringBuilder

            ' The SET list holds only fields that have a value, so unset fields keep their stored
            ' values. A comma goes before a fragment only when something is already in the
            ' builder. For example, with only AccountId and LastModifiedOn set, the list becomes
            ' "AccountId = @AccountId, LastModifiedOn = @LastModifiedOn" (SQL Server prefix).
            If x_interesterrorlog.AccountId.HasValue Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_interesterrorlog.OnDate.HasValue Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OnDate = {0}", db.BuildParameterName("OnDate"))
            End If

            If Not (x_interesterrorlog.Remarks Is Nothing) Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If x_interesterrorlog.CreatedBy.HasValue Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_interesterrorlog.CreatedOn.HasValue Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_interesterrorlog.LastModifiedBy.HasValue Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_interesterrorlog.LastModifiedOn.HasValue Then
                If String.IsNullOrEmpty(sqlCommand.ToString()) Then
                Else
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' When no field has a value there is nothing to SET, so the method returns 0 without
            ' opening a connection or touching the table.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the update is keyed on the object's InterestErrorLogId. Otherwise
            ' the criteria text is appended verbatim as the WHERE body, so it must be valid SQL
            ' for this table and may match many rows, all of which receive the same values.
            If String.IsNullOrEmpty(criteria) Then
                'Where condition
                sqlCommand.AppendFormat("  where  InterestErrorLogId = {0}", db.BuildParameterName("InterestErrorLogId"))
            Else
                'incase criteria is passed, modify the command text to add the WHERE clause
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted only now, so the emptiness checks above see
            ' nothing but the SET list.
            sqlCommand.Insert(0, "update x_InterestErrorLog set ")

            sqlUpdateClause = sqlCommand.ToString()
            dbCommand = db.GetSqlStringCommand(sqlUpdateClause)

            ' Each parameter is added under the same condition that put its fragment in the SET
            ' list, so every placeholder gets exactly one value. Int32.MinValue is the marker for
            ' "write NULL", letting a caller clear a column, since a field with no value is left
            ' out entirely.
            If x_interesterrorlog.AccountId.HasValue Then
                If x_interesterrorlog.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_interesterrorlog.AccountId)
                End If
            End If
            ' DateTime.MinValue is the date marker for writing NULL. A real date is sent as given.
            If x_interesterrorlog.OnDate.HasValue Then
                If x_interesterrorlog.OnDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OnDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OnDate"), DbType.DateTime, x_interesterrorlog.OnDate)
                End If
            End If
            ' Remarks has no null marker: any non-Nothing string, including "", is written as is.
            ' A Remarks of Nothing leaves the column unchanged.
            If Not x_interesterrorlog.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_interesterrorlog.Remarks)
            End If
            If x_interesterrorlog.CreatedBy.HasValue Then
                If x_interesterrorlog.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_interesterrorlog.CreatedBy)
                End If
            End If
            If x_interesterrorlog.CreatedOn.HasValue Then
                If x_interesterrorlog.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_interesterrorlog.CreatedOn)
                End If
            End If
            If x_interesterrorlog.LastModifiedBy.HasValue Then
                If x_interesterrorlog.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_interesterrorlog.LastModifiedBy)
                End If
            End If
            If x_interesterrorlog.LastModifiedOn.HasValue Then
                If x_interesterrorlog.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_interesterrorlog.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only on the key path; a criteria string gets no extra
            ' parameters.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestErrorLogId"), DbType.Int32, x_interesterrorlog.InterestErrorLogId)
            End If

            Dim result As Integer

            ' ExecuteNonQuery returns the number of rows the update affected, and that count is
            ' the method's result (0 when no row matched).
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
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return result

        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Delete(ByVal x_interesterrorlog As x_InterestErrorLog) As Integer
            ' These overloads delete by the object's key. The object must not be Nothing, since
            ' its InterestErrorLogId is read when criteria is empty.
            Return Delete(x_interesterrorlog, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Delete(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_interesterrorlog, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes an existing x_InterestErrorLog object.
        ''' </summary>
        Public Shared Function Delete(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_interesterrorlog, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a list of x_InterestErrorLog objects based on the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' Criteria overloads pass Nothing for the object, which is never read as long as
            ' criteria is non-empty, because the key parameter is only bound when criteria is
            ' empty.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a list of x_InterestErrorLog objects based on the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a list of x_InterestErrorLog objects based on the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a list of x_InterestErrorLog objects based on the criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal x_interesterrorlog As x_InterestErrorLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            ' Criteria is appended verbatim after "where". For example, Delete("AccountId = 7")
            ' deletes every row for that account and returns how many were removed.
            sqlCommand.AppendFormat("delete from x_InterestErrorLog")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where InterestErrorLogId =  {0}", db.BuildParameterName("InterestErrorLogId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Binds the placeholder used in the key-based WHERE clause built just above; the two
            ' checks must stay in step.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestErrorLogId"), DbType.Int32, x_interesterrorlog.InterestErrorLogId)
            End If

            Dim result As Integer
            Try
                If transaction Is Nothing Then
                    ' Returns the affected-row count. With a transaction, the delete is undone if
                    ' the caller rolls back.
                    result = db.ExecuteNonQuery(dbCommand)
                Else
                    result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function
#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Returns every row when criteria is empty. Otherwise criteria is appended verbatim as the
        ''' WHERE body, so column names in it must match the table.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_InterestErrorLog)
            Dim db As Database

            Dim query As String = "select * from x_InterestErrorLog"

            If Not String.IsNullOrEmpty(criteria) Then
                query += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim drTx As DbDataReader = Nothing
            Try
                ' BuildList reads the whole reader inside the Try, so every row is materialised
                ' before the Finally closes the reader.
                drTx = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
                Return BuildList(drTx)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader here releases it on both success and exception paths; drTx
                ' stays Nothing if ExecuteReader itself failed.
                If drTx IsNot Nothing Then
                    If Not drTx.IsClosed Then
                        drTx.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Uses no filter and the default connection, so this returns the entire table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_InterestErrorLog)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(criteria As String) As List(Of x_InterestErrorLog)
            Return Retrieve(criteria, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(interesterrorlogid As Integer, connectionStringName As String) As x_InterestErrorLog
            Dim x_interesterrorlogList As List(Of x_InterestErrorLog)

            ' The key is formatted into criteria text. For example, 42 gives "select * from
            ' x_InterestErrorLog where InterestErrorLogId = 42".
            x_interesterrorlogList = Retrieve(String.Format("InterestErrorLogId = {0}", interesterrorlogid), connectionStringName)

            ' No matching row yields Nothing rather than an exception, so callers must check for
            ' Nothing. If several rows came back, only the first would be returned.
            If x_interesterrorlogList.Count = 0 Then
                Return Nothing
            Else
                Return x_interesterrorlogList(0)
            End If
        End Function

        ''' <summary>
        ''' Uses the default connection string from ConfigManager.
        ''' </summary>
        Public Shared Function RetrieveByKey(interesterrorlogid As Integer) As x_InterestErrorLog
            Return RetrieveByKey(interesterrorlogid, String.Empty)
        End Function

        ''' <summary>
        ''' Columns are read by name, so the SELECT must include all eight of them or the reader
        ''' indexer throws. A DBNull column leaves that property at the default a new
        ''' x_InterestErrorLog gives it.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_InterestErrorLog)
            Dim x_interesterrorloglist As New List(Of x_InterestErrorLog)
            Dim x_interesterrorlog As x_InterestErrorLog
            While dataReader.Read()
                x_interesterrorlog = New x_InterestErrorLog
                If Not IsDBNull(dataReader("InterestErrorLogId")) Then
                    x_interesterrorlog.InterestErrorLogId = CType(dataReader("InterestErrorLogId"), Integer)
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    x_interesterrorlog.AccountId = CType(dataReader("AccountId"), Integer)
                End If
                If Not IsDBNull(dataReader("OnDate")) Then
                    x_interesterrorlog.OnDate = CType(dataReader("OnDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    x_interesterrorlog.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_interesterrorlog.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_interesterrorlog.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_interesterrorlog.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_interesterrorlog.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                x_interesterrorloglist.Add(x_interesterrorlog)
            End While
            Return x_interesterrorloglist
        End Function
#End Region

#Region "ToDataTable Method"
        ''' <summary>
        ''' An empty table returns Nothing, not an empty list, so callers must test for Nothing
        ''' before iterating.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_InterestErrorLog)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim x_interesterrorloglist As New List(Of x_InterestErrorLog)
            Dim x_interesterrorlog As New x_InterestErrorLog
            Dim obj As x_InterestErrorLog
            Dim objProperty As System.Reflection.PropertyInfo
            ' Properties are read once from the type and reused for every row. Every public
            ' property name must exist as a column in dt, or the DataRow indexer throws.
            Dim objPropertyList() As System.Reflection.PropertyInfo = x_interesterrorlog.[GetType]().GetProperties()


            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                obj = New x_InterestErrorLog
                For Each objProperty In objPropertyList
                    ' DBNull cells become Nothing, which leaves Nullable properties without a
                    ' value and reference properties as Nothing. Other cells are assigned
                    ' directly, so each column's type must be assignable to its property.
                    If dr(objProperty.Name) Is DBNull.Value Then
                        objProperty.SetValue(obj, Nothing, Nothing)
                    Else
                        objProperty.SetValue(obj, dr(objProperty.Name), Nothing)
                    End If

                Next
                x_interesterrorloglist.Add(obj)
            Next

            obj = Nothing
            objPropertyList = Nothing
            Return x_interesterrorloglist
        End Function

        ''' <summary>
        ''' An empty list returns Nothing. The column schema comes from the first item's runtime
        ''' type, so every item is assumed to share it.
        ''' </summary>
        Public Shared Function ToDataTable(x_interesterrorlogList As List(Of x_InterestErrorLog)) As DataTable
            If x_interesterrorlogList.Count = 0 Then
                Return Nothing
            End If
            Dim dr As DataRow
            Dim propInfo() As System.Reflection.PropertyInfo = x_interesterrorlogList(0).[GetType]().GetProperties()
            Dim table As New DataTable()
            For i As Integer = 0 To propInfo.Length - 1
                Dim objProperty As System.Reflection.PropertyInfo = propInfo(i)
                ' DataColumn cannot take a Nullable type, so the inner type name is cut from the
                ' type's string. For example, "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32", which Type.GetType resolves without throwing and ignoring case.
                If objProperty.PropertyType.IsGenericType Then
                    table.Columns.Add(New DataColumn(objProperty.Name, Type.GetType(objProperty.PropertyType.ToString().Substring(objProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn(objProperty.Name, objProperty.PropertyType))
                End If
            Next

            For i As Integer = 0 To x_interesterrorlogList.Count - 1
                Dim x_interesterrorlog As x_InterestErrorLog = x_interesterrorlogList(i)
                dr = table.NewRow()
                For j As Integer = 0 To propInfo.Length - 1
                    Dim objProperty As System.Reflection.PropertyInfo = propInfo(j)
                    ' A Nothing property value, such as an empty Nullable or a Nothing Remarks, is
                    ' stored as DBNull so the cell reads as missing.
                    If objProperty.GetValue(x_interesterrorlog, Nothing) Is Nothing Then
                        dr(objProperty.Name) = DBNull.Value
                    Else
                        dr(objProperty.Name) = objProperty.GetValue(x_interesterrorlog, Nothing)
                    End If
                Next
                ' The row joins the table only after every column is filled, in the same order as
                ' the source list.
                table.Rows.Add(dr)
            Next
            dr = Nothing
            propInfo = Nothing
            Return table
        End Function
#End Region

    End Class

End Namespace
