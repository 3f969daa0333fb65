#Region "Namespaces"

Imports System.Data.Common
Imports System.Text

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection

#End Region

Namespace DataAccessLayer
#Region "x_ReconciliationHead Data Access Component"

	''' <summary>
	''' Holds only Shared members, so no instance state is kept between calls. Each public overload
	''' funnels into one full-argument Insert, Update or Delete, which builds SQL text with provider
	''' parameter names and runs it on its own or on the caller's transaction. Retrieve turns reader
	''' rows into model objects through BuildList. ToListOfObjects and ToDataTable convert between
	''' lists and DataTables by reflection over the model's public properties.
	''' </summary>
	Public Class x_ReconciliationHeadDalc

#Region "Insert Methods"

		''' <summary>
		''' The generated key is written into a local and then dropped; use a ByRef overload to get
		''' the new ReconciliationHeadId back.
		''' </summary>
		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead)

			Dim reconciliationheadid As Integer
			Insert(x_reconciliationhead, Nothing, String.Empty, reconciliationheadid)

		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal connectionStringName As String)

			Dim reconciliationheadid As Integer
			Insert(x_reconciliationhead, Nothing, connectionStringName, reconciliationheadid)

		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByRef ReconciliationHeadId As Integer)

			Insert(x_reconciliationhead, Nothing, String.Empty, ReconciliationHeadId)

		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal connectionStringName As String, ByRef ReconciliationHeadId As Integer)

			Insert(x_reconciliationhead, Nothing, connectionStringName, ReconciliationHeadId)

		End Sub

		''' <summary>
		''' With a transaction, the connection string name is left empty, so the Database instance
		''' comes from the configured default name while the statement runs on the transaction's
		''' connection.
		''' </summary>
		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As System.Data.Common.DbTransaction, ByRef ReconciliationHeadId As Integer)

			Insert(x_reconciliationhead, transaction, String.Empty, ReconciliationHeadId)

		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

			Dim ReconciliationHeadID As Integer
			Insert(x_reconciliationhead, transaction, connectionStringName, ReconciliationHeadId)

		End Sub

		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As System.Data.Common.DbTransaction)

			Dim ReconciliationHeadId As Integer
			Insert(x_reconciliationhead, transaction, String.Empty, ReconciliationHeadId)
		End Sub

		''' <summary>
		''' Every Insert overload ends here. When transaction is Nothing the statement runs on its
		''' own connection; otherwise it joins the caller's transaction and leaves commit or
		''' rollback to the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReconciliationHeadId As Integer)

			Dim dbHelper As Database

			' An empty or Nothing connectionStringName falls back to
			' ConfigManager.ConnectionStringName, so a named connection is only used when the
			' caller passes one.
			If String.IsNullOrEmpty(connectionStringName) Then
				dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New System.Text.StringBuilder
			Dim dbParam_accountheadid As Object
			Dim dbParam_accountid As Object
			Dim dbParam_createdby As Object
			Dim dbParam_createdon As Object
			Dim dbParam_lastmodifiedby As Object
			Dim dbParam_lastmodifiedon As Object

			sqlQuery.Append("insert into x_ReconciliationHead(")
			sqlQuery.Append("[AccountHeadId], [AccountId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			' BuildParameterName gives the provider's parameter form, such as @AccountHeadId on
			' SQL Server; the same call is repeated when adding parameters so the names in the SQL
			' text and in the parameter list match.
			sqlQuery.Append(String.Format("{0}", dbHelper.BuildParameterName("AccountHeadId")))
			sqlQuery.Append(String.Format(", {0}", dbHelper.BuildParameterName("AccountId")))
			sqlQuery.Append(String.Format(", {0}", dbHelper.BuildParameterName("CreatedBy")))
			sqlQuery.Append(String.Format(", {0}", dbHelper.BuildParameterName("CreatedOn")))
			sqlQuery.Append(String.Format(", {0}", dbHelper.BuildParameterName("LastModifiedBy")))
			sqlQuery.Append(String.Format(", {0}", dbHelper.BuildParameterName("LastModifiedOn")))
			sqlQuery.Append(")")

			' retrieve identity by scope_identity appended to the insert statement
			sqlQuery.Append(" select scope_identity()")

			dbCommand = dbHelper.GetSqlStringCommand(sqlQuery.ToString())

			' Integer fields become NULL only when they are Nothing; unlike Update, there is no
			' Int32.MinValue sentinel on insert, so MinValue would be stored as that number.
			If x_reconciliationhead.AccountHeadId IsNot Nothing Then
				dbParam_accountheadid = x_reconciliationhead.AccountHeadId
			Else
				dbParam_accountheadid = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountHeadId"), DbType.Int32, dbParam_accountheadid)

			If x_reconciliationhead.AccountId IsNot Nothing Then
				dbParam_accountid = x_reconciliationhead.AccountId
			Else
				dbParam_accountid = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountId"), DbType.Int32, dbParam_accountid)

			If x_reconciliationhead.CreatedBy IsNot Nothing Then
				dbParam_createdby = x_reconciliationhead.CreatedBy
			Else
				dbParam_createdby = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, dbParam_createdby)

			' Both Nothing and DateTime.MinValue are written as NULL. For example, a new object
			' whose CreatedOn was never set holds MinValue and inserts a NULL CreatedOn.
			If x_reconciliationhead.CreatedOn IsNot Nothing AndAlso x_reconciliationhead.CreatedOn.Value <> DateTime.MinValue Then
				dbParam_createdon = x_reconciliationhead.CreatedOn
			Else
				dbParam_createdon = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam_createdon)

			If x_reconciliationhead.LastModifiedBy IsNot Nothing Then
				dbParam_lastmodifiedby = x_reconciliationhead.LastModifiedBy
			Else
				dbParam_lastmodifiedby = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParam_lastmodifiedby)

			If x_reconciliationhead.LastModifiedOn IsNot Nothing AndAlso x_reconciliationhead.LastModifiedOn.Value <> DateTime.MinValue Then
				dbParam_lastmodifiedon = x_reconciliationhead.LastModifiedOn
			Else
				dbParam_lastmodifiedon = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam_lastmodifiedon)


			Try

				If transaction Is Nothing Then

					' ExecuteScalar returns the first column of the first result row, which is the
					' scope_identity() value appended to the batch; CType converts that numeric
					' value to Integer for the ByRef key.
					ReconciliationHeadId = CType(dbHelper.ExecuteScalar(dbCommand), Integer)
				Else

					ReconciliationHeadId = CType(dbHelper.ExecuteScalar(dbCommand, transaction), Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it; with a transaction the
				' connection belongs to the caller and must stay open until they commit or roll
				' back.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' Passes no criteria, so the row is matched by the object's own ReconciliationHeadId.
		''' </summary>
		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead) As Integer

			Update = Update(x_reconciliationhead, Nothing, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As DbTransaction) As Integer

			Update = Update(x_reconciliationhead, Nothing, transaction, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Update = Update(x_reconciliationhead, Nothing, transaction, connectionStringName)

		End Function

		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal criteria As String) As Integer

			Update = Update(x_reconciliationhead, criteria, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer

			Update = Update(x_reconciliationhead, criteria, Nothing, connectionStringName)

		End Function

		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

			Update = Update(x_reconciliationhead, criteria, transaction, String.Empty)

		End Function


		''' <summary>
		''' Every Update overload ends here. A property left as Nothing is skipped and its column
		''' stays unchanged; Int32.MinValue or DateTime.MinValue sets the column to NULL; any other
		''' value is written. The result is the number of rows the database reports as changed.
		''' </summary>
		Public Shared Function Update(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim dbHelper As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New System.Text.StringBuilder

			' Only the SET list is built at first, and the "update ... set" prefix is added later
			' at the front. That way the empty-builder test below is true only before the first
			' assignment and decides whether a comma separator is needed.
			If x_reconciliationhead.AccountHeadId IsNot Nothing Then

				If sqlQuery.ToString() <> String.Empty Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("AccountHeadId = {0}", dbHelper.BuildParameterName("AccountHeadId"))

			End If

			If x_reconciliationhead.AccountId IsNot Nothing Then

				If sqlQuery.ToString() <> String.Empty Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("AccountId = {0}", dbHelper.BuildParameterName("AccountId"))

			End If

			If x_reconciliationhead.CreatedBy IsNot Nothing Then

				If sqlQuery.ToString() <> String.Empty Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedBy = {0}", dbHelper.BuildParameterName("CreatedBy"))

			End If

			' CreatedOn is included here even when it equals DateTime.MinValue; the parameter step
			' below turns that value into NULL.
			If x_reconciliationhead.CreatedOn IsNot Nothing Then

				If sqlQuery.ToString() <> String.Empty Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedOn = {0}", dbHelper.BuildParameterName("CreatedOn"))

			End If

			If x_reconciliationhead.LastModifiedBy IsNot Nothing Then

				If sqlQuery.ToString() <> String.Empty Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedBy = {0}", dbHelper.BuildParameterName("LastModifiedBy"))

			End If

			If x_reconciliationhead.LastModifiedOn IsNot Nothing Then

				If sqlQuery.ToString() <> String.Empty Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedOn = {0}", dbHelper.BuildParameterName("LastModifiedOn"))

			End If

			' With no non-Nothing properties there is nothing to set, so 0 is returned without
			' reaching the database. Callers cannot tell this apart from a key that matched no
			' row.
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' Empty criteria targets the single row with the object's key. Any other criteria text
			' is appended verbatim as the WHERE condition, with no parameters bound for it, so it
			' can match many rows and ignores the object's key.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  ReconciliationHeadId = {0}", dbHelper.BuildParameterName("ReconciliationHeadId"))

			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' Example: AccountId = 7 and LastModifiedOn = DateTime.MinValue with the rest Nothing
			' gives "update x_ReconciliationHead set AccountId = @AccountId, LastModifiedOn =
			' @LastModifiedOn  where  ReconciliationHeadId = @ReconciliationHeadId" on SQL Server.
			sqlQuery.Insert(0, "update x_ReconciliationHead set ")

			dbCommand = dbHelper.GetSqlStringCommand(sqlQuery.ToString())

			' Each parameter block uses the same Nothing test as its SET clause above, so every
			' placeholder in the text gets exactly one parameter; changing one test without the
			' other leaves a placeholder unbound or adds an unused parameter.
			If x_reconciliationhead.AccountHeadId IsNot Nothing Then
				' Int32.MinValue marks a request to set the column to NULL, since Nothing already
				' means leave the column unchanged.
				If x_reconciliationhead.AccountHeadId.Value = Int32.MinValue Then
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountHeadId"), DbType.Int32, x_reconciliationhead.AccountHeadId)
				End If
			End If

			If x_reconciliationhead.AccountId IsNot Nothing Then
				If x_reconciliationhead.AccountId.Value = Int32.MinValue Then
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountId"), DbType.Int32, x_reconciliationhead.AccountId)
				End If
			End If

			If x_reconciliationhead.CreatedBy IsNot Nothing Then
				If x_reconciliationhead.CreatedBy.Value = Int32.MinValue Then
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, x_reconciliationhead.CreatedBy)
				End If
			End If

			If x_reconciliationhead.CreatedOn IsNot Nothing Then
				If x_reconciliationhead.CreatedOn.Value = DateTime.MinValue Then
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, x_reconciliationhead.CreatedOn)
				End If
			End If

			If x_reconciliationhead.LastModifiedBy IsNot Nothing Then
				If x_reconciliationhead.LastModifiedBy.Value = Int32.MinValue Then
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, x_reconciliationhead.LastModifiedBy)
				End If
			End If

			If x_reconciliationhead.LastModifiedOn IsNot Nothing Then
				If x_reconciliationhead.LastModifiedOn.Value = DateTime.MinValue Then
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_reconciliationhead.LastModifiedOn)
				End If
			End If

			' The key parameter is added only when the WHERE clause was built from the key, which
			' matches the branch at the top of the method.
			If String.IsNullOrEmpty(criteria) Then
				dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ReconciliationHeadId"), DbType.Int32, x_reconciliationhead.ReconciliationHeadId)

			End If

			Dim recordsAffected As Integer

			Try
				' Returns the affected-row count from ExecuteNonQuery; with the key form this is 1
				' when the row exists and 0 when it does not.
				If transaction Is Nothing Then
					recordsAffected = dbHelper.ExecuteNonQuery(dbCommand)
				Else
					recordsAffected = dbHelper.ExecuteNonQuery(dbCommand, transaction)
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

			Return recordsAffected

		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Deletes by the object's ReconciliationHeadId, so the object must not be Nothing.
		''' </summary>
		Public Shared Function Delete(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead) As Integer
			Return Delete(x_reconciliationhead, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(x_reconciliationhead, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_reconciliationhead, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Passes Nothing for the object, so criteria must be non-empty here; with empty criteria
		''' the full Delete reads the key from that Nothing object.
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
		''' Every Delete overload ends here. Empty criteria deletes the one row whose key equals the
		''' object's ReconciliationHeadId. Any other criteria text is used verbatim as the WHERE
		''' condition and may remove many rows, and the returned count says how many went.
		''' </summary>
		Public Shared Function Delete(ByVal x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim dbHelper As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As System.Data.Common.DbCommand
			Dim sqlQuery As New System.Text.StringBuilder

			sqlQuery.AppendFormat("delete from x_ReconciliationHead")

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where ReconciliationHeadId =  {0}", dbHelper.BuildParameterName("ReconciliationHeadId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = dbHelper.GetSqlStringCommand(sqlQuery.ToString)

			' The key parameter is bound only for the key-based WHERE clause; custom criteria
			' carries its own values in the text.
			If String.IsNullOrEmpty(criteria) Then
				dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ReconciliationHeadId"), DbType.Int32, x_reconciliationhead.ReconciliationHeadId)

			End If

			Dim rowsAffected As Integer
			Try
				If transaction Is Nothing Then
					rowsAffected = dbHelper.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = dbHelper.ExecuteNonQuery(dbCommand, transaction)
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

			Return rowsAffected
		End Function

#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' With empty criteria every row of the table is returned; otherwise the criteria text is
		''' appended verbatim after " where ". The result is an empty list, never Nothing, when no
		''' row matches.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_ReconciliationHead)
			Dim sqlQuery As String = "select * from x_ReconciliationHead"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " & criteria
			End If
			Dim dbHelper As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing

			Try

				' The Database object opens the connection for this reader; closing the reader in
				' Finally releases it whether BuildList finishes or throws.
				dataReader = CType(dbHelper.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				' The Return value is computed before Finally runs, so all rows are read before
				' the reader is closed.
				Return BuildList(dataReader)

			Catch ex As Exception

				Throw ex
			Finally

				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_ReconciliationHead)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_ReconciliationHead)

			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Example: key 42 yields the criteria "ReconciliationHeadId = 42". Because the key is a
		''' formatted integer, the text can only hold digits and a sign. Nothing means no such row;
		''' if several rows match, only the first read is returned.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal reconciliationheadid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_ReconciliationHead

			Dim x_reconciliationhead As List(Of Pelravia.Bank.Model.x_ReconciliationHead) = Retrieve(String.Format("ReconciliationHeadId = {0}", reconciliationheadid), connectionStringName)

			If x_reconciliationhead.Count = 0 Then
				Return Nothing
			Else
				Return x_reconciliationhead(0)
			End If

		End Function

		Public Shared Function RetrieveByKey(ByVal reconciliationheadid As Int32) As Pelravia.Bank.Model.x_ReconciliationHead

			Return RetrieveByKey(reconciliationheadid, String.Empty)
		End Function

#End Region

#Region "Build Retrieve Collections"

		''' <summary>
		''' Reads every remaining row in order, creating one new object per row. Columns are read by
		''' name, so the query must return all seven columns; select * in Retrieve satisfies this. A
		''' NULL column leaves that property at whatever a newly constructed object holds.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_ReconciliationHead)

			Dim resultsCollection As New List(Of Pelravia.Bank.Model.x_ReconciliationHead)
			Dim x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead

			While dataReader.Read()

				x_reconciliationhead = New Pelravia.Bank.Model.x_ReconciliationHead
				' CInt and CDate convert the raw provider values, so a column whose type is
				' changed to something not convertible makes this throw for the whole list.
				If Not IsDBNull(dataReader("ReconciliationHeadId")) Then x_reconciliationhead.ReconciliationHeadId = CInt(dataReader("ReconciliationHeadId"))
				If Not IsDBNull(dataReader("AccountHeadId")) Then x_reconciliationhead.AccountHeadId = CInt(dataReader("AccountHeadId"))
				If Not IsDBNull(dataReader("AccountId")) Then x_reconciliationhead.AccountId = CInt(dataReader("AccountId"))
				If Not IsDBNull(dataReader("CreatedBy")) Then x_reconciliationhead.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then x_reconciliationhead.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then x_reconciliationhead.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then x_reconciliationhead.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

				resultsCollection.Add(x_reconciliationhead)
			End While

			Return resultsCollection
		End Function

#End Region

#Region "DataTable to List"

		''' <summary>
		''' An empty table returns Nothing rather than an empty list. Every public property of the
		''' model is copied from the column of the same name, so the table needs a column for each
		''' property, and each cell value must be assignable to the property's type without
		''' conversion.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_ReconciliationHead)

			If dt.Rows.Count = 0 Then Return Nothing
			Dim x_reconciliationheadList As New List(Of Pelravia.Bank.Model.x_ReconciliationHead)
			Dim x_reconciliationhead As New Pelravia.Bank.Model.x_ReconciliationHead
			' Property metadata is read once from a throwaway instance and reused for every row
			' instead of being looked up per row.
			Dim properties() As PropertyInfo = x_reconciliationhead.[GetType]().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)
				x_reconciliationhead = New Pelravia.Bank.Model.x_ReconciliationHead()
				For Each info As PropertyInfo In properties

					' DBNull cells set the property to Nothing, which for Nullable properties
					' means no value.
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(x_reconciliationhead, Nothing, Nothing)
					Else
						info.SetValue(x_reconciliationhead, dr(info.Name), Nothing)
					End If
				Next
				x_reconciliationheadList.Add(x_reconciliationhead)

			Next
			x_reconciliationhead = Nothing
			properties = Nothing
			Return x_reconciliationheadList
		End Function

		''' <summary>
		''' An empty list returns Nothing. Columns come from the first item's public properties, and
		''' each item then fills one row with the same property names.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_reconciliationheadList As List(Of Pelravia.Bank.Model.x_ReconciliationHead)) As DataTable
			If x_reconciliationheadList.Count = 0 Then Return Nothing
			Dim columns() As PropertyInfo = x_reconciliationheadList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim dr As DataRow

			Dim c As Integer = 0
			While c < columns.Length

				Dim prop As PropertyInfo = columns(c)
				' DataColumn cannot take a Nullable type, so the inner type name is pulled from
				' the type's text form. Example: "System.Nullable`1[System.Int32]" is cut at "["
				' to "[System.Int32]", and the brackets are removed to leave "System.Int32", which
				' Type.GetType looks up without throwing and ignoring case.
				If prop.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(prop.Name, Type.[GetType](prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))

				End If

				c += 1
			End While
			c = 0
			While c < x_reconciliationheadList.Count

				Dim x_reconciliationhead As Pelravia.Bank.Model.x_ReconciliationHead = x_reconciliationheadList(c)
				dr = dt.NewRow()
				For Each row As PropertyInfo In columns
					' A property value of Nothing is stored as DBNull so the cell is accepted by
					' the column type set above.
					If row.GetValue(x_reconciliationhead, Nothing) Is Nothing Then
						dr(row.Name) = DBNull.Value
					Else
						dr(row.Name) = row.GetValue(x_reconciliationhead, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				c += 1
			End While
			dr = Nothing
			columns = Nothing
			Return dt
		End Function

#End Region

	End Class

#End Region

End Namespace
