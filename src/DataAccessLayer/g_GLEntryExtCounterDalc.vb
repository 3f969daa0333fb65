#Region "Namespace"

Imports Pelravia.Bank.Model
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

#Region "g_GLEntryExtCounter Dao"

    ''' <summary>
    ''' Data access for the g_GLEntryExtCounter table, exposing only Shared methods, so callers
    ''' never need an instance and no state is kept between calls. Each group of overloads (Insert,
    ''' Update, Delete, Retrieve) forwards to one full overload that does the work. The full
    ''' overload builds its own Database object for every call. Any criteria string a caller passes
    ''' is pasted into the SQL text exactly as given.
    ''' </summary>
    Public Class g_GLEntryExtCounterDalc

#Region "Constructor"

        ''' <summary>
        ''' The constructor does nothing because every member is Shared. Creating an instance gives
        ''' access to no extra behaviour.
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

#Region "Methods"

#Region "Insert Methods"

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter)
            ' Uses no transaction and the default connection, and passes a literal 0 for the
            ' identity. The full overload writes the new id into that temporary value, so the
            ' caller never sees the generated GLEntryExtCounterId.
            Insert(g_glentryextcounter, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, connectionStringName As String)
            ' Same as the default insert, except the row goes to the named connection. The new
            ' identity is still discarded because a literal 0 is passed.
            Insert(g_glentryextcounter, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="GLEntryExtCounterId">Identity column value is returned in this variable.</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, ByRef GLEntryExtCounterId As Integer)
            ' The ByRef parameter is passed straight through, so the identity assigned by the full
            ' overload reaches this caller's variable.
            Insert(g_glentryextcounter, Nothing, String.Empty, GLEntryExtCounterId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="GLEntryExtCounterId">Identity column value is returned in this variable.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, connectionStringName As String, ByRef GLEntryExtCounterId As Integer)
            ' Combines a named connection with the ByRef identity. After the call,
            ' GLEntryExtCounterId holds the key of the inserted row.
            Insert(g_glentryextcounter, Nothing, connectionStringName, GLEntryExtCounterId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for inserting record.</param>
        ''' <param name="GLEntryExtCounterId">Identity column value is returned in this variable.</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction, ByRef GLEntryExtCounterId As Integer)
            ' Runs inside the caller's transaction and returns the new identity through the ByRef
            ' argument. The row is only durable once the caller commits.
            Insert(g_glentryextcounter, transaction, String.Empty, GLEntryExtCounterId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for inserting record.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction, connectionStringName As String)
            ' Runs inside the caller's transaction on a named connection, but discards the
            ' identity by passing a literal 0.
            Insert(g_glentryextcounter, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for inserting record.</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction)
            ' Transaction-only variant. The default connection name is used and the identity is
            ' discarded.
            Insert(g_glentryextcounter, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for inserting record.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <param name="GLEntryExtCounterId">Identity column value is returned in this variable.</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Sub Insert(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction, connectionStringName As String, ByRef GLEntryExtCounterId As Integer)
            ' Every call builds a fresh Database from configuration, so each insert resolves its
            ' connection settings anew.
            Dim db As Database
            ' An empty or Nothing connection name falls back to
            ' ConfigManager.ConnectionStringName. This lets all the shorter overloads pass
            ' String.Empty to mean "the default database". The same choice is repeated in Update,
            ' Delete and Retrieve.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()
            ' The column list here must stay in the same order as the twelve placeholders appended
            ' below. Values bind by position in the VALUES clause, so adding or reordering a
            ' column means changing both places. GLEntryExtCounterId is omitted because the
            ' database generates it.
            sqlQuery.Append("insert into" + " g_GLEntryExtCounter(")
            sqlQuery.Append("[OrgElementId], [ExtCounterId], [TransactionDate], [AccountHeadId], [TransactionAmount], [TransactionType], [ModeOfTransaction], [Narration], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' Placeholder names come from BuildParameterName, which adds the provider's parameter
            ' prefix. The names added with AddInParameter below must match these exactly, or
            ' execution fails with an unbound parameter.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ExtCounterId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TransactionAmount"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TransactionType"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ModeOfTransaction"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Narration"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' Appending scope_identity to the same batch makes the statement return the identity
            ' created by this INSERT as a one-row, one-column result. ExecuteScalar then reads
            ' that result. For example, if the new row gets key 57, the scalar comes back as a
            ' numeric 57 and CInt turns it into the Integer 57.
            sqlQuery.Append(" select scope_identity()")
            ' The SQL text is fixed at this point. All later work only attaches parameter values
            ' to this command.
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            Dim deterOrgElementId As Object
            ' Pattern used for every nullable field in this method: a property that is Nothing is
            ' sent as DBNull.Value, so the column is stored as NULL rather than failing the
            ' parameter binding. A non-Nothing value is sent unchanged.
            If g_glentryextcounter.OrgElementId IsNot Nothing Then
                deterOrgElementId = g_glentryextcounter.OrgElementId
            Else
                deterOrgElementId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, deterOrgElementId)
            Dim deterExtCounterId As Object
            If g_glentryextcounter.ExtCounterId IsNot Nothing Then
                deterExtCounterId = g_glentryextcounter.ExtCounterId
            Else
                deterExtCounterId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterId"), DbType.Int32, deterExtCounterId)
            Dim deterTransactionDate As Object
            ' Date columns get an extra rule. Both Nothing and DateTime.MinValue become NULL, so a
            ' model whose TransactionDate was never set (left at MinValue) still inserts a NULL
            ' date. The same rule applies to CreatedOn and LastModifiedOn below.
            If g_glentryextcounter.TransactionDate IsNot Nothing AndAlso g_glentryextcounter.TransactionDate.Value <> DateTime.MinValue Then
                deterTransactionDate = g_glentryextcounter.TransactionDate
            Else
                deterTransactionDate = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, deterTransactionDate)
            Dim deterAccountHeadId As Object
            If g_glentryextcounter.AccountHeadId IsNot Nothing Then
                deterAccountHeadId = g_glentryextcounter.AccountHeadId
            Else
                deterAccountHeadId = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, deterAccountHeadId)
            Dim deterTransactionAmount As Object
            If g_glentryextcounter.TransactionAmount IsNot Nothing Then
                deterTransactionAmount = g_glentryextcounter.TransactionAmount
            Else
                deterTransactionAmount = DBNull.Value
            End If
            ' TransactionAmount binds as DbType.Decimal. Only Nothing maps to NULL here; any
            ' numeric value, including zero, is stored as given.
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.[Decimal], deterTransactionAmount)
            Dim deterTransactionType As Object
            If g_glentryextcounter.TransactionType IsNot Nothing Then
                deterTransactionType = g_glentryextcounter.TransactionType
            Else
                deterTransactionType = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, deterTransactionType)
            Dim deterModeOfTransaction As Object
            If g_glentryextcounter.ModeOfTransaction IsNot Nothing Then
                deterModeOfTransaction = g_glentryextcounter.ModeOfTransaction
            Else
                deterModeOfTransaction = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, deterModeOfTransaction)
            Dim deterNarration As Object
            If g_glentryextcounter.Narration IsNot Nothing Then
                deterNarration = g_glentryextcounter.Narration
            Else
                deterNarration = DBNull.Value
            End If
            ' Only Nothing becomes NULL. An empty string is a real value and is stored as an empty
            ' Narration.
            db.AddInParameter(dbCommand, db.BuildParameterName("Narration"), DbType.[String], deterNarration)
            Dim deterCreatedBy As Object
            If g_glentryextcounter.CreatedBy IsNot Nothing Then
                deterCreatedBy = g_glentryextcounter.CreatedBy
            Else
                deterCreatedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, deterCreatedBy)
            Dim deterCreatedOn As Object
            ' CreatedOn follows the TransactionDate rule, so Nothing and DateTime.MinValue are
            ' both stored as NULL.
            If g_glentryextcounter.CreatedOn IsNot Nothing AndAlso g_glentryextcounter.CreatedOn.Value <> DateTime.MinValue Then
                deterCreatedOn = g_glentryextcounter.CreatedOn
            Else
                deterCreatedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, deterCreatedOn)
            Dim deterLastModifiedBy As Object
            If g_glentryextcounter.LastModifiedBy IsNot Nothing Then
                deterLastModifiedBy = g_glentryextcounter.LastModifiedBy
            Else
                deterLastModifiedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, deterLastModifiedBy)
            Dim deterLastModifiedOn As Object
            ' LastModifiedOn follows the same date rule, so Nothing and MinValue both become NULL.
            If g_glentryextcounter.LastModifiedOn IsNot Nothing AndAlso g_glentryextcounter.LastModifiedOn.Value <> DateTime.MinValue Then
                deterLastModifiedOn = g_glentryextcounter.LastModifiedOn
            Else
                deterLastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, deterLastModifiedOn)
            ' The execution path depends on whether the caller supplied a transaction. The same
            ' split appears in Update and Delete.
            Try
                ' Without a transaction, the Database object supplies and manages its own
                ' connection for this single command. With one, the command is enlisted on the
                ' transaction's connection, so it commits or rolls back with the caller's other
                ' work.
                If transaction Is Nothing Then
                    GLEntryExtCounterId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' The identity is still returned inside a transaction. It remains meaningful
                    ' only if the caller later commits.
                    GLEntryExtCounterId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Cleanup only touches the connection when no transaction was given. A
                ' transaction's connection belongs to the caller and must stay open so further
                ' commands can join before commit or rollback.
                If transaction Is Nothing Then
                    ' The check covers both a command that never got a connection and one whose
                    ' connection is already closed. Close is only called on an open connection.
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Records"

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter) As Integer
            ' Passing Nothing for criteria makes the full overload build a WHERE clause on
            ' GLEntryExtCounterId. The object must therefore carry the key of the row to change.
            Dim numRowsAffected As Integer = Update(g_glentryextcounter, Nothing, Nothing, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for updating record.</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction on the default connection.
            Dim numRowsAffected As Integer = Update(g_glentryextcounter, Nothing, transaction, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for updating record.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key-based update inside the caller's transaction on a named connection.
            Dim numRowsAffected As Integer = Update(g_glentryextcounter, Nothing, transaction, connectionStringName)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter, criteria As String) As Integer
            ' Criteria replaces the key condition entirely, so every row matching it receives the
            ' same SET values.
            Dim numRowsAffected As Integer = Update(g_glentryextcounter, criteria, Nothing, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter, criteria As String, connectionStringName As String) As Integer
            ' Criteria-based update on a named connection without a transaction.
            Dim numRowsAffected As Integer = Update(g_glentryextcounter, criteria, Nothing, connectionStringName)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="transaction">Transaction to use for updating record.</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter, criteria As String, transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction. Affected rows stay locked
            ' until the caller commits or rolls back.
            Dim numRowsAffected As Integer = Update(g_glentryextcounter, criteria, transaction, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="transaction">Transaction to use for updating record.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Update(g_glentryextcounter As g_GLEntryExtCounter, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Chooses the database exactly as Insert does: an empty name means the configured
            ' default.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            ' The SET list is built first into an empty builder. This lets the code detect
            ' "nothing to update" and prefix the UPDATE keyword at the end with Insert(0, ...).
            Dim sqlQuery As New StringBuilder()
            ' Rule for this method: a property that is Nothing is left out of the SET list, so
            ' that column keeps its current value in the database. Only properties the caller
            ' filled in are written.
            If g_glentryextcounter.OrgElementId IsNot Nothing Then
                ' A comma is added only once the builder already holds an assignment. For example,
                ' if only TransactionType and Narration are set, the list becomes "TransactionType
                ' = p1, Narration = p2" with no leading or trailing comma.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If
            If g_glentryextcounter.ExtCounterId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ExtCounterId = {0}", db.BuildParameterName("ExtCounterId"))
            End If
            If g_glentryextcounter.TransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If g_glentryextcounter.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If g_glentryextcounter.TransactionAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
            End If
            If g_glentryextcounter.TransactionType IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
            End If
            If g_glentryextcounter.ModeOfTransaction IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ModeOfTransaction = {0}", db.BuildParameterName("ModeOfTransaction"))
            End If
            If g_glentryextcounter.Narration IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Narration = {0}", db.BuildParameterName("Narration"))
            End If
            If g_glentryextcounter.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If g_glentryextcounter.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If g_glentryextcounter.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If g_glentryextcounter.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' When every property is Nothing, the method returns 0 without building a command or
            ' touching the database. This avoids running an UPDATE with an empty SET list.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' An empty criteria string ties the update to the object's own key through a
            ' parameter. The matching parameter is added further down, under the same condition.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  GLEntryExtCounterId = {0}", db.BuildParameterName("GLEntryExtCounterId"))
            Else
                ' Criteria text goes in verbatim after "where". It must be a complete SQL
                ' condition and may not refer to any parameter except those the SET list creates.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' The UPDATE prefix is inserted at the front last. For example, a Narration-only
            ' change keyed by id becomes "update g_GLEntryExtCounter set Narration = p  where
            ' GLEntryExtCounterId = k".
            sqlQuery.Insert(0, "update g_GLEntryExtCounter set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Parameters are added under the same IsNot Nothing tests as the SET list above. That
            ' keeps every placeholder in the text paired with exactly one parameter; changing one
            ' test without the other breaks execution.
            If Not g_glentryextcounter.OrgElementId Is Nothing Then
                ' Int32.MinValue works as a "clear this column" marker. The column is still in the
                ' SET list because the property is not Nothing, but its value is sent as NULL.
                ' Nothing means "leave unchanged"; MinValue means "set to NULL".
                If g_glentryextcounter.OrgElementId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_glentryextcounter.OrgElementId)
                End If
            End If
            If Not g_glentryextcounter.ExtCounterId Is Nothing Then
                If g_glentryextcounter.ExtCounterId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExtCounterId"), DbType.Int32, g_glentryextcounter.ExtCounterId)
                End If
            End If
            If Not g_glentryextcounter.TransactionDate Is Nothing Then
                ' For dates, DateTime.MinValue is the marker that writes NULL. The same applies to
                ' CreatedOn and LastModifiedOn below.
                If g_glentryextcounter.TransactionDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, g_glentryextcounter.TransactionDate)
                End If
            End If
            If Not g_glentryextcounter.AccountHeadId Is Nothing Then
                If g_glentryextcounter.AccountHeadId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_glentryextcounter.AccountHeadId)
                End If
            End If
            If Not g_glentryextcounter.TransactionAmount Is Nothing Then
                ' Decimal.MinValue is the marker that writes NULL for TransactionAmount. Any other
                ' amount, including zero, is written as given.
                If g_glentryextcounter.TransactionAmount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, g_glentryextcounter.TransactionAmount)
                End If
            End If
            If Not g_glentryextcounter.TransactionType Is Nothing Then
                If g_glentryextcounter.TransactionType = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, g_glentryextcounter.TransactionType)
                End If
            End If
            If Not g_glentryextcounter.ModeOfTransaction Is Nothing Then
                If g_glentryextcounter.ModeOfTransaction = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, g_glentryextcounter.ModeOfTransaction)
                End If
            End If
            ' Narration has no marker value. Any non-Nothing string, including an empty one, is
            ' written exactly as given.
            If Not g_glentryextcounter.Narration Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Narration"), DbType.[String], g_glentryextcounter.Narration)
            End If
            If Not g_glentryextcounter.CreatedBy Is Nothing Then
                If g_glentryextcounter.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_glentryextcounter.CreatedBy)
                End If
            End If
            If Not g_glentryextcounter.CreatedOn Is Nothing Then
                If g_glentryextcounter.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_glentryextcounter.CreatedOn)
                End If
            End If
            If Not g_glentryextcounter.LastModifiedBy Is Nothing Then
                If g_glentryextcounter.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_glentryextcounter.LastModifiedBy)
                End If
            End If
            If Not g_glentryextcounter.LastModifiedOn Is Nothing Then
                If g_glentryextcounter.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_glentryextcounter.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only for key-based updates, matching the WHERE choice
            ' above. The object's GLEntryExtCounterId must hold the target row's key; if no row
            ' has that key, the update affects 0 rows.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GLEntryExtCounterId"), DbType.Int32, g_glentryextcounter.GLEntryExtCounterId)
            End If
            Try
                Dim numRowsAffected As Integer
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows the UPDATE changed. For a
                    ' key-based update that is 1 when the row exists and 0 when it does not.
                    numRowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    numRowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return numRowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed here only when the command ran outside a
                ' caller's transaction.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Records"

        ''' <summary>
        ''' Deletes a record from the g_GLEntryExtCounter table by primary key.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(g_glentryextcounter As g_GLEntryExtCounter) As Integer
            ' Nothing criteria selects the key-based delete, so the object must be non-null and
            ' carry the key of the row to remove.
            Dim numRowsAffected As Integer = Delete(g_glentryextcounter, Nothing, Nothing, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the g_GLEntryExtCounter table by primary key.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for deleting record.</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction. It takes effect only when the
            ' caller commits.
            Dim numRowsAffected As Integer = Delete(g_glentryextcounter, Nothing, transaction, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the g_GLEntryExtCounter table by primary key.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="transaction">Transaction to use for deleting record.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(g_glentryextcounter As g_GLEntryExtCounter, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key-based delete inside the caller's transaction on a named connection.
            Dim numRowsAffected As Integer = Delete(g_glentryextcounter, Nothing, transaction, connectionStringName)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Deletes record(s) from the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(criteria As String) As Integer
            ' Passes Nothing as the object, so criteria must be non-empty. With empty criteria,
            ' the full overload would read the key from the Nothing object.
            Dim numRowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Deletes record(s) from the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            ' Criteria-based delete on a named connection without a transaction.
            Dim numRowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Deletes record(s) from the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="transaction">Transaction to use for deleting records.</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction.
            Dim numRowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return numRowsAffected
        End Function

        ''' <summary>
        ''' Deletes record(s) from the g_GLEntryExtCounter table by primary key or by criteria.
        ''' </summary>
        ''' <param name="g_glentryextcounter">g_GLEntryExtCounter object.</param>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="transaction">Transaction to use for deleting records.</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>Number of affected records.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Delete(g_glentryextcounter As g_GLEntryExtCounter, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Chooses the database exactly as Insert does: an empty name means the configured
            ' default.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from g_GLEntryExtCounter")
            ' Empty criteria means delete by the object's own key through a parameter. Otherwise
            ' the criteria text decides which rows go.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where GLEntryExtCounterId =  {0}", db.BuildParameterName("GLEntryExtCounterId"))
            Else
                ' Criteria is pasted in as written. For example, "ExtCounterId = 3" removes every
                ' row with that counter, and the method returns how many were deleted.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            Dim dbCommand As DbCommand
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' The key parameter exists only in the key-based path, mirroring the WHERE choice
            ' above. In this path the object must be non-null.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GLEntryExtCounterId"), DbType.Int32, g_glentryextcounter.GLEntryExtCounterId)
            End If
            Try
                Dim numRowsAffected As Integer
                If transaction Is Nothing Then
                    numRowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    numRowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' Returns the number of deleted rows from ExecuteNonQuery: 0 when nothing matched.
                Return numRowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when no caller transaction owns it.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Retrieves record(s) from the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <returns>List of g_GLEntryExtCounter objects.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_GLEntryExtCounter)
            ' Uses select * so every column is available to BuildList by name. BuildList reads
            ' thirteen named columns, so each of them must be present in the table.
            Dim sqlQuery As String = "select * from g_GLEntryExtCounter"
            If Not String.IsNullOrEmpty(criteria) Then
                ' Criteria is appended verbatim after "where". An empty or Nothing criteria
                ' returns every row.
                sqlQuery += " where " & criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' The reader starts as Nothing so the Finally block can tell whether ExecuteReader
            ' succeeded before trying to close it.
            Dim dataReader As IDataReader = Nothing
            Try
                ' There is no transaction overload here. Reads always run on a connection the
                ' Database object manages itself, outside any caller transaction.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' BuildList reads the reader to the end before Return completes. The Finally block
                ' therefore closes the reader only after the list is fully built.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed only if it was created and is still open. Closing it here
                ' releases the reader even when BuildList throws partway through.
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves all records from the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <returns>List of g_GLEntryExtCounter objects.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Retrieve() As List(Of g_GLEntryExtCounter)
            ' Passes empty criteria and an empty connection name, so the whole table is read from
            ' the default database.
            Dim g_glentryextcounterList As List(Of g_GLEntryExtCounter) = Retrieve(String.Empty, String.Empty)
            Return g_glentryextcounterList
        End Function

        ''' <summary>
        ''' Retrieves record(s) from the g_GLEntryExtCounter table.
        ''' </summary>
        ''' <param name="criteria">Criteria. Only submit the condition of SQL statement</param>
        ''' <returns>List of g_GLEntryExtCounter objects.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function Retrieve(criteria As String) As List(Of g_GLEntryExtCounter)
            ' Criteria-based read on the default connection.
            Dim g_glentryextcounterList As List(Of g_GLEntryExtCounter) = Retrieve(criteria, String.Empty)
            Return g_glentryextcounterList
        End Function

        ''' <summary>
        ''' Retrieves a record from the g_GLEntryExtCounter table by primary key.
        ''' </summary>
        ''' <param name="glentryextcounterid">GLEntryExtCounterId.</param>
        ''' <returns>g_GLEntryExtCounter object.</returns>
        ''' <param name="connectionStringName">Connection string name</param>
        ''' <exception cref="Exception"></exception>
        Public Shared Function RetrieveByKey(glentryextcounterid As Int32, connectionStringName As String) As g_GLEntryExtCounter
            ' The key is formatted into criteria text. Because it is an Int32, the text holds only
            ' digits and an optional minus sign. For example, key 42 produces "GLEntryExtCounterId
            ' = 42", and the query becomes "select * from g_GLEntryExtCounter where
            ' GLEntryExtCounterId = 42".
            Dim g_glentryextcounterList As List(Of g_GLEntryExtCounter) = Retrieve([String].Format("GLEntryExtCounterId = {0}", _
               glentryextcounterid), connectionStringName)
            ' Returns Nothing rather than throwing when no row has that key, so callers must test
            ' for Nothing.
            If g_glentryextcounterList.Count = 0 Then
                Return Nothing
            End If
            ' Only the first row is returned. If more than one row matched, the rest would be
            ' ignored.
            Return g_glentryextcounterList(0)
        End Function

        ''' <summary>
        ''' Retrieves a record from the g_GLEntryExtCounter table by primary key.
        ''' </summary>
        ''' <param name="glentryextcounterid">GLEntryExtCounterId.</param>
        ''' <returns>g_GLEntryExtCounter object.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function RetrieveByKey(glentryextcounterid As Int32) As g_GLEntryExtCounter
            ' Key lookup on the default connection, forwarding String.Empty as the connection
            ' name.
            Dim g_glentryextcounter As g_GLEntryExtCounter = RetrieveByKey(glentryextcounterid, String.Empty)
            Return g_glentryextcounter
        End Function

#End Region

#Region "Helper Methods"

        ''' <summary>
        ''' Generates a list of g_GLEntryExtCounter objects from the specified data reader.
        ''' </summary>
        ''' <param name="dataReader">IDataReader object.</param>
        ''' <returns>List of g_GLEntryExtCounter objects.</returns>
        ''' <exception cref="Exception"></exception>
        Private Shared Function BuildList(dataReader As IDataReader) As List(Of g_GLEntryExtCounter)
            ' Maps each row of an open reader to a new model object. This method is the only place
            ' Retrieve turns raw columns into typed properties.
            Dim g_glentryextcounterList As New List(Of g_GLEntryExtCounter)()
            Dim g_glentryextcounter As g_GLEntryExtCounter
            ' Each Read advances one row and produces exactly one object, so the list order is the
            ' order the database returned the rows.
            While dataReader.Read()
                g_glentryextcounter = New g_GLEntryExtCounter()
                ' A DBNull column is skipped, leaving that property at the value a freshly
                ' constructed object has. Non-null columns are converted with the VB conversion
                ' functions.
                If Not IsDBNull(dataReader("GLEntryExtCounterId")) Then
                    ' Columns are looked up by name. A result set missing any of these names fails
                    ' here instead of silently leaving the property empty.
                    g_glentryextcounter.GLEntryExtCounterId = CInt(dataReader("GLEntryExtCounterId"))
                End If
                If Not IsDBNull(dataReader("OrgElementId")) Then
                    g_glentryextcounter.OrgElementId = CInt(dataReader("OrgElementId"))
                End If
                If Not IsDBNull(dataReader("ExtCounterId")) Then
                    g_glentryextcounter.ExtCounterId = CInt(dataReader("ExtCounterId"))
                End If
                If Not IsDBNull(dataReader("TransactionDate")) Then
                    ' CDate converts the database date value to a DateTime for the date
                    ' properties.
                    g_glentryextcounter.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    g_glentryextcounter.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("TransactionAmount")) Then
                    ' CDec keeps TransactionAmount as a Decimal, so the stored amount is not
                    ' rounded through a floating-point type.
                    g_glentryextcounter.TransactionAmount = CDec(dataReader("TransactionAmount"))
                End If
                If Not IsDBNull(dataReader("TransactionType")) Then
                    g_glentryextcounter.TransactionType = CInt(dataReader("TransactionType"))
                End If
                If Not IsDBNull(dataReader("ModeOfTransaction")) Then
                    g_glentryextcounter.ModeOfTransaction = CInt(dataReader("ModeOfTransaction"))
                End If
                If Not IsDBNull(dataReader("Narration")) Then
                    ' CStr converts Narration. An empty string in the database stays an empty
                    ' string, and only NULL is skipped.
                    g_glentryextcounter.Narration = CStr(dataReader("Narration"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_glentryextcounter.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    g_glentryextcounter.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    g_glentryextcounter.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_glentryextcounter.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                ' The object is added after all its columns are mapped, so the list never holds a
                ' partly filled row.
                g_glentryextcounterList.Add(g_glentryextcounter)
            End While
            Return g_glentryextcounterList

        End Function

        ''' <summary>
        ''' Generates a list of g_GLEntryExtCounter objects from the specified data table.
        ''' </summary>
        ''' <param name="dt">DataTable object.</param>
        ''' <returns>List of g_GLEntryExtCounter objects.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_GLEntryExtCounter)
            ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
            ' before iterating.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim g_glentryextcounterList As New List(Of g_GLEntryExtCounter)()
                Dim g_glentryextcounter As New g_GLEntryExtCounter()
                ' The property list is read once from a template instance and reused for every
                ' row, so reflection runs only once per call.
                Dim properties As PropertyInfo() = g_glentryextcounter.[GetType]().GetProperties()
                Dim dr As DataRow
                For i As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    g_glentryextcounter = New g_GLEntryExtCounter()
                    For Each info As PropertyInfo In properties
                        ' Each public property name must exist as a column in dt, or dr(info.Name)
                        ' throws. Values are assigned without conversion, so each column's type
                        ' must fit its property. For example, an Int32 column can fill a
                        ' Nullable(Of Integer) property.
                        If dr(info.Name) Is DBNull.Value Then
                            ' A DBNull cell sets the property to Nothing, so nulls in the table
                            ' become empty properties on the object.
                            info.SetValue(g_glentryextcounter, Nothing, Nothing)
                        Else
                            info.SetValue(g_glentryextcounter, dr(info.Name), Nothing)
                        End If
                    Next
                    g_glentryextcounterList.Add(g_glentryextcounter)
                Next
                g_glentryextcounter = Nothing
                properties = Nothing
                Return g_glentryextcounterList
            End If
        End Function

        ''' <summary>
        ''' Generates a DataTable from a list of g_GLEntryExtCounter objects.
        ''' </summary>
        ''' <param name="g_glentryextcounterList">List of g_GLEntryExtCounter objects.</param>
        ''' <returns>DataTable object.</returns>
        ''' <exception cref="Exception"></exception>
        Public Shared Function ToDataTable(g_glentryextcounterList As List(Of g_GLEntryExtCounter)) As DataTable
            ' An empty list returns Nothing instead of an empty DataTable. The list itself must
            ' not be Nothing, because its Count is read first.
            If g_glentryextcounterList.Count = 0 Then
                Return Nothing
            Else
                ' Columns come from the first element's runtime type. Every later element is read
                ' through these same PropertyInfo objects, so all items must share that type.
                Dim properties As PropertyInfo() = g_glentryextcounterList(0).[GetType]().GetProperties()
                Dim datatable As New DataTable()
                Dim i As Integer = 0
                While i < properties.Length
                    Dim [property] As PropertyInfo = properties(i)
                    ' Generic properties are assumed to be Nullable wrappers, and their inner type
                    ' name is taken from the square brackets. For example,
                    ' "System.Nullable`1[System.Int32]" is cut to "[System.Int32]", the brackets
                    ' are stripped to leave "System.Int32", and the column becomes Int32.
                    If [property].PropertyType.IsGenericType Then
                        ' Type.GetType is called with False for throwOnError and True for
                        ' ignoreCase, so the extracted name is matched without regard to letter
                        ' case.
                        datatable.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic properties such as String use their declared type directly
                        ' as the column type.
                        datatable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                    i += 1
                End While
                Dim g_glentryextcounter As g_GLEntryExtCounter
                Dim dr As DataRow
                i = 0
                ' Each list item becomes one row, built by reading every property through
                ' reflection.
                While i < g_glentryextcounterList.Count
                    g_glentryextcounter = g_glentryextcounterList(i)
                    dr = datatable.NewRow()
                    For Each info As PropertyInfo In properties
                        ' A property that is Nothing is stored as DBNull.Value, the value a
                        ' DataRow uses for a missing cell.
                        If info.GetValue(g_glentryextcounter, Nothing) Is Nothing Then
                            dr(info.Name) = DBNull.Value
                        Else
                            dr(info.Name) = info.GetValue(g_glentryextcounter, Nothing)
                        End If
                    Next
                    ' The row is attached only after all its cells are set. The table's row order
                    ' follows the list order.
                    datatable.Rows.Add(dr)
                    i += 1
                End While
                dr = Nothing
                properties = Nothing
                Return datatable
            End If
        End Function

#End Region

#End Region

    End Class

#End Region

End Namespace
