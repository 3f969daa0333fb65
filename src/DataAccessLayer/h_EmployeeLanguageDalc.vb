Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer


    Public Class h_EmployeeLanguageDalc

#Region "Insert Overloads"

        ''' <summary>
        ''' Inserts with the default connection and no transaction; the identity generated for the
        ''' new row is captured in a local and then discarded, so callers who need the new key must
        ''' use an overload that takes EmployeeLanguageId ByRef.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage)
            Dim EmployeeLanguageId As Integer = 0
            Insert(h_employeelanguage, Nothing, String.Empty, EmployeeLanguageId)
        End Sub

		''' <summary>
		''' Same as the default insert but against the named connection string; the new identity is
		''' discarded.
		''' </summary>
		Public Overloads Shared  Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByVal connectionStringName As String)
			Dim EmployeeLanguageId As Integer = 0
			Insert(h_employeelanguage, Nothing, connectionStringName, EmployeeLanguageId)
		End Sub


        ''' <summary>
        ''' EmployeeLanguageId is ByRef so, once the insert succeeds, the caller's variable holds
        ''' the identity value the database generated for the new row.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByRef EmployeeLanguageId As Integer)
            Insert(h_employeelanguage, Nothing, String.Empty, EmployeeLanguageId)
        End Sub


		Public Overloads Shared  Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByVal connectionStringName As String, ByRef EmployeeLanguageId As Integer)
			Insert(h_employeelanguage, Nothing, connectionStringName, EmployeeLanguageId)
		End Sub


        ''' <summary>
        ''' Runs the insert inside the caller's transaction on the default connection; the caller
        ''' keeps ownership of the transaction, so nothing is committed or closed here.
        ''' </summary>
        Public Overloads Shared  Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction, ByRef EmployeeLanguageId As Integer)
            Insert(h_employeelanguage, transaction, String.Empty, EmployeeLanguageId)
        End Sub


        ''' <summary>
        ''' Transaction plus named connection string; the generated key is thrown away.
        ''' </summary>
        Public Overloads Shared  Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
			Dim EmployeeLanguageId As Integer = 0
			Insert(h_employeelanguage,transaction,connectionStringName, EmployeeLanguageId)
		End Sub


        ''' <summary>
        ''' Transaction on the default connection; the generated key is thrown away.
        ''' </summary>
        Public Overloads Shared  Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction)
            Dim EmployeeLanguageId As Integer = 0
            Insert(h_employeelanguage, transaction, String.Empty, EmployeeLanguageId)
			End  Sub

		
		''' <summary>
		''' Every other Insert overload funnels into this one, passing Nothing for no transaction
		''' and an empty name for the default connection.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal h_employeelanguage As h_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef EmployeeLanguageId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, the same
			' choice Update, Delete and Retrieve make.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim obj As Object
			Dim params As New StringBuilder
			' EmployeeLanguageId is left out of the column list, so the database assigns it and
			' the trailing select returns it.
			params.Append("insert into h_EmployeeLanguage(")
			params.Append("[EmployeeId], [LanguageId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			params.Append(") values( ")
			' Placeholders come from BuildParameterName so they carry the provider's prefix (on
			' SQL Server "EmployeeId" becomes "@EmployeeId"); the same call is used when adding
			' parameters below, so names always match.
			params.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
			params.AppendFormat(", {0}", db.BuildParameterName("LanguageId"))
			params.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			params.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			params.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			params.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			params.Append(")")
			' scope_identity() makes the batch return the identity created by this insert in the
			' current scope, which ExecuteScalar then reads back.
			params.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(params.ToString())
			' A Nullable with no value is sent as DBNull.Value, so unset properties become NULL
			' columns rather than zero.
			If h_employeelanguage.EmployeeId.HasValue Then
				obj = h_employeelanguage.EmployeeId
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, obj)
			If h_employeelanguage.LanguageId.HasValue Then
				obj = h_employeelanguage.LanguageId
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Int32, obj)
			If h_employeelanguage.CreatedBy.HasValue Then
				obj = h_employeelanguage.CreatedBy
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
			' For the two date columns DateTime.MinValue is treated like an unset value and stored
			' as NULL as well, so a default-initialised date never reaches the database.
			If h_employeelanguage.CreatedOn.HasValue AndAlso h_employeelanguage.CreatedOn.Value <> DateTime.MinValue Then
				obj = h_employeelanguage.CreatedOn
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
			If h_employeelanguage.LastModifiedBy.HasValue Then
				obj = h_employeelanguage.LastModifiedBy
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
			If h_employeelanguage.LastModifiedOn.HasValue AndAlso h_employeelanguage.LastModifiedOn.Value <> DateTime.MinValue Then
				obj = h_employeelanguage.LastModifiedOn
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)
			Try
				' Without a transaction Enterprise Library opens and uses its own connection; with
				' one, the command runs on the transaction's connection.
				If transaction Is Nothing Then
                    ' scope_identity() comes back as a decimal-typed object, so CInt converts it;
                    ' for example a returned 42D sets EmployeeLanguageId to 42.
                    EmployeeLanguageId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    EmployeeLanguageId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
			Catch ex As Exception
				' Any failure is rethrown to the caller; EmployeeLanguageId keeps whatever value
				' it had before the call.
				Throw ex
			Finally
				' Only a connection this method obtained itself is closed; when a transaction was
				' passed in, its connection belongs to the caller and must stay open for later
				' commands and the commit.
				If transaction Is Nothing Then
					If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update overloads"

        ''' <summary>
        ''' Updates the row whose EmployeeLanguageId matches the entity, on the default connection,
        ''' and returns the number of rows affected.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage) As Integer
            Dim Result As Integer
            Result = Update(h_employeelanguage, Nothing, Nothing, String.Empty)
            Return Result
        End Function

        Public Overloads Shared  Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim Result As Integer
            Result = Update(h_employeelanguage, Nothing, transaction, String.Empty)
            Return Result
        End Function

        Public Overloads Shared  Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim Result As Integer
            Result = Update(h_employeelanguage, Nothing, transaction, connectionStringName)
            Return Result
        End Function


        ''' <summary>
        ''' A non-empty criteria string replaces the key match, so every row matching it receives
        ''' the same values; the entity's EmployeeLanguageId is then ignored.
        ''' </summary>
        Public Overloads Shared  Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal criteria As String) As Integer
            Dim Result As Integer
            Result = Update(h_employeelanguage, criteria, Nothing, String.Empty)
            Return Result
        End Function

        Public Overloads Shared  Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim Result As Integer
            Result = Update(h_employeelanguage, criteria, Nothing, connectionStringName)
            Return Result
        End Function


        Public Overloads Shared  Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim Result As Integer
            Result = Update(h_employeelanguage, criteria, transaction, String.Empty)
            Return Result
        End Function


        ''' <summary>
        ''' Central update used by all overloads; only properties that have a value are written, so
        ''' an entity with just EmployeeId set leaves LanguageId and the audit columns untouched.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim parameterValues As New stringbuilder

            ' The SET list is built from HasValue checks; the parameter block below repeats the
            ' same checks so each placeholder has exactly one matching parameter, and the two
            ' blocks must be changed together.
            If h_employeelanguage.EmployeeId.HasValue Then
                ' A comma is added only when something is already in the buffer, which keeps the
                ' first assignment from starting with ", ".
                If Not String.IsNullOrEmpty(parameterValues.ToString()) Then parameterValues.Append(", ")
                parameterValues.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If

            If h_employeelanguage.LanguageId.HasValue Then
                If Not String.IsNullOrEmpty(parameterValues.ToString()) Then parameterValues.Append(", ")
                parameterValues.AppendFormat("LanguageId = {0}", db.BuildParameterName("LanguageId"))
            End If

            If h_employeelanguage.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(parameterValues.ToString()) Then parameterValues.Append(", ")
                parameterValues.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If h_employeelanguage.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(parameterValues.ToString()) Then parameterValues.Append(", ")
                parameterValues.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If h_employeelanguage.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(parameterValues.ToString()) Then parameterValues.Append(", ")
                parameterValues.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If h_employeelanguage.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(parameterValues.ToString()) Then parameterValues.Append(", ")
                parameterValues.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

			' When no property has a value there is nothing to set; 0 is returned without
			' contacting the database, the same result as an update that matched no rows.
			If parameterValues.Length = 0 Then
				Return 0
			End If

			' Example with default criteria and EmployeeId=5, LastModifiedOn set: "EmployeeId =
			' @EmployeeId, LastModifiedOn = @LastModifiedOn  where  EmployeeLanguageId =
			' @EmployeeLanguageId"; a supplied criteria is appended verbatim after " where ".
			If string.IsNullOrEmpty(criteria) Then
				parameterValues.AppendFormat("  where  EmployeeLanguageId = {0}",db.BuildParameterName("EmployeeLanguageId"))
			Else
				parameterValues.AppendFormat(" where {0}",criteria)
			End If

            ' The verb is prefixed only after the SET list is known to be non-empty, so the early
            ' return never builds an incomplete statement.
            parameterValues.Insert(0, "update h_EmployeeLanguage set ")
            dbCommand = db.GetSqlStringCommand(parameterValues.ToString())

            If h_employeelanguage.EmployeeId.HasValue Then
                ' Integer.MinValue works as an explicit "set to NULL" marker: a value that is
                ' present but equal to MinValue is sent as DBNull.Value, while a value with no
                ' HasValue leaves the column unchanged.
                If h_employeelanguage.EmployeeId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32,h_employeelanguage.EmployeeId)
                End If
            End If

            If h_employeelanguage.LanguageId.HasValue Then
                If h_employeelanguage.LanguageId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LanguageId"), DbType.Int32,h_employeelanguage.LanguageId)
                End If
            End If

            If h_employeelanguage.CreatedBy.HasValue Then
                If h_employeelanguage.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32,h_employeelanguage.CreatedBy)
                End If
            End If

            If h_employeelanguage.CreatedOn.HasValue Then
                ' DateTime.MinValue plays the same role for the date columns, clearing CreatedOn
                ' to NULL.
                If h_employeelanguage.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime,h_employeelanguage.CreatedOn)
                End If
            End If

            If h_employeelanguage.LastModifiedBy.HasValue Then
                If h_employeelanguage.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32,h_employeelanguage.LastModifiedBy)
                End If
            End If

            If h_employeelanguage.LastModifiedOn.HasValue Then
                If h_employeelanguage.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,h_employeelanguage.LastModifiedOn)
                End If
            End If


			' The key parameter is bound only when the WHERE clause uses it; with custom criteria
			' no EmployeeLanguageId parameter is added.
			If string.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeLanguageId"), DbType.Int32,h_employeelanguage.EmployeeLanguageId)
			End If

            Try
                Dim returnValue As Integer
                If transaction Is Nothing Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' ExecuteNonQuery's affected-row count is returned, so 0 means no row matched the
                ' key or criteria.
                Return returnValue
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete overloads"

        ''' <summary>
        ''' Deletes the row with the entity's EmployeeLanguageId on the default connection and
        ''' returns the affected-row count.
        ''' </summary>
        Public Overloads  Shared Function Delete(ByVal h_employeelanguage As  H_EmployeeLanguage) As Integer
            Dim Result As Integer
            Result = Delete(h_employeelanguage, Nothing, Nothing, String.Empty)
            Return Result
        End Function

        Public Overloads  Shared Function Delete(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim Result As Integer
            Result = Delete(h_employeelanguage, Nothing, transaction, String.Empty)
            Return Result
        End Function

        Public Overloads  Shared Function Delete(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim Result As Integer
            Result = Delete(h_employeelanguage, Nothing, transaction, connectionStringName)
            Return Result
        End Function


        ''' <summary>
        ''' Deletes every row matching criteria; a null entity is passed, so criteria must not be
        ''' empty, because the key path reads EmployeeLanguageId from the entity.
        ''' </summary>
        Public Overloads  Shared Function Delete(ByVal criteria As String) As Integer
            Dim Result As Integer
            Result = Delete(Nothing, criteria, Nothing, String.Empty)
            Return Result
        End Function

        Public Overloads  Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim Result As Integer
            Result = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return Result
        End Function


        Public Overloads  Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Dim Result As Integer
            Result = Delete(Nothing, criteria, transaction, String.Empty)
            Return Result
        End Function


        ''' <summary>
        ''' Builds "delete from h_EmployeeLanguage" plus either a key match or the caller's
        ''' criteria; when criteria is empty, h_employeelanguage must not be Nothing.
        ''' </summary>
        Public Overloads  Shared Function Delete(ByVal h_employeelanguage As  H_EmployeeLanguage, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim result As Integer

            Dim parameterValue As New StringBuilder

            parameterValue.AppendFormat("delete from h_EmployeeLanguage")

			 ' Example: empty criteria gives " where EmployeeLanguageId =  @EmployeeLanguageId";
			 ' criteria "EmployeeId = 7" gives " where EmployeeId = 7", removing all of that
			 ' employee's rows.
			 If string.IsNullOrEmpty(criteria) Then
               parameterValue.AppendFormat(" where EmployeeLanguageId =  {0}",db.BuildParameterName("EmployeeLanguageId"))
			Else
				parameterValue.AppendFormat(" where {0}",criteria)
			End If

            dbCommand = db.GetSqlStringCommand(parameterValue.ToString())

            If string.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeLanguageId"), DbType.Int32,h_employeelanguage.EmployeeLanguageId)
			End If
			

            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(dbCommand)
                Else
                    result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert and Update, only a connection not tied to a caller's transaction is
                ' closed.
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            ' The count of deleted rows; 0 when nothing matched.
            Return result
        End Function

#End Region

#Region "RetrieveAll overloads"

        ''' <summary>
        ''' Returns all rows from "select * from h_EmployeeLanguage", filtered by criteria when
        ''' given (criteria is inserted verbatim after " where "); no matches give an empty list,
        ''' not Nothing.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of H_EmployeeLanguage)
            Dim db As Database
            Dim sql As String = "select * from h_EmployeeLanguage"

            If Not (String.IsNullOrEmpty(criteria)) Then
                sql = sql & " where " & criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' BuildList reads every row before the Return completes, so closing the reader in
                ' Finally afterwards does not lose data.
                dataReader = db.ExecuteReader(CommandType.Text, sql)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether BuildList succeeded or threw, which also releases
                ' the connection that ExecuteReader opened for it.
                If ((dataReader Is Nothing) = False) AndAlso (dataReader.IsClosed = False) Then
                    dataReader.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' No criteria and the default connection, so every row in the table is loaded.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of H_EmployeeLanguage)
            Dim result As List(Of H_EmployeeLanguage)
            result = Retrieve(String.Empty, String.empty)
            Return result
        End Function

        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of H_EmployeeLanguage)
            Dim result As List(Of H_EmployeeLanguage)
            result = Retrieve(criteria, String.empty)
            Return result

        End Function


#End Region

#Region "RetrieveByPrimaryKey overloads"

        ''' <summary>
        ''' The integer key is formatted straight into criteria, for example 12 becomes
        ''' "EmployeeLanguageId = 12"; the first row is returned, or Nothing when the key does not
        ''' exist.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal employeelanguageid As Integer, ByVal connectionStringName As String) As h_EmployeeLanguage

            Dim result As List(Of H_EmployeeLanguage) = Retrieve(String.Format("EmployeeLanguageId = {0}", employeelanguageid), connectionStringName)

            If result.Count = 0 Then
                Return Nothing
            End If
			Return result(0)

        End Function


		Public Overloads Shared Function RetrieveByKey(ByVal employeelanguageid As Integer) As h_EmployeeLanguage

			Dim result As h_EmployeeLanguage = RetrieveByKey(employeelanguageid,String.empty)
			Return result

        End Function

#End Region


#Region "Helper methods"

        ''' <summary>
        ''' Turns each reader row into a new entity; the reader must expose all seven columns by
        ''' name, which select * provides.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of H_EmployeeLanguage)
            Dim result As New List(Of H_EmployeeLanguage)
            While dataReader.Read()
                Dim h_employeelanguage As New H_EmployeeLanguage()
                ' A DB NULL column leaves the property at its default (Nothing for a Nullable), so
                ' a NULL LanguageId reads back as HasValue = False.
                If IsDBNull(dataReader("EmployeeLanguageId")) = False  Then  h_employeelanguage.EmployeeLanguageId = Convert.ToInt32(dataReader("EmployeeLanguageId"))
                If IsDBNull(dataReader("EmployeeId")) = False  Then  h_employeelanguage.EmployeeId = Convert.ToInt32(dataReader("EmployeeId"))
                If IsDBNull(dataReader("LanguageId")) = False  Then  h_employeelanguage.LanguageId = Convert.ToInt32(dataReader("LanguageId"))
                If IsDBNull(dataReader("CreatedBy")) = False  Then  h_employeelanguage.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
                If IsDBNull(dataReader("CreatedOn")) = False  Then  h_employeelanguage.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
                If IsDBNull(dataReader("LastModifiedBy")) = False  Then  h_employeelanguage.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
                If IsDBNull(dataReader("LastModifiedOn")) = False  Then  h_employeelanguage.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))

                result.Add(h_employeelanguage)
            End While
             Return result
        End Function


        ''' <summary>
        ''' Maps DataTable rows to entities by reflection; every public property of
        ''' h_EmployeeLanguage must have a same-named column in dt, or the row indexer throws.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_EmployeeLanguage)
            ' An empty table yields Nothing rather than an empty list, unlike Retrieve; callers
            ' must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim coll As List(Of h_EmployeeLanguage) = New List(Of H_EmployeeLanguage)()
            Dim obj As h_EmployeeLanguage = New h_EmployeeLanguage()
            ' Properties are looked up once and reused for every row, so all rows are mapped
            ' against the same property set.
            Dim props() As Reflection.PropertyInfo = obj.GetType.GetProperties()
            Dim i As Integer = 0
            Dim dr As DataRow

            While i < dt.Rows.Count
                dr = dt.Rows(i)
                obj = New h_EmployeeLanguage()
                Dim j As Integer = 0
                While j < props.Length
                    Dim pi As Reflection.PropertyInfo = CType(props(j), Reflection.PropertyInfo)
                    ' DBNull is mapped to Nothing so Nullable properties come back unset instead
                    ' of failing to convert.
                    If (dr(pi.Name) Is DBNull.Value) Then
                        pi.SetValue(obj, Nothing, Nothing)
                    Else
                        ' The raw column value is assigned without conversion, so each column's
                        ' type must already match its property's type.
                        pi.SetValue(obj, dr(pi.Name), Nothing)
                    End If
                    j += 1
                End While
                coll.Add(obj)
                i += 1
            End While

            obj = Nothing
            props = Nothing

            Return coll
        End Function

        ''' <summary>
        ''' Reverse of ToListOfObjects: builds one column per public property and one row per
        ''' entity; an empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable( ByVal h_employeelanguageList As List(Of h_EmployeeLanguage)) As DataTable
            If h_employeelanguageList.Count = 0 Then
                Return Nothing
            End If
            ' The column set is taken from the first element's runtime type and applied to every
            ' element.
            Dim props() As Reflection.PropertyInfo = h_employeelanguageList(0).GetType.GetProperties()
            Dim col As DataColumn
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While i < props.Length
                Dim pi As Reflection.PropertyInfo = CType(props(i), Reflection.PropertyInfo)
                ' DataColumn does not accept Nullable types, so the inner type is extracted from
                ' the type name: "System.Nullable`1[System.Int32]" is cut at "[" and stripped of
                ' brackets to "System.Int32", then resolved with Type.GetType (no throw, ignore
                ' case).
                If (pi.PropertyType.IsGenericType) Then
                    col = New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True))
                Else
                    col = New DataColumn(pi.Name, pi.PropertyType)
                End If
                dt.Columns.Add(col)
                i += 1
            End While

            Dim obj As h_EmployeeLanguage
            Dim dr As DataRow
            i = 0
            While i < h_employeelanguageList.Count
                obj = CType(h_employeelanguageList(i), h_EmployeeLanguage)
                dr = dt.NewRow()
                Dim j As Integer = 0
                While j < props.Length
                    Dim pi As Reflection.PropertyInfo = CType(props(j), Reflection.PropertyInfo)
                    ' A property returning Nothing is stored as DBNull.Value, so an unset
                    ' EmployeeId becomes a null cell rather than an error.
                    If pi.GetValue(obj, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(obj, Nothing)
                    End If
                    j += 1
                End While
                dt.Rows.Add(dr)
                i += 1
            End While

            dr = Nothing
            props = Nothing

            Return dt
        End Function

#End Region

    End Class

End Namespace
