Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer

    ''' <summary>
    ''' Static data-access helpers for the b_ReportStructure table. Each public method has overloads
    ''' that fill in defaults and hand off to one worker method. A Nothing transaction or an empty
    ''' connection-string name means "run on its own connection" or "use
    ''' ConfigManager.ConnectionStringName". Rows come back as Pelravia.Bank.Model.b_ReportStructure
    ''' objects, and two reflection helpers convert between lists of those objects and DataTables.
    ''' </summary>
    Public Class b_ReportStructureDalc

        ''' <summary>
        ''' Inserts with the default connection and no transaction. The literal 0 goes into the
        ''' ByRef id slot, so the generated key is not returned to the caller.
        ''' </summary>
        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure)
            Insert(b_reportstructure, Nothing, String.Empty, 0)
        End Sub

        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, connectionStringName As String)
            Insert(b_reportstructure, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Passes the caller's ReportStructureId ByRef through to the worker, so after the call the
        ''' variable holds the identity value the database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, ByRef ReportStructureId As Integer)
            Insert(b_reportstructure, Nothing, String.Empty, ReportStructureId)
        End Sub

        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, connectionStringName As String, ByRef ReportStructureId As Integer)
            Insert(b_reportstructure, Nothing, connectionStringName, ReportStructureId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction. The connection is then left open, because the
        ''' worker only closes it when no transaction was given.
        ''' </summary>
        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction, ByRef ReportStructureId As Integer)
            Insert(b_reportstructure, transaction, String.Empty, ReportStructureId)
        End Sub

        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction, connectionStringName As String)
            Insert(b_reportstructure, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction)
            Insert(b_reportstructure, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Worker for every Insert overload. It writes all ten data columns in one parameterised
        ''' INSERT and returns the new identity through ReportStructureId. ReportStructureId itself
        ''' is never inserted, so the table is expected to generate it. When transaction is
        ''' supplied, the connection-string name only chooses which Database object builds parameter
        ''' names and runs the command. The command itself runs against the transaction.
        ''' </summary>
        Public Shared Sub Insert(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction, connectionStringName As String, ByRef ReportStructureId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to the application-wide default name from
            ' ConfigManager. This same selection is repeated in Update, Delete and Retrieve.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim paramValue As Object
            ' The SQL text is assembled here while the values are bound separately below. The
            ' placeholder names built with BuildParameterName must match the names used in
            ' AddInParameter exactly, or the command fails at execution.
            Dim sqlCommand As New Text.StringBuilder
            sqlCommand.Append("insert into ")
            sqlCommand.Append("b_ReportStructure")
            sqlCommand.Append("(")
            ' The column list order must match the placeholder order appended below. The columns
            ' are bracketed here, while Update writes the same names without brackets.
            sqlCommand.Append("[ReportId], [ParentNum], [GroupTitle], [GroupTotal], [GL], [PrintOrder], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's prefix to the bare name; for the SQL Server
            ' database type this gives "@ReportId". Using it for both the text and the parameters
            ' keeps them consistent.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("ReportId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ParentNum"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GroupTitle"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GroupTotal"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GL"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrintOrder"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' A second statement in the same batch. SCOPE_IDENTITY returns the identity generated
            ' by the INSERT just above, and ExecuteScalar reads that single value as the new key.
            sqlCommand.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Every column is always bound. Nullable properties without a value and Nothing
            ' strings become DBNull, so missing model values are stored as NULL rather than being
            ' skipped.
            If b_reportstructure.ReportId.HasValue Then
                paramValue = b_reportstructure.ReportId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ReportId"), DbType.Int32, paramValue)
            If b_reportstructure.ParentNum.HasValue Then
                paramValue = b_reportstructure.ParentNum
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ParentNum"), DbType.Int32, paramValue)
            If b_reportstructure.GroupTitle IsNot Nothing Then
                paramValue = b_reportstructure.GroupTitle
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("GroupTitle"), DbType.String, paramValue)
            If b_reportstructure.GroupTotal.HasValue Then
                paramValue = b_reportstructure.GroupTotal
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("GroupTotal"), DbType.Boolean, paramValue)
            If b_reportstructure.GL IsNot Nothing Then
                paramValue = b_reportstructure.GL
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("GL"), DbType.String, paramValue)
            If b_reportstructure.PrintOrder.HasValue Then
                paramValue = b_reportstructure.PrintOrder
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PrintOrder"), DbType.Int32, paramValue)
            If b_reportstructure.CreatedBy.HasValue Then
                paramValue = b_reportstructure.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            ' Besides an empty Nullable, DateTime.MinValue is also sent as NULL for CreatedOn and
            ' LastModifiedOn. A model created with a default date therefore does not store year 1
            ' in the database. Integer columns get no such sentinel here, so Int32.MinValue would
            ' be inserted as is.
            If b_reportstructure.CreatedOn.HasValue AndAlso b_reportstructure.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = b_reportstructure.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If b_reportstructure.LastModifiedBy.HasValue Then
                paramValue = b_reportstructure.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If b_reportstructure.LastModifiedOn.HasValue AndAlso b_reportstructure.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = b_reportstructure.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            ' SCOPE_IDENTITY yields a numeric value that CInt converts to Integer. For example, a
            ' scalar of 57 becomes ReportStructureId = 57.
            Try
                If transaction Is Nothing Then
                    ReportStructureId = CInt(db.ExecuteScalar(cmd))
                Else
                    ReportStructureId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when the method runs without a transaction. A
                ' caller-supplied transaction keeps using its connection after this call, so
                ' closing it here would break the rest of that transaction.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

        ''' <summary>
        ''' Updates the row whose ReportStructureId matches the model, using the default connection
        ''' and no transaction. Returns the number of rows affected.
        ''' </summary>
        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure) As Integer
            Dim criteria As String = Nothing
            Dim tran As DbTransaction = Nothing
            Dim connection As String = String.Empty
            Update = Update(b_reportstructure, criteria, tran, connection)
        End Function

        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction) As Integer
            Dim criteria As String = Nothing
            Dim connection As String = String.Empty
            Update = Update(b_reportstructure, criteria, transaction, connection)
        End Function

        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim criteria As String = Nothing
            Update = Update(b_reportstructure, criteria, transaction, connectionStringName)
        End Function

        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, criteria As String) As Integer
            Dim tran As DbTransaction = Nothing
            Dim connection As String = String.Empty
            Update = Update(b_reportstructure, criteria, tran, connection)
        End Function

        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, criteria As String, connectionStringName As String) As Integer
            Dim tran As DbTransaction = Nothing
            Update = Update(b_reportstructure, criteria, tran, connectionStringName)
        End Function

        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, criteria As String, transaction As DbTransaction) As Integer
            Dim connection As String = String.Empty
            Update = Update(b_reportstructure, criteria, transaction, connection)
        End Function

        ''' <summary>
        ''' Worker for every Update overload. It builds a SET clause only for properties that carry
        ''' a value, so an empty Nullable or Nothing string means "leave this column unchanged". To
        ''' actually write NULL, a caller sets an integer property to Int32.MinValue or a date to
        ''' DateTime.MinValue. The string columns GroupTitle and GL cannot be set to NULL through
        ''' this method. The result is the row count from ExecuteNonQuery.
        ''' </summary>
        Public Shared Function Update(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New Text.StringBuilder

            ' Each block appends ", " only when something is already in the builder, so commas
            ' appear between assignments but never before the first. For example, with only
            ' ParentNum and PrintOrder set, the builder reads "ParentNum = @ParentNum, PrintOrder
            ' = @PrintOrder".
            If b_reportstructure.ReportId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
            End If
            If b_reportstructure.ParentNum.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ParentNum = {0}", db.BuildParameterName("ParentNum"))
            End If
            If b_reportstructure.GroupTitle IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("GroupTitle = {0}", db.BuildParameterName("GroupTitle"))
            End If
            If b_reportstructure.GroupTotal.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("GroupTotal = {0}", db.BuildParameterName("GroupTotal"))
            End If
            If b_reportstructure.GL IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("GL = {0}", db.BuildParameterName("GL"))
            End If
            If b_reportstructure.PrintOrder.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PrintOrder = {0}", db.BuildParameterName("PrintOrder"))
            End If
            If b_reportstructure.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, a DateTime.MinValue value still adds the assignment here. The
            ' parameter block below then binds DBNull, so the column is set to NULL.
            If b_reportstructure.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_reportstructure.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If b_reportstructure.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property has a value, there is nothing to set. The method returns 0 without
            ' creating a command or touching the database.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the statement targets the single row keyed by the model's
            ' ReportStructureId. Otherwise the criteria text is appended verbatim as the WHERE
            ' predicate, so it may affect any number of rows and must be valid SQL for this table.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  ReportStructureId = {0}", db.BuildParameterName("ReportStructureId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted at position 0 only after the emptiness check
            ' above. That check relies on the builder containing nothing but assignments until
            ' this point.
            sqlCommand.Insert(0, "update b_ReportStructure set ")
            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Parameters are added under the same conditions that added the matching SET
            ' assignments, so every placeholder in the text has exactly one bound value.
            ' Int32.MinValue is translated to DBNull, which makes the column NULL.
            If b_reportstructure.ReportId.HasValue Then
                If b_reportstructure.ReportId = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ReportId"), DbType.Int32, b_reportstructure.ReportId)
                End If
            End If
            If b_reportstructure.ParentNum.HasValue Then
                If b_reportstructure.ParentNum = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ParentNum"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ParentNum"), DbType.Int32, b_reportstructure.ParentNum)
                End If
            End If
            ' Strings have no sentinel: any non-Nothing value, including an empty string, is
            ' written as given.
            If b_reportstructure.GroupTitle IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupTitle"), DbType.String, b_reportstructure.GroupTitle)
            End If
            If b_reportstructure.GroupTotal.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupTotal"), DbType.Boolean, b_reportstructure.GroupTotal)
            End If
            If b_reportstructure.GL IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("GL"), DbType.String, b_reportstructure.GL)
            End If
            If b_reportstructure.PrintOrder.HasValue Then
                If b_reportstructure.PrintOrder = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PrintOrder"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PrintOrder"), DbType.Int32, b_reportstructure.PrintOrder)
                End If
            End If
            If b_reportstructure.CreatedBy.HasValue Then
                If b_reportstructure.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_reportstructure.CreatedBy)
                End If
            End If
            ' DateTime.MinValue maps to DBNull here, matching the NULL handling Insert applies to
            ' these two date columns.
            If b_reportstructure.CreatedOn.HasValue Then
                If b_reportstructure.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_reportstructure.CreatedOn)
                End If
            End If
            If b_reportstructure.LastModifiedBy.HasValue Then
                If b_reportstructure.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_reportstructure.LastModifiedBy)
                End If
            End If
            If b_reportstructure.LastModifiedOn.HasValue Then
                If b_reportstructure.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_reportstructure.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only when the key-based WHERE clause was used. When
            ' criteria is supplied, the text has no placeholder for this key, so the model's
            ' ReportStructureId is ignored.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ReportStructureId"), DbType.Int32, b_reportstructure.ReportStructureId)
            End If

            ' ExecuteNonQuery returns the affected row count. For example, a key-based update of
            ' an existing row gives 1, and one whose key matches no row gives 0.
            Try
                If transaction Is Nothing Then
                    Update = db.ExecuteNonQuery(cmd)
                Else
                    Update = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only for non-transactional calls, so a
                ' caller's transaction keeps its open connection.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row keyed by the model's ReportStructureId, using the default connection and
        ''' no transaction.
        ''' </summary>
        Public Shared Function Delete(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure) As Integer
            Dim criteria As String = Nothing
            Dim tran As DbTransaction = Nothing
            Dim connection As String = String.Empty
            Delete = Delete(b_reportstructure, criteria, tran, connection)
        End Function

        Public Shared Function Delete(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction) As Integer
            Dim criteria As String = Nothing
            Dim connection As String = String.Empty
            Delete = Delete(b_reportstructure, criteria, transaction, connection)
        End Function

        Public Shared Function Delete(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim criteria As String = Nothing
            Delete = Delete(b_reportstructure, criteria, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing for the model. This works because the worker reads
        ''' the model only when criteria is empty, so criteria must be non-empty on this path.
        ''' </summary>
        Public Shared Function Delete(criteria As String) As Integer
            Dim b_reportstructure As Pelravia.Bank.Model.b_ReportStructure = Nothing
            Dim tran As DbTransaction = Nothing
            Dim connection As String = String.Empty
            Delete = Delete(b_reportstructure, criteria, tran, connection)
        End Function

        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim b_reportstructure As Pelravia.Bank.Model.b_ReportStructure = Nothing
            Dim tran As DbTransaction = Nothing
            Delete = Delete(b_reportstructure, criteria, tran, connectionStringName)
        End Function

        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim b_reportstructure As Pelravia.Bank.Model.b_ReportStructure = Nothing
            Dim connection As String = String.Empty
            Delete = Delete(b_reportstructure, criteria, transaction, connection)
        End Function

        ''' <summary>
        ''' Worker for every Delete overload. With an empty criteria it deletes by the model's
        ''' ReportStructureId, and b_reportstructure must then be non-Nothing because its key is
        ''' read. With criteria, the text becomes the WHERE predicate and the model is not used.
        ''' Returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(b_reportstructure As Pelravia.Bank.Model.b_ReportStructure, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New Text.StringBuilder
            sqlCommand.AppendFormat("delete from b_ReportStructure")
            ' A WHERE clause is always present. Even when criteria is empty, the statement is
            ' limited to one key rather than clearing the table.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ReportStructureId =  {0}", db.BuildParameterName("ReportStructureId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            ' Bound under the same test that chose the key-based WHERE clause, keeping the
            ' placeholder and the parameter in step.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ReportStructureId"), DbType.Int32, b_reportstructure.ReportStructureId)
            End If

            Try
                If transaction Is Nothing Then
                    Delete = db.ExecuteNonQuery(cmd)
                Else
                    Delete = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes the connection only outside a transaction, for the same reason as in
                ' Insert and Update.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Worker for the Retrieve overloads. It selects every column of b_ReportStructure,
        ''' optionally filtered by criteria, and maps each row through BuildList. The result is an
        ''' empty list, not Nothing, when no rows match.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.b_ReportStructure)
            Dim sql As String = "select * from b_ReportStructure"
            ' Criteria is appended verbatim after " where ". An empty or Nothing criteria returns
            ' the whole table.
            If Not String.IsNullOrEmpty(criteria) Then
                sql &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' BuildList consumes every row before this method returns. This matters because
                ' the Finally block closes the reader, and rows cannot be read from a closed
                ' reader.
                dataReader = db.ExecuteReader(CommandType.Text, sql)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader may still be Nothing if ExecuteReader threw, which is why it is
                ' checked before IsClosed is called.
                If Not (dataReader Is Nothing) Then
                    If Not dataReader.IsClosed Then dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns all rows using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_ReportStructure)
            Dim criteria As String = Nothing
            Dim connectionStringName As String = String.Empty
            Retrieve = Retrieve(criteria, connectionStringName)
            Return Retrieve
        End Function

        Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.b_ReportStructure)
            Dim connectionStringName As String = String.Empty
            Retrieve = Retrieve(criteria, connectionStringName)
            Return Retrieve
        End Function

        ''' <summary>
        ''' Looks up one row by building the criteria "ReportStructureId = n". For example, 12 gives
        ''' "ReportStructureId = 12". Returns Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(reportstructureid As Integer, connectionStringName As String) As Pelravia.Bank.Model.b_ReportStructure
            Dim index As Integer
            ' The key is formatted from an Integer, so the criteria text can only contain digits
            ' and an optional minus sign.
            Dim b_reportstructureList As List(Of Pelravia.Bank.Model.b_ReportStructure) = Retrieve(String.Format("ReportStructureId = {0}", reportstructureid), connectionStringName)
            If b_reportstructureList.Count = 0 Then
                Return Nothing
            End If
            ' index is never assigned, so it keeps the Integer default of 0 and the first returned
            ' row is used.
            Return b_reportstructureList(index)
        End Function

        Public Shared Function RetrieveByKey(reportstructureid As Integer) As Pelravia.Bank.Model.b_ReportStructure
            Dim connectionStringName As String = String.Empty
            RetrieveByKey = RetrieveByKey(reportstructureid, connectionStringName)
            Return RetrieveByKey
        End Function

        ''' <summary>
        ''' Maps each reader row to a new model object in reader order. Columns holding DBNull are
        ''' skipped, so those properties keep the defaults the model's constructor gives them. Every
        ''' listed column must exist in the result set, since reading a missing name from the reader
        ''' throws. Values are assigned from Object and converted implicitly to each property's
        ''' type.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_ReportStructure)
            Dim b_reportstructureList As New List(Of Pelravia.Bank.Model.b_ReportStructure)
            Dim b_reportstructure As Pelravia.Bank.Model.b_ReportStructure
            While dataReader.Read()
                b_reportstructure = New Pelravia.Bank.Model.b_ReportStructure()
                ' ReportStructureId is read here even though Insert never writes it, because the
                ' database generates it and it is needed later for key-based Update and Delete.
                If Not IsDBNull(dataReader("ReportStructureId")) Then
                    b_reportstructure.ReportStructureId = dataReader("ReportStructureId")
                End If
                If Not IsDBNull(dataReader("ReportId")) Then
                    b_reportstructure.ReportId = dataReader("ReportId")
                End If
                If Not IsDBNull(dataReader("ParentNum")) Then
                    b_reportstructure.ParentNum = dataReader("ParentNum")
                End If
                If Not IsDBNull(dataReader("GroupTitle")) Then
                    b_reportstructure.GroupTitle = dataReader("GroupTitle")
                End If
                If Not IsDBNull(dataReader("GroupTotal")) Then
                    b_reportstructure.GroupTotal = dataReader("GroupTotal")
                End If
                If Not IsDBNull(dataReader("GL")) Then
                    b_reportstructure.GL = dataReader("GL")
                End If
                If Not IsDBNull(dataReader("PrintOrder")) Then
                    b_reportstructure.PrintOrder = dataReader("PrintOrder")
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_reportstructure.CreatedBy = dataReader("CreatedBy")
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_reportstructure.CreatedOn = dataReader("CreatedOn")
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_reportstructure.LastModifiedBy = dataReader("LastModifiedBy")
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_reportstructure.LastModifiedOn = dataReader("LastModifiedOn")
                End If
                b_reportstructureList.Add(b_reportstructure)
            End While
            Return b_reportstructureList
        End Function

        ''' <summary>
        ''' Builds model objects from a DataTable by reflection, matching each public property of
        ''' b_ReportStructure to a column with the same name. Returns Nothing, not an empty list,
        ''' when the table has no rows. Every property must have a matching column, because looking
        ''' up a missing column name on a DataRow throws.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_ReportStructure)

            ' Callers must handle a Nothing result for an empty table, unlike Retrieve, which
            ' returns an empty list.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim b_ReportStructureList As New List(Of Pelravia.Bank.Model.b_ReportStructure)
                Dim b_ReportStructure As New Pelravia.Bank.Model.b_ReportStructure
                ' The property list is read once from a throwaway instance and reused for every
                ' row. A fresh object is created per row so list entries do not share state.
                Dim props() As System.Reflection.PropertyInfo = b_ReportStructure.GetType().GetProperties()
                Dim dr As DataRow

                For i As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    b_ReportStructure = New Pelravia.Bank.Model.b_ReportStructure
                    For Each prop As System.Reflection.PropertyInfo In props
                        ' DBNull is turned into Nothing before SetValue, because DBNull cannot be
                        ' stored in the model's typed properties. For a Nullable property, this
                        ' leaves it without a value.
                        If dr(prop.Name) Is DBNull.Value Then
                            prop.SetValue(b_ReportStructure, Nothing, Nothing)
                        Else
                            prop.SetValue(b_ReportStructure, dr(prop.Name), Nothing)
                        End If
                    Next
                    b_ReportStructureList.Add(b_ReportStructure)
                Next
                b_ReportStructure = Nothing
                props = Nothing

                Return b_ReportStructureList
            End If

        End Function

        ''' <summary>
        ''' Reverse of ToListOfObjects. It builds one column per public property of the first list
        ''' item's runtime type, then one row per item. Nothing property values become DBNull.
        ''' Returns Nothing for an empty list, and an exception will occur if the list itself is
        ''' Nothing, because Count is read first.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_reportstructureList As List(Of Pelravia.Bank.Model.b_ReportStructure)) As DataTable

            If b_reportstructureList.Count = 0 Then
                Return Nothing
            Else
                Dim props() As System.Reflection.PropertyInfo
                Dim dt As New DataTable
                Dim i As Integer = 0
                Dim dr As DataRow
                Dim b_ReportStructure As Pelravia.Bank.Model.b_ReportStructure

                ' The column set comes only from the first element, so every item is assumed to
                ' expose the same properties.
                props = b_reportstructureList(0).GetType().GetProperties()
                For Each prop As System.Reflection.PropertyInfo In props
                    ' Generic property types are unwrapped to their type argument by text:
                    ' "System.Nullable`1[System.Int32]" is cut from the "[" onward and has its
                    ' brackets removed, giving "System.Int32". Type.GetType then resolves that
                    ' name without throwing and ignoring case. This is needed because a DataColumn
                    ' cannot take a Nullable type directly.
                    If prop.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If
                Next
                For i = 0 To b_reportstructureList.Count - 1
                    b_ReportStructure = b_reportstructureList(i)
                    dr = dt.NewRow()
                    For Each prop As System.Reflection.PropertyInfo In props
                        ' GetValue boxes an empty Nullable as Nothing, so a missing value ends up
                        ' as DBNull in the row, matching how ToListOfObjects reads it back.
                        If prop.GetValue(b_ReportStructure, Nothing) Is Nothing Then
                            dr(prop.Name) = DBNull.Value
                        Else
                            dr(prop.Name) = prop.GetValue(b_ReportStructure, Nothing)
                        End If
                    Next
                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                props = Nothing
                Return dt
            End If
        End Function

    End Class

End Namespace
