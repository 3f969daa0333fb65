#Region "Namespaces"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports AdDataAccessComponent
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Class Name : b_DocumentReleaseDalc
    ''' Table Name : b_DocumentRelease
    ''' </summary>
    Public Class b_DocumentReleaseDalc

#Region "Public Methods"

#Region " Insert Method "

        ''' <summary>
        ''' Overloads without a ByRef id pass a local variable to the full Insert, so the generated
        ''' key is computed but discarded. Use an overload that takes DocumentReleaseId to receive
        ''' it.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease)
			
			Dim DocumentReleaseId As Int32 = 0
            Insert(b_documentrelease, Nothing, String.Empty, DocumentReleaseId)
			
        End Sub

        ''' <summary>
        ''' An empty connection string name falls back to ConfigManager.ConnectionStringName inside
        ''' the full overload.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByVal connectionStringName As String)
			
			Dim DocumentReleaseId As Int32 = 0
            Insert(b_documentrelease, Nothing, connectionStringName, DocumentReleaseId)
			
        End Sub

        ''' <summary>
        ''' Receives the new row's key through DocumentReleaseId after the insert runs on the
        ''' default connection.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByRef DocumentReleaseId As Int32)
			
            Insert(b_documentrelease, Nothing, String.Empty, DocumentReleaseId)
			
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByVal connectionStringName As String, ByRef DocumentReleaseId As Int32)
			
            Insert(b_documentrelease, Nothing, connectionStringName, DocumentReleaseId)
			
        End Sub

        ''' <summary>
        ''' With a transaction, the command joins it and the connection stays open for the caller to
        ''' commit or roll back.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction, ByRef DocumentReleaseId As Int32)
			
            Insert(b_documentrelease, transaction, String.Empty, DocumentReleaseId)
			
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			
			Dim DocumentReleaseId As Int32 = 0
            Insert(b_documentrelease, transaction, connectionStringName, DocumentReleaseId)
			
        End Sub

        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction)
			
			Dim DocumentReleaseId As Int32 = 0
            Insert(b_documentrelease, transaction, String.Empty, DocumentReleaseId)
			
        End Sub

        ''' <summary>
        ''' Writes one row and returns its new identity through DocumentReleaseId. The entity's own
        ''' DocumentReleaseId is never read, so the key always comes from the database. The
        ''' connection name picks the configured database, and empty means the default. A non-null
        ''' transaction leaves the connection's lifetime to the caller.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DocumentReleaseId As Int32)

            Dim dbHelper As Database = Nothing

            ' Both Nothing and an empty string select the default connection name from
            ' configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim o As Object
            Dim builder As New StringBuilder()

            ' The column list and the values list must stay in the same order. The parameter names
            ' built here are the same ones bound below, so renaming only one side makes the
            ' command fail.
            builder.Append("insert into b_DocumentRelease(")
            builder.Append("[AccountId], [ReleaseDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            builder.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so for a SQL Server
            ' database this yields @AccountId.
            builder.AppendFormat("{0}", dbHelper.BuildParameterName("AccountId"))
            builder.AppendFormat(",{0}", dbHelper.BuildParameterName("ReleaseDate"))
            builder.AppendFormat(",{0}", dbHelper.BuildParameterName("Remarks"))
            builder.AppendFormat(",{0}", dbHelper.BuildParameterName("CreatedBy"))
            builder.AppendFormat(",{0}", dbHelper.BuildParameterName("CreatedOn"))
            builder.AppendFormat(",{0}", dbHelper.BuildParameterName("LastModifiedBy"))
            builder.AppendFormat(",{0}", dbHelper.BuildParameterName("LastModifiedOn"))
            builder.Append(")")
			' This is appended to the same batch, so ExecuteScalar returns the identity generated
			' by this insert in this scope, which becomes DocumentReleaseId.
			builder.Append(" select scope_identity()")
			
			
            cmd = dbHelper.GetSqlStringCommand(builder.ToString())

            ' Unset nullable values are sent as DBNull, so the column is stored as NULL rather
            ' than given a value.
            If (b_documentrelease.AccountId.HasValue) Then
                o = b_documentrelease.AccountId
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("AccountId"), DbType.Int32, o)

            ' DateTime.MinValue is treated like an unset date and stored as NULL. For example, an
            ' entity holding a default-initialised DateTime writes NULL rather than year 1.
            If (b_documentrelease.ReleaseDate.HasValue AndAlso b_documentrelease.ReleaseDate.Value <> DateTime.MinValue) Then
                o = b_documentrelease.ReleaseDate
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("ReleaseDate"), DbType.DateTime, o)

            ' A Nothing Remarks becomes NULL, while an empty string is stored as an empty string.
            If (Not b_documentrelease.Remarks Is Nothing) Then
                o = b_documentrelease.Remarks
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("Remarks"), DbType.String, o)

            ' Unlike Update, Insert does not map Int32.MinValue to NULL. Any Int32 value,
            ' including MinValue, is written as given.
            If (b_documentrelease.CreatedBy.HasValue) Then
                o = b_documentrelease.CreatedBy
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If (b_documentrelease.CreatedOn.HasValue AndAlso b_documentrelease.CreatedOn.Value <> DateTime.MinValue) Then
                o = b_documentrelease.CreatedOn
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If (b_documentrelease.LastModifiedBy.HasValue) Then
                o = b_documentrelease.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If (b_documentrelease.LastModifiedOn.HasValue AndAlso b_documentrelease.LastModifiedOn.Value <> DateTime.MinValue) Then
                o = b_documentrelease.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
            Try

                ' Without a transaction the library supplies and uses its own connection. With
                ' one, the command runs on the transaction's connection.
                If (transaction Is Nothing) Then
					' CInt converts the scalar returned by scope_identity, which SQL Server
					' reports as a numeric value, into Int32.
					DocumentReleaseId = CInt(dbHelper.ExecuteScalar(cmd))
                Else
					DocumentReleaseId = CInt(dbHelper.ExecuteScalar(cmd, transaction))
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' close the connection, if we are not using transactions
                If (transaction Is Nothing) Then
                    ' The connection is closed only when no transaction was supplied, because the
                    ' transaction's connection belongs to the caller and closing it would end the
                    ' caller's unit of work.
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If

            End Try

        End Sub

#End Region

#Region " Update Method(s) "
        ''' <summary>
        ''' Empty criteria means the row is matched by the entity's DocumentReleaseId.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease) As Int32
            Return Update(b_documentrelease, Nothing, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction) As Int32
            Return Update(b_documentrelease, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Update(b_documentrelease, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the entity's key is ignored and every row matching the condition receives
        ''' the same column values.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease, ByVal criteria As String) As Int32
            Return Update(b_documentrelease, criteria, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Update(b_documentrelease, criteria, Nothing, connectionStringName)
        End Function

        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Update(b_documentrelease, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a partial update in which only properties holding a value appear in the SET
        ''' clause. A Nothing property leaves its column unchanged, while Int32.MinValue or
        ''' DateTime.MinValue sets the column to NULL. Returns the affected row count, or 0 without
        ''' contacting the database when nothing is set.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_documentrelease As b_DocumentRelease, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim dbHelper As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim builder As New StringBuilder()
        
            ' Each block adds a comma only when an earlier assignment exists. With just these two
            ' set, the result is "AccountId = @AccountId, Remarks = @Remarks".
            If (b_documentrelease.AccountId.HasValue) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("AccountId = {0}", dbHelper.BuildParameterName("AccountId"))
            End If

            If (b_documentrelease.ReleaseDate.HasValue) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("ReleaseDate = {0}", dbHelper.BuildParameterName("ReleaseDate"))
            End If

            If (Not b_documentrelease.Remarks Is Nothing) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("Remarks = {0}", dbHelper.BuildParameterName("Remarks"))
            End If

            If (b_documentrelease.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedBy = {0}", dbHelper.BuildParameterName("CreatedBy"))
            End If

            ' DateTime.MinValue still passes HasValue and is included here. It is turned into NULL
            ' when the parameter is bound below.
            If (b_documentrelease.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedOn = {0}", dbHelper.BuildParameterName("CreatedOn"))
            End If

            If (b_documentrelease.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedBy = {0}", dbHelper.BuildParameterName("LastModifiedBy"))
            End If

            If (b_documentrelease.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(builder.ToString()) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedOn = {0}", dbHelper.BuildParameterName("LastModifiedOn"))
            End If

            ' An entity with every property Nothing produces no SET clause, so the method returns
            ' 0 and no statement is executed.
            If builder.Length = 0 Then
                Return 0
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                ' Example: with AccountId 5 and Remarks "x" set, no criteria, on SQL Server the
                ' text becomes "update b_DocumentRelease set AccountId = @AccountId, Remarks =
                ' @Remarks  where  DocumentReleaseId = @DocumentReleaseId".
                builder.AppendFormat("  where  DocumentReleaseId = {0}", dbHelper.BuildParameterName("DocumentReleaseId"))
            Else
                ' The criteria string is inserted verbatim as SQL text. It must be a complete
                ' condition valid for this table, and no parameters are bound for it.
                builder.AppendFormat(" where {0}", criteria)
            End If


 
            ' The statement prefix is inserted last because the SET list is built first to decide
            ' whether anything needs updating.
            builder.Insert(0, "update b_DocumentRelease set ")
            cmd = dbHelper.GetSqlStringCommand(builder.ToString())

            ' Parameters are bound under the same conditions that built the SET clause, so every
            ' placeholder in the text has exactly one matching parameter.
            If (b_documentrelease.AccountId.HasValue) Then
                ' Int32.MinValue acts as a request to clear the column, so DBNull is bound.
                If (b_documentrelease.AccountId.Value = Int32.MinValue) Then
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("AccountId"), DbType.Int32, b_documentrelease.AccountId)
                End If
            End If

            If (b_documentrelease.ReleaseDate.HasValue) Then
                If (b_documentrelease.ReleaseDate.Value = DateTime.MinValue) Then
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("ReleaseDate"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("ReleaseDate"), DbType.DateTime, b_documentrelease.ReleaseDate)
                End If
            End If

            ' Remarks has no clearing value. An empty string is written as empty, and Nothing
            ' leaves the column unchanged.
            If (Not b_documentrelease.Remarks Is Nothing) Then
                dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("Remarks"), DbType.String, b_documentrelease.Remarks)
            End If

            If (b_documentrelease.CreatedBy.HasValue) Then
                If (b_documentrelease.CreatedBy.Value = Int32.MinValue) Then
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, b_documentrelease.CreatedBy)
                End If
            End If

            If (b_documentrelease.CreatedOn.HasValue) Then
                If (b_documentrelease.CreatedOn.Value = DateTime.MinValue) Then
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, b_documentrelease.CreatedOn)
                End If
            End If

            If (b_documentrelease.LastModifiedBy.HasValue) Then
                If (b_documentrelease.LastModifiedBy.Value = Int32.MinValue) Then
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, b_documentrelease.LastModifiedBy)
                End If
            End If

            If (b_documentrelease.LastModifiedOn.HasValue) Then
                If (b_documentrelease.LastModifiedOn.Value = DateTime.MinValue) Then
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_documentrelease.LastModifiedOn)
                End If
            End If


            ' The key parameter is bound only when the key WHERE clause was used. With caller
            ' criteria, no DocumentReleaseId placeholder exists.
            If (String.IsNullOrEmpty(criteria)) Then
                dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("DocumentReleaseId"), DbType.Int32, b_documentrelease.DocumentReleaseId)
            End If


            Dim result As Int32
            Try

                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery returns the number of rows updated, which is 0 when no row
                    ' matches the key or criteria.
                    result = dbHelper.ExecuteNonQuery(cmd)
                Else
                    result = dbHelper.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' close the connection, if we are not using transactions
                If (transaction Is Nothing) Then
                    ' Same rule as Insert: the connection is closed only when this method owned
                    ' it.
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If

            End Try

            Return result
        End Function

#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes the row whose DocumentReleaseId matches the entity's key.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_documentrelease As b_DocumentRelease) As Int32
            Return Delete(b_documentrelease, Nothing, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction) As Int32
            Return Delete(b_documentrelease, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal b_documentrelease As b_DocumentRelease, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(b_documentrelease, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the entity, so criteria must be non-empty. With
        ''' empty criteria, the key branch reads DocumentReleaseId from an entity that is Nothing.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by the entity's key when criteria is empty, otherwise by the caller's condition,
        ''' and returns the number of rows removed. The transaction and connection name behave as in
        ''' Insert and Update.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_documentrelease As b_DocumentRelease, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim dbHelper As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim builder As New StringBuilder()
            builder.AppendFormat("delete from b_DocumentRelease")
            If (String.IsNullOrEmpty(criteria)) Then
                builder.AppendFormat(" where DocumentReleaseId =  {0}", dbHelper.BuildParameterName("DocumentReleaseId"))
            Else
                ' The criteria text becomes the WHERE condition as is, so a condition matching
                ' many rows deletes all of them.
                builder.AppendFormat(" where {0}", criteria)
            End If


            cmd = dbHelper.GetSqlStringCommand(builder.ToString())

            ' This matches the branch above: the parameter exists only for the key-based WHERE
            ' clause.
            If (String.IsNullOrEmpty(criteria)) Then
                dbHelper.AddInParameter(cmd, dbHelper.BuildParameterName("DocumentReleaseId"), DbType.Int32, b_documentrelease.DocumentReleaseId)
            End If


            Dim iReturnValue As Int32

            Try

                If (transaction Is Nothing) Then
                    iReturnValue = dbHelper.ExecuteNonQuery(cmd)
                Else
                    iReturnValue = dbHelper.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' The connection is closed only when no transaction was passed, which leaves a
                ' caller's transaction usable for further commands.
                If (transaction Is Nothing) Then
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If

            End Try

            Return iReturnValue

        End Function

#End Region


#Region " Retrieve List "

        ''' <summary>
        ''' Reads every column of every row matching the optional condition, and empty or Nothing
        ''' criteria returns the whole table. Example: criteria "AccountId = 7" runs "select * from
        ''' b_DocumentRelease where AccountId = 7".
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DocumentRelease)
            Dim query As String = "select * from b_DocumentRelease"
            If Not String.IsNullOrEmpty(criteria) Then
                query &= " where " & criteria
            End If

            Dim dbHelper As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As IDataReader = Nothing

            Try

                ' The command text runs directly with no parameters, so any values must already be
                ' embedded in criteria.
                dataReader = DirectCast(dbHelper.ExecuteReader(CommandType.Text, query), IDataReader)

                ' The Finally block still runs after this Return, closing the reader once
                ' BuildList has consumed it.
                Return BuildList(dataReader)

            Catch ex As Exception

                Throw ex

            Finally

                ' The reader is Nothing here if ExecuteReader threw before assignment, hence the
                ' check before closing.
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If

            End Try
        End Function

        ''' <summary>
        ''' Returns all rows from the default connection.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of b_DocumentRelease)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_DocumentRelease)
            Return Retrieve(criteria, String.Empty)
        End Function

#End Region

#Region " Retrieve by Key Methods"

        ''' <summary>
        ''' The key is formatted into a criteria string, so 42 gives "DocumentReleaseId = 42".
        ''' Returns the first row of the result, or Nothing when none matches.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal documentreleaseid As Int32, ByVal connectionStringName As String) As b_DocumentRelease

            Dim b_documentreleaseList As List(Of b_DocumentRelease) = Retrieve(String.Format("DocumentReleaseId = {0}", documentreleaseid), connectionStringName)
            If b_documentreleaseList.Count = 0 Then
                Return Nothing
            End If
            Return b_documentreleaseList(0)

        End Function

        Public Overloads Shared Function RetrieveByKey(ByVal documentreleaseid As Int32) As b_DocumentRelease
            Return RetrieveByKey(documentreleaseid, String.Empty)
        End Function

#End Region

#Region " BuildList Method "

        ''' <summary>
        ''' Maps each reader row to a new entity by column name, so the result set must contain all
        ''' eight columns. A DBNull column leaves the matching property as Nothing. The list is
        ''' empty when the reader has no rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_DocumentRelease)

            Dim b_documentreleaseList As New List(Of b_DocumentRelease)
            Dim b_documentrelease As b_DocumentRelease
            While dataReader.Read()
                b_documentrelease = New b_DocumentRelease()
                If Not IsDBNull(dataReader("DocumentReleaseId")) Then
                    ' CType expects a value convertible to Int32, and a column of an incompatible
                    ' type raises an InvalidCastException.
                    b_documentrelease.DocumentReleaseId = CType(dataReader("DocumentReleaseId"), Int32)
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    b_documentrelease.AccountId = CType(dataReader("AccountId"), Int32)
                End If
                If Not IsDBNull(dataReader("ReleaseDate")) Then
                    b_documentrelease.ReleaseDate = CType(dataReader("ReleaseDate"), DateTime)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    b_documentrelease.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_documentrelease.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_documentrelease.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_documentrelease.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_documentrelease.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
                b_documentreleaseList.Add(b_documentrelease)
            End While

            Return b_documentreleaseList

        End Function


#End Region


#Region " Transformation Methods "

        ''' <summary>
        ''' Converts each DataTable row to an entity by reflection, copying the column whose name
        ''' equals each public property name. Returns Nothing, not an empty list, when the table has
        ''' no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DocumentRelease)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim b_documentreleaseList As New List(Of b_DocumentRelease)
            Dim b_documentrelease As New b_DocumentRelease()
            ' GetProperties returns every public property of the runtime type, including inherited
            ' ones. Each must have a column of the same name in the table, or the row lookup
            ' throws.
            Dim obPropertyInfo As System.Reflection.PropertyInfo() = b_documentrelease.[GetType]().GetProperties()
            Dim dr As DataRow

            For Each dr In dt.Rows

                b_documentrelease = New b_DocumentRelease()

                For Each objPropertyInfo As System.Reflection.PropertyInfo In obPropertyInfo
                    ' DBNull becomes Nothing. Other values are assigned as is, so column types
                    ' must be assignable to the property types.
                    If dr(objPropertyInfo.Name) Is DBNull.Value Then
                        objPropertyInfo.SetValue(b_documentrelease, Nothing, Nothing)
                    Else
                        objPropertyInfo.SetValue(b_documentrelease, dr(objPropertyInfo.Name), Nothing)
                    End If
                Next

                b_documentreleaseList.Add(b_documentrelease)

            Next

            b_documentrelease = Nothing
            obPropertyInfo = Nothing
            Return b_documentreleaseList

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per entity,
        ''' converting Nothing to DBNull. Returns Nothing for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_documentreleaseList As List(Of b_DocumentRelease)) As DataTable

            If b_documentreleaseList.Count = 0 Then
                Return Nothing
            End If

            Dim b_documentrelease As b_DocumentRelease = b_documentreleaseList.Item(0)
            Dim dr As DataRow
            ' The column layout is taken from the first item's runtime type and applied to every
            ' item.
            Dim obPropertyInfo As System.Reflection.PropertyInfo() = b_documentrelease.[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim iCount As Int32 = 0

            While iCount < obPropertyInfo.Length
                Dim obPropertyInfoItem As System.Reflection.PropertyInfo = obPropertyInfo(iCount)
                ' A DataColumn cannot hold a Nullable type, so the underlying type name is cut
                ' from the type's text. "System.Nullable`1[System.Int32]" keeps "[System.Int32]",
                ' loses the brackets, and "System.Int32" is resolved case-insensitively without
                ' throwing.
                If obPropertyInfoItem.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(obPropertyInfoItem.Name, Type.GetType(obPropertyInfoItem.PropertyType.ToString().Substring(obPropertyInfoItem.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(obPropertyInfoItem.Name, obPropertyInfoItem.PropertyType))
                End If

                iCount += 1
            End While

            iCount = 0

            While iCount < b_documentreleaseList.Count
                b_documentrelease = b_documentreleaseList.Item(iCount)
                dr = dt.NewRow()

                For Each objPropertyInfo As System.Reflection.PropertyInfo In obPropertyInfo
                    ' Nothing values, including unset nullable properties, are stored as DBNull so
                    ' they fit the non-nullable column types.
                    If objPropertyInfo.GetValue(b_documentrelease, Nothing) Is Nothing Then
                        dr(objPropertyInfo.Name) = DBNull.Value
                    Else
                        dr(objPropertyInfo.Name) = objPropertyInfo.GetValue(b_documentrelease, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                iCount += 1

            End While

            dr = Nothing
            obPropertyInfo = Nothing
            Return dt

        End Function

#End Region

#End Region

    End Class

End Namespace
