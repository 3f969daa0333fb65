Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared-only data access for the p_Scheme table. Each operation resolves a Database from a
    ''' connection string name, builds parameterised SQL text, and can run inside a caller's
    ''' DbTransaction. Rows are mapped to and from p_Scheme objects. The Insert, Update and Delete
    ''' overloads each forward to one full-signature method, filling the arguments they lack with
    ''' Nothing or String.Empty.
    ''' </summary>
    Public Class p_SchemeDalc

#Region " Insert "

        ''' <summary>
        ''' Forwards with no transaction and the default connection. The generated identity is
        ''' written into a local and discarded, so callers that need the new key must use a ByRef
        ''' overload.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_scheme As p_Scheme)

            Dim id As Integer = 0
            Insert(p_scheme, Nothing, String.Empty, id)

        End Sub

        ''' <summary>
        ''' Same as the single-argument form but against a named connection string. An empty name
        ''' still falls back to ConfigManager.ConnectionStringName in the full overload.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByVal connectionStringName As String)

            Dim id As Integer = 0
            Insert(p_scheme, Nothing, connectionStringName, id)

        End Sub

        ''' <summary>
        ''' Returns the identity generated by the insert through SchemeId. The incoming value is
        ''' ignored and is overwritten only when the insert and identity query succeed.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByRef SchemeId As Integer)

            Insert(p_scheme, Nothing, String.Empty, SchemeId)

        End Sub

        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByVal connectionStringName As String, ByRef SchemeId As Integer)

            Insert(p_scheme, Nothing, connectionStringName, SchemeId)

        End Sub

        ''' <summary>
        ''' With a transaction, the command runs on that transaction's connection and this class
        ''' leaves the connection open. Committing or rolling back is the caller's job.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction, ByRef SchemeId As Integer)

            Insert(p_scheme, transaction, String.Empty, SchemeId)

        End Sub

        ''' <summary>
        ''' The identity is still fetched by the batch but dropped, since only the ByRef overloads
        ''' hand it back.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim id As Integer = 0
            Insert(p_scheme, transaction, connectionStringName, id)

        End Sub

        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction)

            Dim id As Integer = 0
            Insert(p_scheme, transaction, String.Empty, id)

        End Sub

        ''' <summary>
        ''' Every column except SchemeId is always listed. Unset properties therefore become NULL
        ''' rather than being left out, and the generated key comes back through SchemeId.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SchemeId As Integer)
            Dim db As Database
            ' A Nothing or empty name selects the configured default connection string. Update,
            ' Delete and Retrieve repeat this rule, so a change here should be made there too.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim commandText As StringBuilder = New StringBuilder
            commandText.Append("insert into p_Scheme(")
            commandText.Append("[Code], [Name], [FromDate], [ToDate], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            commandText.Append(") values( ")
            ' Placeholders come from BuildParameterName, so the SQL text and the AddInParameter
            ' names below match exactly. On a SQL Server database, Code becomes @Code.
            commandText.AppendFormat("{0}", db.BuildParameterName("Code"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("Name"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("Status"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            commandText.Append(")")
            ' The identity query is appended to the same batch so it runs in the insert's scope.
            ' ExecuteScalar then returns that value, which CInt narrows to Integer below.
            commandText.Append(" select scope_identity()")

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(commandText.ToString)
            ' String properties map Nothing to DBNull.Value. An empty string is still sent as an
            ' empty string, not as NULL.
            Dim Code As Object
            If Not p_scheme.Code Is Nothing Then
                Code = p_scheme.Code
            Else
                Code = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, Code)
            Dim Name As Object
            If Not p_scheme.Name Is Nothing Then
                Name = p_scheme.Name
            Else
                Name = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, Name)
            Dim FromDate As Object
            ' DateTime.MinValue is treated as no date: a FromDate of Date.MinValue is stored as
            ' NULL, exactly like an empty Nullable. CreatedOn, ToDate and LastModifiedOn follow
            ' the same rule.
            If p_scheme.FromDate.HasValue AndAlso p_scheme.FromDate.Value <> DateTime.MinValue Then
                FromDate = p_scheme.FromDate
            Else
                FromDate = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, FromDate)
            Dim ToDate As Object
            If p_scheme.ToDate.HasValue AndAlso p_scheme.ToDate.Value <> DateTime.MinValue Then
                ToDate = p_scheme.ToDate
            Else
                ToDate = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, ToDate)
            Dim Remarks As Object
            If Not p_scheme.Remarks Is Nothing Then
                Remarks = p_scheme.Remarks
            Else
                Remarks = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, Remarks)
            Dim Status As Object
            ' Integer columns only test HasValue here, so Integer.MinValue is inserted as that
            ' number. Update, by contrast, turns Integer.MinValue into NULL.
            If p_scheme.Status.HasValue Then
                Status = p_scheme.Status
            Else
                Status = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, Status)
            Dim CreatedBy As Object
            If p_scheme.CreatedBy.HasValue Then
                CreatedBy = p_scheme.CreatedBy
            Else
                CreatedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, CreatedBy)
            Dim CreatedOn As Object
            If p_scheme.CreatedOn.HasValue AndAlso p_scheme.CreatedOn.Value <> DateTime.MinValue Then
                CreatedOn = p_scheme.CreatedOn
            Else
                CreatedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOn)
            Dim LastModifiedBy As Object
            If p_scheme.LastModifiedBy.HasValue Then
                LastModifiedBy = p_scheme.LastModifiedBy
            Else
                LastModifiedBy = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedBy)
            Dim LastModifiedOn As Object
            If p_scheme.LastModifiedOn.HasValue AndAlso p_scheme.LastModifiedOn.Value <> DateTime.MinValue Then
                LastModifiedOn = p_scheme.LastModifiedOn
            Else
                LastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOn)

            Try
                If transaction Is Nothing Then
                    ' SchemeId is assigned only after ExecuteScalar returns. If it returns DBNull,
                    ' CInt throws and the caller's SchemeId keeps its earlier value.
                    SchemeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    SchemeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                ' Exceptions go back to the caller unchanged. Nothing is rolled back here, so
                ' under a transaction the caller decides whether to roll back.
                Throw ex
            Finally
                ' A connection is closed only when no transaction was passed. Closing a
                ' transaction's connection would break the caller's later commands and the commit
                ' in that transaction.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try

        End Sub

#End Region

#Region "Update"

        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme) As Integer

            ' Criteria Nothing means the row is matched by p_scheme.SchemeId on the default
            ' connection, outside any transaction.
            Return Update(p_scheme, Nothing, Nothing, String.Empty)

        End Function

        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        '   Uses transaction object.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction) As Integer
            ' Key-based update enlisted in the caller's transaction; the connection stays open
            ' afterwards for the caller.
            Return Update(p_scheme, Nothing, transaction, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        '   Uses transaction object, connection parameter.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_scheme, Nothing, transaction, connectionStringName)
        End Function

        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        '   Uses criteria.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme, ByVal criteria As String) As Integer
            ' With criteria, the where clause is the caller's text and p_scheme.SchemeId is not
            ' used. Every row matching the criteria receives the same assignments.
            Return Update(p_scheme, criteria, Nothing, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        '   Uses connection parameter.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_scheme, criteria, Nothing, connectionStringName)
        End Function

        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        '   Uses transaction object.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_scheme, criteria, transaction, String.Empty)
        End Function


        ' **********************************************************************************
        '   Function to Update to the p_Scheme table.
        '   Uses transaction object, connection parameter.
        ' **********************************************************************************	
        Public Shared Function Update(ByVal p_scheme As p_Scheme, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Resolved before the SET list is built, because BuildParameterName on this Database
            ' supplies the placeholder names used in the text.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            ' Only properties that carry a value produce a column = parameter pair. A Nothing
            ' string or an empty Nullable leaves that column unchanged, so a partial update is
            ' done by leaving properties unset.
            Dim commandText As StringBuilder = New StringBuilder

            If Not p_scheme.Code Is Nothing Then
                ' An empty builder marks the first assignment, so commas go only between pairs.
                ' This is also why the update p_Scheme set prefix is inserted at position 0 only
                ' after the list is complete.
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If
            If Not p_scheme.Name Is Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If p_scheme.FromDate.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If
            If p_scheme.ToDate.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If
            If Not p_scheme.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If p_scheme.Status.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If p_scheme.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_scheme.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_scheme.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_scheme.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With nothing to assign, the method returns 0 affected rows before any SQL is run or
            ' any connection is used.
            If commandText.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' Example: with only Name and Status set on SQL Server, the text becomes update
                ' p_Scheme set Name = @Name, Status = @Status  where  SchemeId = @SchemeId.
                commandText.AppendFormat("  where  SchemeId = {0}", db.BuildParameterName("SchemeId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If
            commandText.Insert(0, "update p_Scheme set ")
            dbCommand = db.GetSqlStringCommand(commandText.ToString)

            ' Parameters are added under the same conditions as the assignments above, so each
            ' placeholder in the text has exactly one matching parameter. The two condition lists
            ' must be changed together.
            If Not p_scheme.Code Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_scheme.Code)
            End If
            If Not p_scheme.Name Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_scheme.Name)
            End If
            If p_scheme.FromDate.HasValue Then
                ' Date.MinValue is the way to clear a date column: the assignment is emitted and
                ' NULL is bound, whereas an empty Nullable skips the column entirely.
                If p_scheme.FromDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, p_scheme.FromDate)
                End If
            End If
            If p_scheme.ToDate.HasValue Then
                If p_scheme.ToDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, p_scheme.ToDate)
                End If
            End If
            ' Code, Name and Remarks have no clearing value. Any non-Nothing string, an empty one
            ' included, is written as it is.
            If Not p_scheme.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_scheme.Remarks)
            End If
            If p_scheme.Status.HasValue Then
                ' Integer.MinValue clears Status to NULL in the same way. The same convention
                ' holds for CreatedBy and LastModifiedBy.
                If p_scheme.Status.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_scheme.Status)
                End If
            End If
            If p_scheme.CreatedBy.HasValue Then
                If p_scheme.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_scheme.CreatedBy)
                End If
            End If
            If p_scheme.CreatedOn.HasValue Then
                If p_scheme.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_scheme.CreatedOn)
                End If
            End If
            If p_scheme.LastModifiedBy.HasValue Then
                If p_scheme.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_scheme.LastModifiedBy)
                End If
            End If
            If p_scheme.LastModifiedOn.HasValue Then
                If p_scheme.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_scheme.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only when the where clause uses it. A criteria string
            ' must carry its own values, since no extra parameters are added for it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SchemeId"), DbType.Int32, p_scheme.SchemeId)
            End If

            Try
                If transaction Is Nothing Then
                    ' Returns the number of rows the statement affected: for example 1 for a key
                    ' match, or 0 when no row has that SchemeId.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex

            Finally
                ' As in Insert, the command's connection is closed here only outside a
                ' transaction.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try

        End Function


#End Region

#Region "Delete"

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal p_scheme As p_Scheme) As Integer
            ' Deletes the row whose key equals p_scheme.SchemeId, on the default connection and
            ' outside any transaction.
            Return Delete(p_scheme, Nothing, Nothing, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        '   Uses transaction object.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_scheme, Nothing, transaction, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        '   Uses transaction object, connection parameter.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal p_scheme As p_Scheme, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_scheme, Nothing, transaction, connectionStringName)
        End Function

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' Passes Nothing for the scheme, so criteria must be non-empty. With an empty string
            ' the full overload takes the key path, and reading p_scheme.SchemeId throws a
            ' NullReferenceException before any SQL is sent.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        '   Uses connection parameter.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        '   Uses transaction object.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Delete in the p_Scheme table.
        '   Uses transaction object, connection parameter.
        ' **********************************************************************************	
        Public Shared Function Delete(ByVal p_scheme As p_Scheme, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                ' Same connection fallback as Insert: a Nothing or empty name uses
                ' ConfigManager.ConnectionStringName.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim commandText As StringBuilder = New StringBuilder

            ' The statement is delete from p_Scheme followed by a where clause. That clause holds
            ' either the key placeholder or the caller's criteria text, appended verbatim.
            commandText.AppendFormat("delete from p_Scheme")
            If String.IsNullOrEmpty(criteria) Then
                commandText.AppendFormat(" where SchemeId =  {0}", db.BuildParameterName("SchemeId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(commandText.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' Only SchemeId is read from the scheme, so its other property values have no
                ' effect on which row is deleted.
                db.AddInParameter(dbCommand, db.BuildParameterName("SchemeId"), DbType.Int32, p_scheme.SchemeId)
            End If

            Try
                If transaction Is Nothing Then
                    ' The result is the affected-row count, so callers can tell a missing row (0)
                    ' from a key delete (1).
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex

            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try

        End Function

#End Region

#Region "Retrieve"

        ' **********************************************************************************
        '   Function to Retrieve from the p_Scheme table.
        '   Uses connection parameter.
        ' **********************************************************************************	
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Scheme)
            ' Criteria is appended unchanged after where. For example, Status = 1 gives select *
            ' from p_Scheme where Status = 1, and an empty criteria returns every row.
            Dim commandText As String = "select * from p_Scheme"
            If Not String.IsNullOrEmpty(criteria) Then
                commandText = commandText & " where " & criteria
            End If

            Dim db As Database

            ' Same connection fallback as the write methods. Retrieve takes no transaction, so it
            ' always runs on its own connection.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader stays open while BuildList consumes it. It is closed in Finally
                ' whether the mapping succeeds or throws.
                dataReader = CType(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex

            Finally
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ' **********************************************************************************
        '   Function to Retrieve from the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function Retrieve() As List(Of p_Scheme)
            ' Every row of the table, from the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to Retrieve from the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Scheme)
            Return Retrieve(criteria, String.Empty)
        End Function

        ' **********************************************************************************
        '   Function to RetrieveByKey from the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function RetrieveByKey(ByVal schemeid As Integer, ByVal connectionStringName As String) As p_Scheme
            ' The integer key is formatted into criteria text; for example, 42 gives SchemeId =
            ' 42. Nothing is returned when no row matches, and only the first row is used if
            ' several do.
            Dim p_schemes As List(Of p_Scheme) = Retrieve(String.Format("SchemeId = {0}", schemeid), connectionStringName)
            If p_schemes.Count = 0 Then
                Return Nothing
            Else
                Return p_schemes(0)
            End If
        End Function

        ' **********************************************************************************
        '   Function to RetrieveByKey from the p_Scheme table.
        ' **********************************************************************************	
        Public Shared Function RetrieveByKey(ByVal schemeid As Integer) As p_Scheme
            Return RetrieveByKey(schemeid, String.Empty)
        End Function

        ' **********************************************************************************
        ' This function is used to BuildList.
        ' **********************************************************************************	
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Scheme)
            ' Columns are read by name, so the result set must contain all eleven columns read
            ' below. A missing column makes the reader's indexer throw.
            Dim p_schemes As List(Of p_Scheme) = New List(Of p_Scheme)
            While dataReader.Read()
                Dim p_scheme As p_Scheme = New p_Scheme
                ' A NULL column is skipped, leaving that property at the value a new p_Scheme
                ' starts with rather than setting it.
                If Not IsDBNull(dataReader("SchemeId")) Then p_scheme.SchemeId = CInt(dataReader("SchemeId"))
                If Not IsDBNull(dataReader("Code")) Then p_scheme.Code = CStr(dataReader("Code"))
                If Not IsDBNull(dataReader("Name")) Then p_scheme.Name = CStr(dataReader("Name"))
                If Not IsDBNull(dataReader("FromDate")) Then p_scheme.FromDate = CDate(dataReader("FromDate"))
                If Not IsDBNull(dataReader("ToDate")) Then p_scheme.ToDate = CDate(dataReader("ToDate"))
                If Not IsDBNull(dataReader("Remarks")) Then p_scheme.Remarks = CStr(dataReader("Remarks"))
                If Not IsDBNull(dataReader("Status")) Then p_scheme.Status = CInt(dataReader("Status"))
                If Not IsDBNull(dataReader("CreatedBy")) Then p_scheme.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then p_scheme.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then p_scheme.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then p_scheme.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                p_schemes.Add(p_scheme)
            End While

            ' An empty result set yields an empty list, never Nothing.
            Return p_schemes
        End Function

#End Region

#Region "ToDataTable"

        ' **********************************************************************************
        ' ToListOfObjects : This function is used to ToListOfObjects.
        ' **********************************************************************************	
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_Scheme)
            ' Rebuilds p_Scheme objects from a table by matching each public property name to a
            ' column. Unlike Retrieve, an empty table returns Nothing instead of an empty list.
            Dim p_schemeList As List(Of p_Scheme)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                p_schemeList = New List(Of p_Scheme)

                Dim p_scheme As p_Scheme = New p_Scheme
                ' The property list is read once and reused for every row. Each property needs a
                ' column of the same name, or dr(pi.Name) throws.
                Dim properties As PropertyInfo() = p_scheme.GetType().GetProperties()
                Dim dr As DataRow
                For index As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(index)
                    ' A fresh object is created for each row, so the list entries are independent
                    ' of one another.
                    p_scheme = New p_Scheme
                    For Each pi As PropertyInfo In properties
                        ' DBNull becomes Nothing, which gives a Nullable property no value. Other
                        ' cells are assigned with their column type, which must be assignable to
                        ' the property type or SetValue throws.
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(p_scheme, Nothing, Nothing)
                        Else
                            pi.SetValue(p_scheme, dr(pi.Name), Nothing)
                        End If
                    Next
                    p_schemeList.Add(p_scheme)
                Next
                p_scheme = Nothing
                properties = Nothing

                Return p_schemeList
            End If
        End Function
        ' **********************************************************************************
        ' ToDataTable : This function is used to ToDataTable.
        ' **********************************************************************************	
        Public Shared Function ToDataTable(ByVal p_schemeList As List(Of p_Scheme)) As DataTable
            ' An empty list returns Nothing rather than an empty table. The list itself must not
            ' be Nothing, since Count is read first.
            If p_schemeList.Count = 0 Then
                Return Nothing
            Else
                ' Columns are taken from the first element's runtime type and applied to every
                ' row.
                Dim properties As PropertyInfo() = p_schemeList(0).GetType().GetProperties()
                Dim dt As DataTable = New DataTable()
                For index As Integer = 0 To properties.Length - 1
                    Dim pi As PropertyInfo = properties(index)
                    ' For a Nullable property, the type name looks like
                    ' System.Nullable`1[System.Int32]. The text from the bracket with brackets
                    ' removed, System.Int32, is resolved by Type.GetType without throwing and
                    ' ignoring case, because a DataColumn cannot take a Nullable type.
                    If pi.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                Next

                Dim p_scheme As p_Scheme
                Dim dr As DataRow
                For index As Integer = 0 To p_schemeList.Count - 1
                    p_scheme = p_schemeList(index)
                    dr = dt.NewRow()
                    For Each pi As PropertyInfo In properties
                        ' Nothing, including an empty Nullable, is stored as DBNull.Value. This
                        ' lets ToListOfObjects map the cell back to Nothing, so a round trip keeps
                        ' unset values unset.
                        If pi.GetValue(p_scheme, Nothing) Is Nothing Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(p_scheme, Nothing)
                        End If
                    Next
                    ' Each filled row is added only after all its properties are copied, so the
                    ' table never holds a partly filled row.
                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                properties = Nothing

                Return dt
            End If
        End Function

#End Region

    End Class
End Namespace
