#Region "Namespace"
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Text
Imports System.Reflection
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer

    ''' <Summary>
    ''' Class for performing data access for x_BatchTemplate table.
    ''' </Summary>
    Public Class x_BatchTemplateDalc

#Region "Public Methods"

        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate)
            ' Assigning Nothing to an Integer gives 0, so this throwaway variable only fills the
            ' ByRef slot of the full overload and the generated ID is dropped.
            Dim BatchTemplateId As Integer = Nothing
            Insert(x_batchtemplate, Nothing, String.Empty, BatchTemplateId)
        End Sub

        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByVal connectionStringName As String)
            Dim BatchTemplateId As Integer = Nothing
            Insert(x_batchtemplate, Nothing, connectionStringName, BatchTemplateId)
        End Sub

        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table and returns the auto generated ID.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByRef BatchTemplateId As Integer)
            ' The caller's variable is passed ByRef through to the full overload, which overwrites
            ' it with the identity value read back after the insert.
            Insert(x_batchtemplate, Nothing, String.Empty, BatchTemplateId)
        End Sub

        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table and returns the auto generated ID.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByVal connectionStringName As String, ByRef BatchTemplateId As Integer)
            Insert(x_batchtemplate, Nothing, connectionStringName, BatchTemplateId)
        End Sub

        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table and returns the auto generated ID.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction, ByRef BatchTemplateId As Integer)
            ' An empty connection name makes the full overload open the default database from
            ' ConfigManager, so the caller's transaction should belong to a connection on that
            ' database.
            Insert(x_batchtemplate, transaction, String.Empty, BatchTemplateId)
        End Sub


        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Passes both a transaction and a named connection; the ID result is discarded the
            ' same way as in the simplest overload.
            Dim BatchTemplateId As Integer = Nothing
            Insert(x_batchtemplate, transaction, connectionStringName, BatchTemplateId)
        End Sub

        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction)
            Dim BatchTemplateId As Integer = Nothing
            Insert(x_batchtemplate, transaction, String.Empty, BatchTemplateId)
        End Sub


        ''' <summary>
        ''' Insert a record in the x_BatchTemplate table and returns the auto generated ID.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BatchTemplateId As Integer)

            ' Every overload ends here, and this method alone builds and runs the INSERT.
            Dim db As Database

            ' Nothing or an empty name falls back to ConfigManager.ConnectionStringName; any other
            ' name is passed unchanged to DatabaseFactory, which raises an error if that name is
            ' not configured.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim val As Object
            Dim sql As New StringBuilder


            ' BatchTemplateId is not in the column list, so the database generates it and any
            ' value set on the object is ignored here.
            sql.Append("insert into x_BatchTemplate(")


            ' The column order here must match the order of the parameter placeholders added
            ' below, because VALUES pairs them by position.
            sql.Append("[BatchNumber], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")


            sql.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, so the same name must be
            ' used again when each parameter is added for the placeholder to bind.
            sql.AppendFormat("{0}", db.BuildParameterName("BatchNumber"))
            sql.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")

            ' Sent in the same batch as the INSERT, this SELECT returns the identity value
            ' generated in the current scope, which is why ExecuteScalar is used below.
            sql.Append(" select scope_identity()")

            ' All six parameters are added after the command exists, each with its database type
            ' given explicitly so a DBNull value still carries a type.
            cmd = db.GetSqlStringCommand(sql.ToString())


            ' A property left as Nothing is stored as NULL rather than skipped, so every column is
            ' always written on insert.
            If x_batchtemplate.BatchNumber IsNot Nothing Then
                val = x_batchtemplate.BatchNumber
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("BatchNumber"), DbType.Int32, val)

            If x_batchtemplate.EnteredBy IsNot Nothing Then
                val = x_batchtemplate.EnteredBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, val)

            If x_batchtemplate.CreatedBy IsNot Nothing Then
                val = x_batchtemplate.CreatedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)

            ' DateTime.MinValue is also treated as "no date" and stored as NULL; for example a
            ' CreatedOn left at DateTime.MinValue ends up as NULL in the row.
            If x_batchtemplate.CreatedOn IsNot Nothing AndAlso x_batchtemplate.CreatedOn.Value <> DateTime.MinValue Then
                val = x_batchtemplate.CreatedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)

            If x_batchtemplate.LastModifiedBy IsNot Nothing Then
                val = x_batchtemplate.LastModifiedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)

            If x_batchtemplate.LastModifiedOn IsNot Nothing AndAlso x_batchtemplate.LastModifiedOn.Value <> DateTime.MinValue Then
                val = x_batchtemplate.LastModifiedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)


            ' The result of the trailing SELECT is a single value, which CInt converts to the
            ' Integer written back through the ByRef argument.
            Try
                If transaction Is Nothing Then
                    ' Without a transaction the command runs on a connection the Database object
                    ' opens for this call.
                    BatchTemplateId = CInt(db.ExecuteScalar(cmd))
                Else
                    BatchTemplateId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given, because a
                ' transaction's connection belongs to the caller and must stay open until it
                ' commits or rolls back.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Update a record in the x_BatchTemplate table.
        ''' </summary>
        ''' <returns>Returns the number of rows affected</returns>
        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate) As Integer
            ' Passing Nothing for criteria makes the full overload match the row by its
            ' BatchTemplateId.
            Return Update(x_batchtemplate, Nothing, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' Runs the key-based update inside the caller's transaction on the default database.
        ''' </summary>
        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction) As Integer

            Return Update(x_batchtemplate, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_batchtemplate, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria the update can touch any number of rows, and the object's BatchTemplateId
        ''' is then not used.
        ''' </summary>
        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate, ByVal criteria As String) As Integer

            Return Update(x_batchtemplate, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_batchtemplate, criteria, Nothing, connectionStringName)
        End Function


        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(x_batchtemplate, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update a record in the x_BatchTemplate table.
        ''' </summary>
        ''' <returns>Returns the number of rows affected</returns>
        Public Shared Function Update(ByVal x_batchtemplate As x_BatchTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Every Update overload ends here. The SET list is built only from properties that are
            ' not Nothing, so a partial object updates only those columns.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim cmd As DbCommand
            Dim str As New StringBuilder


            ' Each of the six blocks below follows one pattern: it adds a comma only if the list
            ' already has text, then appends "Column = parameter".
            If x_batchtemplate.BatchNumber IsNot Nothing Then

                ' Testing whether the builder is still empty puts commas between items only; for
                ' example, with only EnteredBy and LastModifiedOn set, the result is "EnteredBy =
                ' @EnteredBy, LastModifiedOn = @LastModifiedOn" on a provider that uses the '@'
                ' prefix.
                If Not String.IsNullOrEmpty(str.ToString) Then
                    str.Append(", ")
                End If
                str.AppendFormat("BatchNumber = {0}", db.BuildParameterName("BatchNumber"))

            End If

            If x_batchtemplate.EnteredBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(str.ToString) Then
                    str.Append(", ")
                End If
                str.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))

            End If

            If x_batchtemplate.CreatedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(str.ToString) Then
                    str.Append(", ")
                End If
                str.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

            End If

            If x_batchtemplate.CreatedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(str.ToString) Then
                    str.Append(", ")
                End If
                str.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

            End If

            If x_batchtemplate.LastModifiedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(str.ToString) Then
                    str.Append(", ")
                End If
                str.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

            End If

            If x_batchtemplate.LastModifiedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(str.ToString) Then
                    str.Append(", ")
                End If
                str.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

            End If


            ' If every property is Nothing there is nothing to set, so 0 rows is reported without
            ' opening a connection or sending any SQL.
            If str.Length = 0 Then
                Return 0
            End If

            ' Two spaces surround "where" here; they change nothing in the SQL and only separate
            ' it from the last SET item.
            If String.IsNullOrEmpty(criteria) Then
                str.AppendFormat("  where  BatchTemplateId = {0}", db.BuildParameterName("BatchTemplateId"))
            Else
                ' The criteria text is placed after WHERE as given, so it must be a valid
                ' condition on x_BatchTemplate's columns.
                str.AppendFormat(" where {0}", criteria)
            End If

            ' The UPDATE prefix is inserted at position 0 only at the end, which keeps the
            ' emptiness test above working on the SET list alone.
            str.Insert(0, "update x_BatchTemplate set ")
            cmd = db.GetSqlStringCommand(str.ToString)

            ' Parameters are added only for properties that produced a SET item above, so every
            ' placeholder in the SQL has exactly one matching parameter.
            If x_batchtemplate.BatchNumber IsNot Nothing Then
                ' Integer.MinValue is the signal for "clear this column": for example BatchNumber
                ' = Integer.MinValue produces "BatchNumber = @BatchNumber" bound to NULL, while
                ' Nothing leaves the column unchanged.
                If x_batchtemplate.BatchNumber.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("BatchNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("BatchNumber"), DbType.Int32, x_batchtemplate.BatchNumber)
                End If
            End If

            If x_batchtemplate.EnteredBy IsNot Nothing Then
                If x_batchtemplate.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, x_batchtemplate.EnteredBy)
                End If
            End If

            If x_batchtemplate.CreatedBy IsNot Nothing Then
                If x_batchtemplate.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_batchtemplate.CreatedBy)
                End If
            End If

            ' DateTime.MinValue plays the same role for the two date columns, setting them to
            ' NULL.
            If x_batchtemplate.CreatedOn IsNot Nothing Then
                If x_batchtemplate.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_batchtemplate.CreatedOn)
                End If
            End If

            If x_batchtemplate.LastModifiedBy IsNot Nothing Then
                If x_batchtemplate.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_batchtemplate.LastModifiedBy)
                End If
            End If

            If x_batchtemplate.LastModifiedOn IsNot Nothing Then
                If x_batchtemplate.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_batchtemplate.LastModifiedOn)
                End If
            End If

            ' The key parameter exists only when the WHERE clause uses it; with custom criteria
            ' adding it would leave an unused parameter.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BatchTemplateId"), DbType.Int32, x_batchtemplate.BatchTemplateId)
            End If

            ' ExecuteNonQuery returns the number of rows the UPDATE changed, which is 0 when no
            ' row matches the key or the criteria.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this method opened itself is closed; a
                ' transaction's connection is left open for the caller.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes a record from the x_BatchTemplate table by its primary key.
        ''' </summary>
        ''' <returns>Returns the number of rows affected</returns>
        Public Shared Function Delete(ByVal x_batchtemplate As x_BatchTemplate) As Integer
            ' Key-based delete: the object only supplies BatchTemplateId and must not be Nothing.
            Return Delete(x_batchtemplate, Nothing, Nothing, String.Empty)
        End Function


        Public Shared Function Delete(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction) As Integer

            Return Delete(x_batchtemplate, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_batchtemplate As x_BatchTemplate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(x_batchtemplate, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Passes Nothing as the object, so this path depends on criteria being non-empty; with
        ''' empty criteria the full overload would read BatchTemplateId from a Nothing object.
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
        ''' Deletes records from the x_BatchTemplate table by primary key or by criteria.
        ''' </summary>
        ''' <returns>Returns the number of rows affected</returns>
        Public Shared Function Delete(ByVal x_batchtemplate As x_BatchTemplate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Every Delete overload ends here. Criteria, when given, take precedence and may
            ' remove many rows; otherwise exactly the row with the object's key is targeted.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand


            Dim sql As New StringBuilder

            sql.AppendFormat("delete from x_BatchTemplate")

            ' The same emptiness test decides both the WHERE text and, below, whether the key
            ' parameter is added, so the two must stay in step.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where BatchTemplateId =  {0}", db.BuildParameterName("BatchTemplateId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(sql.ToString)

            ' For example, an object with BatchTemplateId 7 yields "delete from x_BatchTemplate
            ' where BatchTemplateId = @BatchTemplateId" bound to 7, removing at most that one row.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("BatchTemplateId"), DbType.Int32, x_batchtemplate.BatchTemplateId)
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
                ' The connection is left open when a transaction was passed, so several deletes
                ' and updates can be committed or rolled back together.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function


        ''' <summary>
        ''' Selects the records from the x_BatchTemplate table that match the criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_BatchTemplate)

            ' Every Retrieve and RetrieveByKey call ends here; it reads all columns and turns each
            ' row into an x_BatchTemplate through BuildList.
            Dim db As Database
            Dim dr As DbDataReader
            Dim sql As String = "select * from x_BatchTemplate"
            ' With no criteria every row in the table is returned; otherwise the criteria text
            ' follows WHERE exactly as given.
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If
            ' The database is chosen after the SQL is built, using the same default-name rule as
            ' the write methods.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            dr = Nothing

            ' dr is set to Nothing before the Try so the Finally block can tell whether
            ' ExecuteReader got far enough to return a reader.
            Try
                dr = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                ' BuildList reads the whole result before returning, so the reader can be closed
                ' in Finally without losing data.
                Return BuildList(dr)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader releases its connection too, as ExecuteReader without a
                ' transaction opens the reader so that closing it closes the connection.
                If Not dr Is Nothing Then
                    If Not dr.IsClosed Then
                        dr.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects all records from the x_BatchTemplate table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_BatchTemplate)

            ' Empty criteria and an empty connection name give every row from the default
            ' database.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Selects the records from the x_BatchTemplate table that match the criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_BatchTemplate)

            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Selects a single record from the x_BatchTemplate table.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal batchtemplateid As Integer, ByVal connectionStringName As String) As x_BatchTemplate

            ' The key is formatted straight into the criteria, giving for example "BatchTemplateId
            ' = 42", and the shared Retrieve path does the rest.
            Dim x_batchtemplates As List(Of x_BatchTemplate) = Retrieve(String.Format("BatchTemplateId = {0}", batchtemplateid), connectionStringName)
            ' Nothing means no row has that key; otherwise the first row is returned, and on a key
            ' column there is at most one.
            If x_batchtemplates.Count = 0 Then
                Return Nothing
            End If
            Return x_batchtemplates(0)
        End Function

        ''' <summary>
        ''' Looks up the key on the default database.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal batchtemplateid As Integer) As x_BatchTemplate

            Return RetrieveByKey(batchtemplateid, String.Empty)
        End Function

#End Region

#Region "Private Methods"
        ''' <summary>
        ''' Columns are read by name, so the result set must contain all seven columns named below
        ''' or the indexer raises an error.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_BatchTemplate)
            Dim x_batchtemplates As New List(Of x_BatchTemplate)
            Dim x_batchtemplate As x_BatchTemplate

            ' A new object is made for each row so list entries never share state.
            While dataReader.Read

                x_batchtemplate = New x_BatchTemplate
                ' A NULL column is skipped, leaving that property as the new object's default
                ' instead of assigning Nothing.
                If Not IsDBNull(dataReader("BatchTemplateId")) Then
                    x_batchtemplate.BatchTemplateId = CInt(dataReader("BatchTemplateId"))
                End If
                If Not IsDBNull(dataReader("BatchNumber")) Then
                    x_batchtemplate.BatchNumber = CInt(dataReader("BatchNumber"))
                End If
                If Not IsDBNull(dataReader("EnteredBy")) Then
                    x_batchtemplate.EnteredBy = CInt(dataReader("EnteredBy"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_batchtemplate.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                ' CDate converts the database date value; the two date columns are the only ones
                ' not read as Integer.
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_batchtemplate.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_batchtemplate.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_batchtemplate.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                ' Rows are added in the order the reader returns them; the SQL has no ORDER BY, so
                ' that order is decided by the database.
                x_batchtemplates.Add(x_batchtemplate)

            End While

            Return x_batchtemplates

        End Function

        ''' <summary>
        ''' Maps rows to objects by reflection rather than by fixed column names, so every public
        ''' property of x_BatchTemplate must have a column of the same name in dt.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_BatchTemplate)
            Dim x_batchtemplatelist As List(Of x_BatchTemplate)
            ' An empty table gives Nothing, not an empty list, so callers must check for Nothing
            ' before using Count.
            If dt.Rows.Count = 0 Then
                x_batchtemplatelist = Nothing
            Else
                x_batchtemplatelist = New List(Of x_BatchTemplate)
                Dim x_batchtemplate As New x_BatchTemplate
                ' The property list is read once from a scratch instance and reused for every row,
                ' because all rows map to the same type.
                Dim props As PropertyInfo() = x_batchtemplate.GetType().GetProperties()
                Dim row As DataRow
                Dim i As Integer

                For i = 0 To dt.Rows.Count - 1

                    row = dt.Rows(i)
                    x_batchtemplate = New x_BatchTemplate

                    ' Each property takes the value of the column with the same name, so a
                    ' property with no matching column raises an error from the row indexer.
                    For Each propertyInfo As PropertyInfo In props
                        ' DBNull becomes Nothing, which clears a Nullable property.
                        If row(propertyInfo.Name) Is DBNull.Value Then
                            propertyInfo.SetValue(x_batchtemplate, Nothing, Nothing)
                        Else
                            ' The column value is assigned without conversion, so each column's
                            ' type must be assignable to its property's type.
                            propertyInfo.SetValue(x_batchtemplate, row(propertyInfo.Name), Nothing)
                        End If

                    Next

                    x_batchtemplatelist.Add(x_batchtemplate)

                Next
                x_batchtemplate = Nothing
                props = Nothing
            End If

            Return x_batchtemplatelist
        End Function

        ''' <summary>
        ''' The reverse of ToListOfObjects: one column per public property and one row per object;
        ''' the list itself must not be Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_batchtemplateList As List(Of x_BatchTemplate)) As DataTable

            Dim dt As DataTable
            ' As with ToListOfObjects, an empty list gives Nothing rather than an empty table.
            If x_batchtemplateList.Count = 0 Then
                dt = Nothing
            Else
                ' Properties are taken from the first item and used for every item, which works
                ' because the list holds only x_BatchTemplate.
                Dim props As PropertyInfo() = x_batchtemplateList(0).GetType().GetProperties()
                Dim dr As DataRow

                dt = New DataTable
                Dim Idx As Integer = 0
                While Idx < props.Length
                    Dim prop As PropertyInfo = props(Idx)
                    ' DataColumn cannot use a Nullable type, so for generic properties the type
                    ' inside the brackets is used as the column type.
                    If prop.PropertyType.IsGenericType Then
                        ' For a Nullable(Of Integer) property the type name is
                        ' "System.Nullable`1[System.Int32]"; the text from "[" is
                        ' "[System.Int32]", and removing the brackets leaves "System.Int32" for
                        ' Type.GetType, which is asked not to throw and to ignore case.
                        dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Other properties, such as String or plain Integer, keep their own type
                        ' as the column type.
                        dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If

                    Idx += 1
                End While
                Idx = 0
                ' Rows follow the list's order, so the table lines up index for index with the
                ' input list.
                While Idx < x_batchtemplateList.Count
                    Dim x_batchtemplate As x_BatchTemplate = x_batchtemplateList(Idx)
                    dr = dt.NewRow
                    For Each propertyInfo As PropertyInfo In props
                        ' A property that is Nothing, such as an unset Nullable, becomes DBNull
                        ' because a DataRow cannot hold Nothing.
                        If propertyInfo.GetValue(x_batchtemplate, Nothing) Is Nothing Then
                            dr(propertyInfo.Name) = DBNull.Value
                        Else
                            dr(propertyInfo.Name) = propertyInfo.GetValue(x_batchtemplate, Nothing)
                        End If

                    Next
                    ' NewRow only creates a row in the table's shape; Add is what attaches it.
                    dt.Rows.Add(dr)
                    Idx += 1
                End While
                dr = Nothing
                props = Nothing
            End If

            ' The table is returned detached from any database; its rows were added locally, so
            ' each row is in the Added state.
            Return dt
        End Function


#End Region

    End Class

End Namespace
