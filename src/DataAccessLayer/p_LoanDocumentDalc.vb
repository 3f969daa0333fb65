Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

    ''' <summary>
    ''' Shared data access for the p_LoanDocument table through Enterprise Library's Database. Each
    ''' operation builds its own SQL text, binds values from a p_LoanDocument and runs either on a
    ''' connection of its own or inside a transaction the caller passes in. The overloads of each
    ''' group all end in one full Insert, Update or Delete, and reads go through Retrieve and
    ''' BuildList.
    ''' </summary>
    Public Class p_LoanDocumentDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Each short overload fills in the missing arguments and calls the full Insert below. The
        ''' transaction becomes Nothing and the connection name becomes an empty string, which means
        ''' the configured default. Where no id variable is passed, a throwaway local receives the
        ''' new id.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument)
            Dim LoanDocumentId As Integer = 0
            Insert(p_loandocument, Nothing, String.Empty, LoanDocumentId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByVal connectionStringName As String)
            Dim LoanDocumentId As Integer = 0
            Insert(p_loandocument, Nothing, connectionStringName, LoanDocumentId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByRef LoanDocumentId As Integer)
            Insert(p_loandocument, Nothing, String.Empty, LoanDocumentId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByVal connectionStringName As String, ByRef LoanDocumentId As Integer)
            Insert(p_loandocument, Nothing, connectionStringName, LoanDocumentId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction, ByRef LoanDocumentId As Integer)
            Insert(p_loandocument, transaction, String.Empty, LoanDocumentId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LoanDocumentId As Integer = 0
            Insert(p_loandocument, transaction, connectionStringName, LoanDocumentId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction)
            Dim LoanDocumentId As Integer = 0
            Insert(p_loandocument, transaction, String.Empty, LoanDocumentId)
        End Sub

        ''' <summary>
        ''' Inserts one row and hands the identity the database generated back through the ByRef
        ''' LoanDocumentId. The entity's own LoanDocumentId is never sent, because the column list
        ''' leaves it out. An empty or Nothing connectionStringName falls back to
        ''' ConfigManager.ConnectionStringName.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanDocumentId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            ' Placeholder names come from db.BuildParameterName, so the prefix suits the provider,
            ' for example "@LoanCaseId" on SQL Server. The same call is used again when adding
            ' parameters, so the two names always match.
            Dim sbSql As New StringBuilder
            sbSql.Append("insert into p_LoanDocument(")
            sbSql.Append("[LoanCaseId], [DocumentId], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sbSql.Append(") values( ")
            sbSql.AppendFormat("{0}", db.BuildParameterName("LoanCaseId"))
            sbSql.AppendFormat(",{0}", db.BuildParameterName("DocumentId"))
            sbSql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sbSql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sbSql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sbSql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sbSql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sbSql.Append(")")
            ' The select scope_identity() runs in the same batch as the insert, so ExecuteScalar
            ' returns the identity made by this insert and not one made by a trigger or another
            ' session.
            sbSql.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sbSql.ToString)

            Dim objValue As Object

            ' A field with no value is bound as DBNull.Value rather than left out, so every
            ' placeholder in the values list has a parameter and the column is stored as NULL.
            If p_loandocument.LoanCaseId.HasValue Then
                objValue = p_loandocument.LoanCaseId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, objValue)

            If p_loandocument.DocumentId.HasValue Then
                objValue = p_loandocument.DocumentId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DocumentId"), DbType.Int32, objValue)

            If Not p_loandocument.Remarks Is Nothing Then
                objValue = p_loandocument.Remarks
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objValue)

            If p_loandocument.CreatedBy.HasValue Then
                objValue = p_loandocument.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            ' Dates treat DateTime.MinValue the same as no value and store NULL. This guards
            ' against a DateTime that was never assigned.
            If p_loandocument.CreatedOn.HasValue AndAlso p_loandocument.CreatedOn.Value <> DateTime.MinValue Then
                objValue = p_loandocument.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If p_loandocument.LastModifiedBy.HasValue Then
                objValue = p_loandocument.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            If p_loandocument.LastModifiedOn.HasValue AndAlso p_loandocument.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = p_loandocument.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            ' With no transaction, the library opens its own connection. With one, the command
            ' runs on the transaction's connection, so the insert commits or rolls back with the
            ' caller's other work.
            Try
                If transaction Is Nothing Then
                    LoanDocumentId = CInt(db.ExecuteScalar(cmd))
                Else
                    LoanDocumentId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this call owns it. With a transaction the
                ' connection is left open, because the caller must still commit or roll back on
                ' it.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Update overloads default missing arguments: a Nothing criteria means update by key,
        ''' Nothing means no transaction, and an empty name means the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument) As Integer
            Update = Update(p_loandocument, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction) As Integer
            Update = Update(p_loandocument, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(p_loandocument, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument, ByVal criteria As String) As Integer
            Update = Update(p_loandocument, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(p_loandocument, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(p_loandocument, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a partial update. A column is set only when its field has a value, or for Remarks
        ''' when it is not Nothing, so unset fields keep what is stored. Returns the rows affected,
        ''' or 0 without touching the database when no field is set. When criteria is given, it
        ''' follows "where" as raw SQL in place of the key match, and every row it selects receives
        ''' the same values.
        ''' </summary>
        Public Shared Function Update(ByVal p_loandocument As p_LoanDocument, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            Dim sbSql As New StringBuilder
            ' A comma goes before every clause but the first, judged by whether the builder is
            ' still empty. Example: with only DocumentId and Remarks set, the list becomes
            ' "DocumentId = @DocumentId, Remarks = @Remarks".
            If p_loandocument.LoanCaseId.HasValue Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("LoanCaseId = {0}", db.BuildParameterName("LoanCaseId"))
            End If
            If p_loandocument.DocumentId.HasValue Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("DocumentId = {0}", db.BuildParameterName("DocumentId"))
            End If
            If Not p_loandocument.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If p_loandocument.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_loandocument.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_loandocument.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_loandocument.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sbSql.ToString) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' No set clause means there is nothing to change. Returning here avoids sending an
            ' "update p_LoanDocument set where ..." statement that has no assignments.
            If sbSql.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sbSql.AppendFormat("  where  LoanDocumentId = {0}", db.BuildParameterName("LoanDocumentId"))
            Else
                sbSql.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set" prefix is inserted last because the emptiness checks above need
            ' sbSql to hold only the set list.
            sbSql.Insert(0, "update p_LoanDocument set ")
            cmd = db.GetSqlStringCommand(sbSql.ToString)

            ' Parameters are added only for the clauses emitted above, using the same tests, so
            ' each placeholder gets exactly one parameter. Unlike Insert, leaving a field empty
            ' does not clear the column. Integer.MinValue, or DateTime.MinValue for dates, is the
            ' marker that writes NULL. Example: LoanCaseId = Integer.MinValue still emits
            ' "LoanCaseId = @LoanCaseId", bound to DBNull.
            If p_loandocument.LoanCaseId.HasValue Then
                If p_loandocument.LoanCaseId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, p_loandocument.LoanCaseId)
                End If
            End If
            If p_loandocument.DocumentId.HasValue Then
                If p_loandocument.DocumentId.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DocumentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DocumentId"), DbType.Int32, p_loandocument.DocumentId)
                End If
            End If
            ' Remarks has no NULL marker. An empty string is written as an empty string, and
            ' Nothing leaves the column unchanged.
            If Not p_loandocument.Remarks Is Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_loandocument.Remarks)
            End If
            If p_loandocument.CreatedBy.HasValue Then
                If p_loandocument.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loandocument.CreatedBy)
                End If
            End If
            ' Unlike Insert, a DateTime.MinValue here still produces a set clause, and that clause
            ' writes NULL.
            If p_loandocument.CreatedOn.HasValue Then
                If p_loandocument.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loandocument.CreatedOn)
                End If
            End If
            If p_loandocument.LastModifiedBy.HasValue Then
                If p_loandocument.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loandocument.LastModifiedBy)
                End If
            End If
            If p_loandocument.LastModifiedOn.HasValue Then
                If p_loandocument.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loandocument.LastModifiedOn)
                End If
            End If

            ' The key is bound only when the key clause was used. When criteria is given, the
            ' entity's LoanDocumentId is ignored.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanDocumentId"), DbType.Int32, p_loandocument.LoanDocumentId)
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
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Delete overloads: those taking an entity delete that row by its key, and those taking
        ''' only a string pass Nothing as the entity and delete whatever the criteria match.
        ''' </summary>
        Public Shared Function Delete(ByVal p_loandocument As p_LoanDocument) As Integer
            Delete = Delete(p_loandocument, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(p_loandocument, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal p_loandocument As p_LoanDocument, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(p_loandocument, Nothing, transaction, connectionStringName)
        End Function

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
        ''' When criteria is empty, deletes by p_loandocument.LoanDocumentId, so the entity must not
        ''' be Nothing in that case. Otherwise the entity may be Nothing, and criteria follows
        ''' "where" as given. Returns the number of rows deleted, 0 when nothing matched.
        ''' </summary>
        Public Shared Function Delete(ByVal p_loandocument As p_LoanDocument, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            Dim sbSql As New StringBuilder
            sbSql.AppendFormat("delete from p_LoanDocument")
            If String.IsNullOrEmpty(criteria) Then
                sbSql.AppendFormat(" where LoanDocumentId =  {0}", db.BuildParameterName("LoanDocumentId"))
            Else
                sbSql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sbSql.ToString)

            ' Binding follows the same rule as the where clause above. Building the clause and
            ' binding the key must stay paired, or the command would have a placeholder with no
            ' value.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanDocumentId"), DbType.Int32, p_loandocument.LoanDocumentId)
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
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Returns every row when criteria is empty, otherwise only those the criteria text
        ''' matches, appended after "where". Returns an empty list rather than Nothing when no row
        ''' matches. The Finally closes the reader even when BuildList throws partway through.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanDocument)
            Dim strSQL As String = "select * from p_LoanDocument"
            If Not String.IsNullOrEmpty(criteria) Then
                strSQL = strSQL & " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, strSQL)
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

        ''' <summary>
        ''' Both shorter overloads pass empty strings, meaning no filter and the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_LoanDocument)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanDocument)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the key into criteria text, for example 42 gives "LoanDocumentId = 42". Returns
        ''' the first row found, or Nothing when the key does not exist.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal loandocumentid As Integer, ByVal connectionStringName As String) As p_LoanDocument
            Dim p_loandocumentList As List(Of p_LoanDocument) = Retrieve(String.Format("LoanDocumentId = {0}", loandocumentid), connectionStringName)
            If p_loandocumentList.Count = 0 Then Return Nothing

            Return p_loandocumentList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal loandocumentid As Integer) As p_LoanDocument
            RetrieveByKey = RetrieveByKey(loandocumentid, String.Empty)
        End Function

#End Region

#Region "Custom Methods"

        ''' <summary>
        ''' Maps each reader row to a new p_LoanDocument by column name. A NULL column leaves its
        ''' property at the default, which is Nothing for the nullable ones. Every column named here
        ''' must be in the result set, which select * provides. The method reads until the reader is
        ''' exhausted but does not close it; Retrieve does that.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of p_LoanDocument)
            Dim p_loandocumentList As New List(Of p_LoanDocument)
            Dim p_loandocument As p_LoanDocument
            While dataReader.Read()
                p_loandocument = New p_LoanDocument()
                If Not IsDBNull(dataReader("LoanDocumentId")) Then
                    p_loandocument.LoanDocumentId = CInt(dataReader("LoanDocumentId"))
                End If
                If Not IsDBNull(dataReader("LoanCaseId")) Then
                    p_loandocument.LoanCaseId = CInt(dataReader("LoanCaseId"))
                End If
                If Not IsDBNull(dataReader("DocumentId")) Then
                    p_loandocument.DocumentId = CInt(dataReader("DocumentId"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_loandocument.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_loandocument.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_loandocument.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_loandocument.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_loandocument.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                p_loandocumentList.Add(p_loandocument)
            End While
            BuildList = p_loandocumentList
        End Function

        ''' <summary>
        ''' Maps DataTable rows back to entities by reflection. Each public property of
        ''' p_LoanDocument, including any inherited ones, is set from the column of the same name.
        ''' The table therefore needs a column for every property, since the DataRow indexer throws
        ''' for a missing one. Each value must already have a type the property accepts. Returns
        ''' Nothing, not an empty list, when the table has no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanDocument)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim p_loandocumentList As New List(Of p_LoanDocument)
            ' This first instance only supplies the property list, which is read once. A fresh
            ' object is created for each row inside the loop.
            Dim p_loandocument As New p_LoanDocument
            Dim dr As DataRow
            Dim properties As System.Reflection.PropertyInfo() = (p_loandocument.GetType().GetProperties())
            For j As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(j)
                p_loandocument = New p_LoanDocument
                For Each propertyInfo As System.Reflection.PropertyInfo In properties
                    If dr(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(p_loandocument, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(p_loandocument, dr(propertyInfo.Name), Nothing)
                    End If
                Next
                p_loandocumentList.Add(p_loandocument)
            Next
            p_loandocument = Nothing
            properties = Nothing

            Return p_loandocumentList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column for each public property of the first item's type and
        ''' one row for each item. Properties that are Nothing are stored as DBNull. Returns Nothing
        ''' for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(p_loandocumentList As List(Of p_LoanDocument)) As DataTable
            If p_loandocumentList.Count = 0 Then Return Nothing
            Dim properties As System.Reflection.PropertyInfo() = (p_loandocumentList(0).[GetType]().GetProperties())
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            Do While (i < properties.Length)
                Dim [property] As System.Reflection.PropertyInfo = properties(i)
                ' DataColumn does not accept Nullable(Of T), so generic types are unwrapped from
                ' the type's name. "System.Nullable`1[System.Int32]" cut from the first "[" gives
                ' "[System.Int32]", and removing the brackets leaves "System.Int32". Type.GetType
                ' is told not to throw and to ignore case.
                If ([property].PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType(([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("["))).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i = (i + 1)
            Loop

            Dim p_loandocument As p_LoanDocument
            Dim dr As DataRow
            i = 0
            Do While (i < p_loandocumentList.Count)
                p_loandocument = p_loandocumentList(i)
                dr = dt.NewRow()
                ' Each item is read with the property list taken from the first item, so every
                ' item is expected to have the same type.
                For j As Integer = 0 To properties.Length - 1
                    Dim propertyInfo As System.Reflection.PropertyInfo = properties(j)
                    If propertyInfo.GetValue(p_loandocument, Nothing) Is Nothing Then
                        dr(propertyInfo.Name) = DBNull.Value
                    Else
                        dr(propertyInfo.Name) = propertyInfo.GetValue(p_loandocument, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)

                i = (i + 1)
            Loop
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region

    End Class
End Namespace
