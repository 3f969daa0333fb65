Namespace DataAccessLayer
''' <summary>
''' Static data-access class that maps the GL entry model onto the x_GLEntry table with hand-built,
''' parameterised SQL run through Enterprise Library's Database object; every member is Shared, so
''' no state is kept between calls.
''' </summary>
Public Class x_GLEntryDalc

#Region "Save Methods"

	''' <summary>
	''' These Insert overloads only fill in defaults and forward to the full overload at the end of
	''' the region: Nothing for the transaction, String.Empty for the connection string name
	''' (meaning the configured default), and a throwaway local for the new key when the caller did
	''' not ask for it.
	''' </summary>
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry)
		Dim GLEntryId As Integer = 0
		Insert(x_glentry, Nothing, String.Empty, GLEntryId)
	End Sub
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal connectionStringName As String)
		Dim GLEntryId As Integer = 0
		Insert(x_glentry, Nothing, connectionStringName, GLEntryId)
	End Sub
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByRef GLEntryId As Integer)
		Insert(x_glentry, Nothing, String.Empty, GLEntryId)
	End Sub
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal connectionStringName As String, ByRef GLEntryId As Integer)
		Insert(x_glentry, Nothing, connectionStringName, GLEntryId)
	End Sub
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction, ByRef GLEntryId As Integer)
		Insert(x_glentry, transaction, String.Empty, GLEntryId)
	End Sub
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
		Dim GLEntryId As Integer = 0
		Insert(x_glentry, transaction, connectionStringName, GLEntryId)
	End Sub
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction)
		Dim GLEntryId As Integer = 0
		Insert(x_glentry, transaction, String.Empty, GLEntryId)
	End Sub
	''' <summary>
	''' Inserts one row and writes the identity value the database generated back into GLEntryId.
	''' The entry's own GLEntryId is never read here, so the key column is left for the database to
	''' assign.
	''' </summary>
	Public Shared Sub Insert(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef GLEntryId As Integer)
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		' An empty or Nothing name falls back to the connection string name held by ConfigManager,
		' so the one-argument overloads always hit the application's default database. The same
		' rule is repeated in Update, Delete and Retrieve.
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand


		Dim sqlQuery As New System.Text.StringBuilder()
		sqlQuery.Append("insert into x_GLEntry(")

		' The column list and the VALUES placeholders below must stay in the same order and count.
		' Each placeholder name must also match the name passed to AddInParameter further down, or
		' the command will fail to bind.
		sqlQuery.Append("[TransactionDate], [AccountHeadId], [TransactionAmount], [TransactionType], [ModeOfTransaction], [Narration], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")

		' BuildParameterName adds the provider's parameter prefix, for example "@TransactionDate"
		' on SQL Server, so the SQL text and the parameter collection use identical names.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("TransactionDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ModeOfTransaction"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Narration"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' The trailing SELECT runs in the same batch as the INSERT, so ExecuteScalar below returns
		' the identity created by this statement rather than one produced elsewhere on the
		' connection.
		sqlQuery.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		' One Object variable is reused for every parameter. Each value is boxed as is, or
		' replaced by DBNull so that the column is written as SQL NULL.
		Dim param As Object
		' For dates, both "no value" and DateTime.MinValue become NULL. An entry whose
		' TransactionDate is left at MinValue is therefore stored with a NULL date, not with year
		' 1.
		If x_glentry.TransactionDate.HasValue AndAlso x_glentry.TransactionDate.Value <> DateTime.MinValue Then
			param = x_glentry.TransactionDate
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, param)

		' Integer and decimal fields only test HasValue here, so Integer.MinValue is inserted as a
		' real number. This differs from Update, which turns MinValue into NULL.
		If x_glentry.AccountHeadId.HasValue Then
			param = x_glentry.AccountHeadId
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), System.Data.DbType.Int32, param)

		If x_glentry.TransactionAmount.HasValue Then
			param = x_glentry.TransactionAmount
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), System.Data.DbType.Decimal, param)

		If x_glentry.TransactionType.HasValue Then
			param = x_glentry.TransactionType
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), System.Data.DbType.Int32, param)

		If x_glentry.ModeOfTransaction.HasValue Then
			param = x_glentry.ModeOfTransaction
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), System.Data.DbType.Int32, param)

		' Only Nothing becomes NULL. An empty string is stored as an empty string.
		If (Not x_glentry.Narration Is Nothing) Then
			param = x_glentry.Narration
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Narration"), System.Data.DbType.[String], param)

		If x_glentry.OrgElementId.HasValue Then
			param = x_glentry.OrgElementId
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), System.Data.DbType.Int32, param)

		If x_glentry.CreatedBy.HasValue Then
			param = x_glentry.CreatedBy
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, param)

		If x_glentry.CreatedOn.HasValue AndAlso x_glentry.CreatedOn.Value <> DateTime.MinValue Then
			param = x_glentry.CreatedOn
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, param)

		If x_glentry.LastModifiedBy.HasValue Then
			param = x_glentry.LastModifiedBy
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, param)

		If x_glentry.LastModifiedOn.HasValue AndAlso x_glentry.LastModifiedOn.Value <> DateTime.MinValue Then
			param = x_glentry.LastModifiedOn
		Else
			param = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, param)

		Try
			If transaction Is Nothing Then
				' SCOPE_IDENTITY() comes back as a numeric value, boxed as Decimal, so CType
				' converts it to Integer. If the INSERT produced no identity, the DBNull result
				' makes this cast throw.
				GLEntryId = CType(db.ExecuteScalar(dbCommand), Integer)
			Else
				GLEntryId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' A connection is closed here only when no transaction was passed. With a transaction,
			' the connection belongs to the caller and must stay open until they commit or roll
			' back.
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Update overloads forward to the full version. Passing Nothing as criteria means "match on
	''' the entry's GLEntryId". The return value is the number of rows affected.
	''' </summary>
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry) As Integer
		Return Update(x_glentry, Nothing, Nothing, String.Empty)
	End Function
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Update(x_glentry, Nothing, transaction, String.Empty)
	End Function
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(x_glentry, Nothing, transaction, connectionStringName)
	End Function
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal criteria As String) As Integer
		Return Update(x_glentry, criteria, Nothing, String.Empty)
	End Function
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(x_glentry, criteria, Nothing, connectionStringName)
	End Function
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Update(x_glentry, criteria, transaction, String.Empty)
	End Function
	''' <summary>
	''' Builds a partial UPDATE. Only fields that hold a value go into the SET list, so leaving a
	''' field as Nothing keeps the stored column unchanged. To write NULL, set the field to its
	''' type's MinValue sentinel instead.
	''' </summary>
	Public Shared Function Update(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand

		Dim sqlQuery As New System.Text.StringBuilder()

		' Each block adds ", " only when the builder already holds text. For example, with only
		' AccountHeadId and Narration set, the list becomes "AccountHeadId = @AccountHeadId,
		' Narration = @Narration".
		If x_glentry.TransactionDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
		End If

		If x_glentry.AccountHeadId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If

		If x_glentry.TransactionAmount.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
		End If

		If x_glentry.TransactionType.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
		End If

		If x_glentry.ModeOfTransaction.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("ModeOfTransaction = {0}", db.BuildParameterName("ModeOfTransaction"))
		End If

		' Narration has no NULL sentinel. Nothing leaves the column untouched, and any string,
		' including an empty one, overwrites it.
		If x_glentry.Narration IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Narration = {0}", db.BuildParameterName("Narration"))
		End If

		If x_glentry.OrgElementId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If

		If x_glentry.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If x_glentry.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If x_glentry.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If x_glentry.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' If no field was set, the method returns 0 without opening a connection. This check works
		' only because the "update x_GLEntry set " prefix is inserted afterwards.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' Without criteria the row is matched by primary key. With criteria, the text is appended
		' verbatim as the WHERE clause, so one call can update many rows, and GLEntryId is not
		' bound.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  GLEntryId = {0}", db.BuildParameterName("GLEntryId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The prefix goes in last so the SET list can be built and length-tested on its own. The
		' result reads, for example, "update x_GLEntry set Narration = @Narration  where
		' GLEntryId = @GLEntryId".
		sqlQuery.Insert(0, "update x_GLEntry set ")

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		' Parameters are added under exactly the same HasValue or IsNot Nothing tests used for the
		' SET list. The two sections must change together, or the SQL will reference a missing
		' parameter.
		If x_glentry.TransactionDate.HasValue Then
			' A MinValue sentinel is translated to DBNull, so a field set to DateTime.MinValue,
			' Integer.MinValue or Decimal.MinValue clears the column to NULL.
			If x_glentry.TransactionDate = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), System.Data.DbType.DateTime, x_glentry.TransactionDate)
			End If
		End If

		If x_glentry.AccountHeadId.HasValue Then
			If x_glentry.AccountHeadId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), System.Data.DbType.Int32, x_glentry.AccountHeadId)
			End If
		End If

		If x_glentry.TransactionAmount.HasValue Then
			If x_glentry.TransactionAmount = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), System.Data.DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), System.Data.DbType.Decimal, x_glentry.TransactionAmount)
			End If
		End If

		If x_glentry.TransactionType.HasValue Then
			If x_glentry.TransactionType = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), System.Data.DbType.Int32, x_glentry.TransactionType)
			End If
		End If

		If x_glentry.ModeOfTransaction.HasValue Then
			If x_glentry.ModeOfTransaction = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), System.Data.DbType.Int32, x_glentry.ModeOfTransaction)
			End If
		End If

		If (Not x_glentry.Narration Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Narration"), System.Data.DbType.[String], x_glentry.Narration)
		End If


		If x_glentry.OrgElementId.HasValue Then
			If x_glentry.OrgElementId = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), System.Data.DbType.Int32, x_glentry.OrgElementId)
			End If
		End If

		If x_glentry.CreatedBy.HasValue Then
			If x_glentry.CreatedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, x_glentry.CreatedBy)
			End If
		End If

		If x_glentry.CreatedOn.HasValue Then
			If x_glentry.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, x_glentry.CreatedOn)
			End If
		End If

		If x_glentry.LastModifiedBy.HasValue Then
			If x_glentry.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, x_glentry.LastModifiedBy)
			End If
		End If

		If x_glentry.LastModifiedOn.HasValue Then
			If x_glentry.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, x_glentry.LastModifiedOn)
			End If
		End If

		' GLEntryId is bound only in key mode, which is the only case where its placeholder was
		' written into the WHERE clause. The entry's GLEntryId must therefore hold the target key.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("GLEntryId"), System.Data.DbType.Int32, x_glentry.GLEntryId)
		End If

		' ExecuteNonQuery returns the affected row count. A result of 0 in key mode means no row
		' had that GLEntryId.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function
#End Region

#Region "Delete Methods"

	''' <summary>
	''' Entry-based overloads delete by the entry's GLEntryId. Criteria-based overloads pass Nothing
	''' for the entry and delete every row matching the criteria text.
	''' </summary>
	Public Shared Function Delete(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry) As Integer
		Return Delete(x_glentry, Nothing, Nothing, String.Empty)
	End Function
	Public Shared Function Delete(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Delete(x_glentry, Nothing, transaction, String.Empty)
	End Function
	Public Shared Function Delete(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(x_glentry, Nothing, transaction, connectionStringName)
	End Function
	''' <summary>
	''' When only criteria are passed, they must not be empty. Otherwise the method falls into key
	''' mode and reads GLEntryId from a Nothing entry.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function
	''' <summary>
	''' Runs a single DELETE. The WHERE clause is either the key placeholder or the caller's
	''' criteria, appended unchanged, and there is no path that deletes without a WHERE clause.
	''' </summary>
	Public Shared Function Delete(ByVal x_glentry As Pelravia.Bank.Model.x_GLEntry, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As System.Data.Common.DbCommand

		Dim sqlQuery As New System.Text.StringBuilder()
		sqlQuery.AppendFormat("delete from x_GLEntry")
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where GLEntryId =  {0}", db.BuildParameterName("GLEntryId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		' The key parameter is bound under the same empty-criteria test that wrote its
		' placeholder, keeping the SQL and the parameter list in step.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("GLEntryId"), System.Data.DbType.Int32, x_glentry.GLEntryId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not dbCommand.Connection Is Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function


#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' Returns every row of x_GLEntry, or only those matching the raw criteria text, mapped to
	''' model objects. No match gives an empty list, never Nothing.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_GLEntry)

		Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
		Dim sql As String = "select * from x_GLEntry"
		' Criteria are plain SQL spliced after " where ", for example "AccountHeadId = 5". Empty
		' or Nothing criteria return the whole table.
		If Not String.IsNullOrEmpty(criteria) Then
			sql = sql + " where " + criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As System.Data.Common.DbDataReader = Nothing

		Try
			' The reader keeps its connection open while BuildList runs. Closing it in Finally
			' releases the connection whether or not mapping throws.
			dataReader = db.ExecuteReader(System.Data.CommandType.Text, sql)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If (Not dataReader Is Nothing) Then
				If (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End If
		End Try
	End Function

	Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_GLEntry)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_GLEntry)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Looks up one entry by key through Retrieve. It returns Nothing when no row matches, and the
	''' first mapped row otherwise.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal glentryid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_GLEntry
		' The integer is formatted straight into the criteria, so 42 becomes "GLEntryId = 42".
		Dim x_glentryList As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_GLEntry) = Retrieve(String.Format("GLEntryId = {0}", glentryid), connectionStringName)
		If x_glentryList.Count = 0 Then
			Return Nothing
		Else
			Return x_glentryList(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(ByVal glentryid As Integer) As Pelravia.Bank.Model.x_GLEntry
		Return RetrieveByKey(glentryid, String.Empty)
	End Function

#End Region

#Region "DataTable <-> Object Mapper"

	''' <summary>
	''' Reads every remaining row into a new model. Columns are looked up by name, so each of these
	''' twelve columns must be present in the result set, or the indexer throws.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.x_GLEntry)
		Dim x_glentryList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.x_GLEntry)

		Dim model As Pelravia.Bank.Model.x_GLEntry
		While dataReader.Read()
			model = New Pelravia.Bank.Model.x_GLEntry()
			' A NULL column is skipped, which leaves the model's property at its default, Nothing
			' for the nullable fields. Non-NULL values are cast to the property's underlying type.
			If Not IsDBNull(dataReader("GLEntryId")) Then model.GLEntryId = CType(dataReader("GLEntryId"), Integer)
			If Not IsDBNull(dataReader("TransactionDate")) Then model.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
			If Not IsDBNull(dataReader("AccountHeadId")) Then model.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
			If Not IsDBNull(dataReader("TransactionAmount")) Then model.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)
			If Not IsDBNull(dataReader("TransactionType")) Then model.TransactionType = CType(dataReader("TransactionType"), Integer)
			If Not IsDBNull(dataReader("ModeOfTransaction")) Then model.ModeOfTransaction = CType(dataReader("ModeOfTransaction"), Integer)
			If Not IsDBNull(dataReader("Narration")) Then model.Narration = CType(dataReader("Narration"), String)
			If Not IsDBNull(dataReader("OrgElementId")) Then model.OrgElementId = CType(dataReader("OrgElementId"), Integer)
			If Not IsDBNull(dataReader("CreatedBy")) Then model.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			If Not IsDBNull(dataReader("CreatedOn")) Then model.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			If Not IsDBNull(dataReader("LastModifiedBy")) Then model.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			If Not IsDBNull(dataReader("LastModifiedOn")) Then model.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			x_glentryList.Add(model)
		End While

		Return x_glentryList
	End Function

	''' <summary>
	''' Converts a DataTable, such as one produced by ToDataTable, back into model objects by
	''' reflection. Each public property is matched to a column of the same name.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_GLEntry)
		' An empty table gives Nothing rather than an empty list, so callers must check for
		' Nothing before using the result.
		If dt.Rows.Count = 0 Then Return Nothing
		Dim x_glentryList As New List(Of Pelravia.Bank.Model.x_GLEntry)
		Dim x_glentry As Pelravia.Bank.Model.x_GLEntry
		Dim objList As New Pelravia.Bank.Model.x_GLEntry
		Dim dr As DataRow
		' Properties are read once from a template instance and reused for every row. Each
		' property name must exist as a column, or the row lookup throws.
		Dim props As System.Reflection.PropertyInfo() = objList.GetType().GetProperties()

		Dim i As Integer = 0, length As Integer = dt.Rows.Count
		While i < length
			dr = dt.Rows(i)
			x_glentry = New Pelravia.Bank.Model.x_GLEntry()
			For Each p As System.Reflection.PropertyInfo In props
				' DBNull becomes Nothing on the property. Other cells are assigned as stored, so
				' the column type must be assignable to the property, for example Int32 into
				' Integer?.
				If dr(p.Name) Is DBNull.Value Then
					p.SetValue(x_glentry, Nothing, Nothing)
				Else
					p.SetValue(x_glentry, dr(p.Name), Nothing)
				End If
			Next
			x_glentryList.Add(x_glentry)
			i += 1
		End While
		Return x_glentryList
	End Function
	''' <summary>
	''' Builds a DataTable with one column per public property of the model and one row per entry.
	''' It returns Nothing for an empty list.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_glentryList As List(Of Pelravia.Bank.Model.x_GLEntry)) As DataTable
		If x_glentryList.Count = 0 Then Return Nothing
		' Columns come from the runtime type of the first item, which is applied to every item in
		' the list.
		Dim props As System.Reflection.PropertyInfo() = x_glentryList(0).GetType().GetProperties()
		Dim dt As DataTable = New DataTable()
		Dim tempType As Type
		For Each p As System.Reflection.PropertyInfo In props
			If (p.PropertyType.IsGenericType) Then
				' DataColumn cannot hold a Nullable type, so the inner type name is cut out of the
				' type's text. "System.Nullable`1[System.Int32]" becomes "System.Int32", which is
				' then resolved with throwOnError False and ignoreCase True.
				tempType = System.Type.[GetType](p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)
				dt.Columns.Add(New DataColumn(p.Name, tempType))
			Else
				dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
			End If
		Next
		Dim i As Integer = 0, length As Integer = x_glentryList.Count
		Dim x_glentry As Pelravia.Bank.Model.x_GLEntry
		While i < length
			x_glentry = x_glentryList(i)
			Dim dr As DataRow = dt.NewRow()
			For Each p As System.Reflection.PropertyInfo In props
				' Nothing is written as DBNull so empty nullable fields survive the round trip.
				' ToListOfObjects turns DBNull back into Nothing.
				If p.GetValue(x_glentry, Nothing) Is Nothing Then
					dr(p.Name) = DBNull.Value
				Else
					dr(p.Name) = p.GetValue(x_glentry, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
			i += 1
		End While
		Return dt
	End Function

#End Region

End Class
End Namespace
