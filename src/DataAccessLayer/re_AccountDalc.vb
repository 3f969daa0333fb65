Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Maps re_Account objects to and from the re_Account table, using SQL text commands built at run
''' time and run through an Enterprise Library Database. The overloads of each operation pass their
''' arguments on to one fullest overload. That overload takes the database from the given connection
''' string name, or from ConfigManager.ConnectionStringName when the name is null or empty. Insert,
''' Update and Delete run on a DbTransaction when the caller passes one; otherwise they close the
''' command's connection themselves afterwards. Retrieve passes a data reader to BuildList, while
''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflection, matching
''' re_Account's public properties to column names.
''' </summary>
Public Class re_AccountDalc

#Region "Insert Method"

	''' <summary>
	''' Overloads without an AccountId argument pass Nothing to the ByRef parameter, so the
	''' generated key lands in a temporary and is discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal re_account As re_Account)
		Call Insert(re_account, Nothing, String.Empty, Nothing)
	End Sub

	Public Shared Sub Insert(ByVal re_account As re_Account, ByVal connectionStringName As String)
		Call Insert(re_account, Nothing, connectionStringName, Nothing)
	End Sub

	''' <summary>
	''' AccountId is ByRef and, once the insert succeeds, receives the identity value the database
	''' generated for the new row.
	''' </summary>
	Public Shared Sub Insert(ByVal re_account As re_Account, ByRef AccountId As Integer)
		Call Insert(re_account, Nothing, String.Empty, AccountId)
	End Sub

	Public Shared Sub Insert(ByVal re_account As re_Account, ByVal connectionStringName As String, ByRef AccountId As Integer)
		Call Insert(re_account, Nothing, connectionStringName, AccountId)
	End Sub

	Public Shared Sub Insert(ByVal re_account As re_Account, ByVal transaction As DbTransaction, ByRef AccountId As Integer)
		Call Insert(re_account, transaction, String.Empty, AccountId)
	End Sub

	Public Shared Sub Insert(ByVal re_account As re_Account, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Call Insert(re_account, transaction, connectionStringName, Nothing)
	End Sub

	Public Shared Sub Insert(ByVal re_account As re_Account, ByVal transaction As DbTransaction)
		Call Insert(re_account, transaction, String.Empty, Nothing)
	End Sub

	''' <summary>
	''' Builds one parameterized insert that names all ten data columns but never AccountId, so the
	''' key must come from the table's identity column.
	''' </summary>
	Public Shared Sub Insert(ByVal re_account As re_Account, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AccountId As Integer)

		Dim db As Database = Nothing
		' A null or empty name falls back to the configured default connection string; any other
		' name must exist in configuration for CreateDatabase to succeed.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		' p_Value is reused for every parameter and reassigned before each AddInParameter, so no
		' value carries over from one column to the next.
		Dim p_Value As New Object
		Dim sqlBuilder As New StringBuilder()

		sqlBuilder.Append("insert into re_Account(")
		sqlBuilder.Append("[BankName], [BranchName], [Address1], [Address2], [Address3], [AccountNumber], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

		sqlBuilder.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, for example "@BankName" on SQL
		' Server, and the same call is repeated below so each placeholder matches its parameter
		' name.
		sqlBuilder.AppendFormat("{0}", db.BuildParameterName("BankName"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("BranchName"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Address1"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Address2"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Address3"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("AccountNumber"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlBuilder.Append(")")

		'For getting the Primary key of The table
		sqlBuilder.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(sqlBuilder.ToString())

		' A string property that is Nothing is sent as DBNull, so the column gets SQL NULL; an
		' empty string is kept as an empty string.
		If re_account.BankName IsNot Nothing Then
			p_Value = re_account.BankName
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("BankName"), DbType.[String], p_Value)

		If re_account.BranchName IsNot Nothing Then
			p_Value = re_account.BranchName
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("BranchName"), DbType.[String], p_Value)

		If re_account.Address1 IsNot Nothing Then
			p_Value = re_account.Address1
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.[String], p_Value)

		If re_account.Address2 IsNot Nothing Then
			p_Value = re_account.Address2
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.[String], p_Value)

		If re_account.Address3 IsNot Nothing Then
			p_Value = re_account.Address3
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.[String], p_Value)

		If re_account.AccountNumber IsNot Nothing Then
			p_Value = re_account.AccountNumber
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.[String], p_Value)

		If re_account.CreatedBy IsNot Nothing Then
			p_Value = re_account.CreatedBy
		Else
			p_Value = DBNull.Value
		End If
		' Only Nothing becomes NULL for the integer audit columns here; any other value,
		' Int32.MinValue included, is inserted as it is.
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_Value)

		' AndAlso stops before .Value when CreatedOn is Nothing, and DateTime.MinValue is also
		' stored as NULL, so a default date never reaches the column.
		If re_account.CreatedOn IsNot Nothing AndAlso re_account.CreatedOn.Value <> DateTime.MinValue Then
			p_Value = re_account.CreatedOn
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_Value)

		If re_account.LastModifiedBy IsNot Nothing Then
			p_Value = re_account.LastModifiedBy
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_Value)

		If re_account.LastModifiedOn IsNot Nothing AndAlso re_account.LastModifiedOn.Value <> DateTime.MinValue Then
			p_Value = re_account.LastModifiedOn
		Else
			p_Value = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_Value)

		Try

			If transaction Is Nothing Then
				' scope_identity returns a numeric value, and CInt converts it, for example 42D
				' becomes 42; if the statement throws, AccountId keeps its previous value.
				AccountId = CInt(db.ExecuteScalar(dbCommand))
			Else
				AccountId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception

			Throw ex


		Finally

			' Without a transaction this call owns the connection and closes it if it is still
			' open; with one, the caller owns the connection and it stays open for later
			' statements.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If

		End Try

	End Sub

#End Region


#Region "Update Method"


	''' <summary>
	''' This overloaded method  updates  values in the re_Account database table.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account) As Integer

		' With criteria Nothing, the full overload matches the row by re_account.AccountId.
		Return Update(re_account, Nothing, Nothing, String.Empty)

	End Function


	''' <summary>
	''' This overloaded method updates values in the re_Account database table under a transaction.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account, ByVal transaction As DbTransaction) As Integer

		Return Update(re_account, Nothing, transaction, String.Empty)

	End Function


	''' <summary>
	''' This overloaded method updates values in the re_Account database table under a transaction.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account, ByVal transaction As DbTransaction, _
		 ByVal connectionStringName As String) As Integer

		Return Update(re_account, Nothing, transaction, connectionStringName)

	End Function


	''' <summary>
	''' This overloaded method updates values in the re_Account database table based on the specified criteria.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account, ByVal criteria As String) As Integer

		Return Update(re_account, criteria, Nothing, String.Empty)

	End Function


	''' <summary>
	''' This overloaded method updates values in the re_Account database table based on the specified criteria.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(re_account, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' This overloaded method updates values in the re_Account database table based on the specified criteria.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(re_account, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' This overloaded method updates values in the re_Account database table based on the specified criteria.
	''' </summary>

	Public Shared Function Update(ByVal re_account As re_Account, ByVal criteria As String, ByVal transaction As DbTransaction, _
		 ByVal connectionStringName As String) As Integer


		' Same connection choice as Insert: a null or empty name means the configured default.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim recordsAffected As Integer
		Dim sqlBuilder As New StringBuilder()

		' The SET list holds only properties that are not Nothing, so a property left Nothing
		' keeps its stored value in the database.
		If re_account.BankName IsNot Nothing Then
			' A comma is written only when text already precedes. For example, with only
			' BranchName and Address2 set, the list is "BranchName = @BranchName, Address2 =
			' @Address2".
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("BankName = {0}", db.BuildParameterName("BankName"))
		End If

		If re_account.BranchName IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("BranchName = {0}", db.BuildParameterName("BranchName"))
		End If

		If re_account.Address1 IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
		End If

		If re_account.Address2 IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
		End If

		If re_account.Address3 IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
		End If

		If re_account.AccountNumber IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("AccountNumber = {0}", db.BuildParameterName("AccountNumber"))
		End If

		If re_account.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		' The date and integer columns are added whenever they are not Nothing, even when they
		' hold the MinValue markers, because those markers are turned into NULL parameters further
		' down.
		If re_account.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If re_account.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If re_account.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
				sqlBuilder.Append(", ")
			End If
			sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If


		' When every property is Nothing there is nothing to set, so the method returns 0 and
		' never opens a connection.
		If sqlBuilder.Length = 0 Then
			Return 0
		End If

		' With no criteria, the update is limited to the single row whose AccountId equals
		' re_account.AccountId.
		If String.IsNullOrEmpty(criteria) Then
			sqlBuilder.AppendFormat("  where  AccountId = {0}", db.BuildParameterName("AccountId"))

		Else
			' Criteria is appended verbatim as SQL text and no parameters are added for it, so it
			' must be complete on its own, for example "BankName = 'X'".
			sqlBuilder.AppendFormat(" where {0}", criteria)

		End If

		' The prefix is added only after the emptiness check, because that check relies on the
		' builder holding nothing but the SET list.
		sqlBuilder.Insert(0, "update re_Account set ")

		dbCommand = db.GetSqlStringCommand(sqlBuilder.ToString())

		' Each parameter is added under exactly the same condition as its SET entry, so every
		' placeholder gets one parameter; changing one condition without the other breaks the
		' command.
		If re_account.BankName IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("BankName"), DbType.[String], re_account.BankName)
		End If

		If re_account.BranchName IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("BranchName"), DbType.[String], re_account.BranchName)
		End If

		If re_account.Address1 IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.[String], re_account.Address1)
		End If

		If re_account.Address2 IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.[String], re_account.Address2)
		End If

		If re_account.Address3 IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.[String], re_account.Address3)
		End If

		If re_account.AccountNumber IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.[String], re_account.AccountNumber)
		End If

		If re_account.CreatedBy IsNot Nothing Then
			' Int32.MinValue marks a null: the column stays in the SET list but is set to NULL.
			If re_account.CreatedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, re_account.CreatedBy)
			End If
		End If

		If re_account.CreatedOn IsNot Nothing Then
			' DateTime.MinValue works the same way, clearing the stored date to NULL instead of
			' writing year 1.
			If re_account.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, re_account.CreatedOn)
			End If
		End If

		If re_account.LastModifiedBy IsNot Nothing Then
			If re_account.LastModifiedBy = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, re_account.LastModifiedBy)
			End If
		End If

		If re_account.LastModifiedOn IsNot Nothing Then
			If re_account.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, re_account.LastModifiedOn)
			End If
		End If

		

		' The AccountId parameter is added only when the key WHERE clause was built, matching its
		' placeholder.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, re_account.AccountId)

		End If

		Try

			If transaction Is Nothing Then
				recordsAffected = db.ExecuteNonQuery(dbCommand)
			Else
				recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception

			Throw ex

		Finally

			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If

		End Try

		' The count of rows changed; 0 means no row matched the key or the criteria.
		Return recordsAffected

	End Function


#End Region

#Region "Delete methods"

	''' <summary>
	'''This overloaded method delete record in the re_Account database table.
	''' </summary>

	Public Shared Function Delete(ByVal re_account As re_Account) As Integer

		' Passing no criteria means the row is deleted by re_account.AccountId.
		Return Delete(re_account, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	'''This overloaded method delete record in the re_Account database table under a transaction scope.
	''' </summary>

	Public Shared Function Delete(ByVal re_account As re_Account, ByVal transaction As DbTransaction) As Integer

		Return Delete(re_account, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	'''This overloaded method delete record in the re_Account database table under a transaction scope.
	''' </summary>

	Public Shared Function Delete(ByVal re_account As re_Account, ByVal transaction As DbTransaction, _
		 ByVal connectionStringName As String) As Integer

		Return Delete(re_account, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	'''This overloaded method delete record in the re_Account database table based on the specified criteria.
	''' </summary>

	Public Shared Function Delete(ByVal criteria As String) As Integer

		' The criteria-only overloads pass Nothing for re_account, which the full overload reads
		' only when criteria is empty.
		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	'''This overloaded method delete record in the re_Account database table based on the criteria specified
	''' </summary>

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	'''This overloaded method delete record in the re_Account database table based on the criteria specified
	''' </summary>

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	'''This overloaded method delete record in the re_Account database table based on the criteria specified
	''' and under a transaction.
	''' </summary>

	Public Shared Function Delete(ByVal re_account As re_Account, ByVal criteria As String, ByVal transaction As DbTransaction, _
		 ByVal connectionStringName As String) As Integer


		' Same connection choice as Insert: a null or empty name means the configured default.
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim recordsAffected As Integer
		Dim sqlCommand As New StringBuilder()

		sqlCommand.AppendFormat("delete from re_Account")

		' With no criteria the delete targets one row by key; otherwise the criteria text becomes
		' the WHERE clause exactly as given.
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where AccountId =  {0}", db.BuildParameterName("AccountId"))

		Else
			sqlCommand.AppendFormat(" where {0}", criteria)

		End If


		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		If String.IsNullOrEmpty(criteria) Then
			' re_account is read only on this path, so it must be non-null whenever criteria is
			' null or empty.
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, re_account.AccountId)

		End If

		Try

			If transaction Is Nothing Then
				recordsAffected = db.ExecuteNonQuery(dbCommand)
			Else
				recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception

			Throw ex

		Finally

			' Without a transaction the connection is closed here; with one, the caller keeps it
			' open to commit or roll back.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If

		End Try

		' The number of rows deleted; 0 when nothing matched.
		Return recordsAffected

	End Function

#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' This overloaded method retrieve values from the re_Account database table based on the specified criteria.
	''' </summary>

	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of re_Account)

		' Every column is selected because BuildList reads each column by name; a missing column
		' makes the reader throw.
		Dim sqlCommand As String = "select * from re_Account"

		If Not String.IsNullOrEmpty(criteria) Then
			' Criteria is concatenated after " where " as raw SQL text; null or empty criteria
			' returns the whole table.
			sqlCommand += (" where " & criteria)
		End If

		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try

			' Enterprise Library ExecuteReader opens a connection that closes along with the
			' reader, which is why only the reader is closed below.
			dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

			' The Finally block still runs after this Return, closing the reader once BuildList
			' has read every row.
			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex

		Finally
			If dataReader IsNot Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If

		End Try

	End Function

	''' <summary>
	''' This overloaded method retrieve values from the re_Account database table.
	''' </summary>

	Public Shared Function Retrieve() As List(Of re_Account)

		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' This overloaded method retrieve values from the re_Account database table based on the criteria.
	''' </summary>

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of re_Account)

		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' This overloaded method retrieve values from the re_Account database table based on the criteria.
	''' </summary>

	Public Shared Function RetrieveByKey(ByVal accountid As Integer, ByVal connectionStringName As String) As re_Account

		' The key is formatted into the criteria text, for example 42 gives "AccountId = 42"; the
		' first row is returned, or Nothing when no row matches.
		Dim re_accountList As List(Of re_Account) = Retrieve(String.Format("AccountId = {0}", accountid), connectionStringName)

		If re_accountList.Count = 0 Then
			Return Nothing
		Else
			Return re_accountList(0)
		End If


	End Function

	''' <summary>
	''' This overloaded method retrieve values from the re_Account database table based on the criteria.
	''' </summary>

	Public Shared Function RetrieveByKey(ByVal accountid As Integer) As re_Account

		' An empty connection string name selects the configured default database.
		Return RetrieveByKey(accountid, String.Empty)
	End Function

	''' <summary>
	'''This method build list data retrived from the re_Account database table
	'''</summary>

	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of re_Account)

		' The reader is read forward once and yields a new re_Account per row, in the order the
		' database returns them.
		Dim re_accountList As New List(Of re_Account)()

		While dataReader.Read()
			Dim re_account As New re_Account()
			
			' A DBNull column is skipped, so that property keeps whatever value a new re_Account
			' starts with.
			If Not IsDBNull(dataReader("AccountId")) Then
				re_account.AccountId = CInt(dataReader("AccountId"))
			End If

			If Not IsDBNull(dataReader("BankName")) Then
				re_account.BankName = CStr(dataReader("BankName"))
			End If

			If Not IsDBNull(dataReader("BranchName")) Then
				re_account.BranchName = CStr(dataReader("BranchName"))
			End If

			If Not IsDBNull(dataReader("Address1")) Then
				re_account.Address1 = CStr(dataReader("Address1"))
			End If

			If Not IsDBNull(dataReader("Address2")) Then
				re_account.Address2 = CStr(dataReader("Address2"))
			End If

			If Not IsDBNull(dataReader("Address3")) Then
				re_account.Address3 = CStr(dataReader("Address3"))
			End If

			If Not IsDBNull(dataReader("AccountNumber")) Then
				re_account.AccountNumber = CStr(dataReader("AccountNumber"))
			End If

			If Not IsDBNull(dataReader("CreatedBy")) Then
				re_account.CreatedBy = CInt(dataReader("CreatedBy"))
			End If

			If Not IsDBNull(dataReader("CreatedOn")) Then
				' CDate converts the stored date and time, which is assigned to the CreatedOn
				' property.
				re_account.CreatedOn = CDate(dataReader("CreatedOn"))
			End If

			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				re_account.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If

			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				re_account.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If

			re_accountList.Add(re_account)
		End While
		Return re_accountList

	End Function

#End Region

#Region "ToList Method"

	''' <summary>
	''' This method maps the data table to list of re_Account
	''' </summary>

	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of re_Account)

		' An empty table returns Nothing rather than an empty list, so callers must check for
		' Nothing.
		If (dt.Rows.Count = 0) Then Return Nothing

		Dim dr As DataRow
		Dim re_accountList As New List(Of re_Account)
		Dim re_account As New re_Account()

		' The property list is read once and reused for every row; each public property needs a
		' column of the same name in dt, and the column's value must be assignable to the
		' property's type.
		Dim properties As PropertyInfo() = re_account.GetType().GetProperties()
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			re_account = New re_Account()
			For Each prop As PropertyInfo In properties
				' DBNull becomes Nothing, so nullable properties come back empty rather than
				' failing the SetValue call.
				If dr(prop.Name) Is DBNull.Value Then
					prop.SetValue(re_account, Nothing, Nothing)
				Else
					prop.SetValue(re_account, dr(prop.Name), Nothing)
				End If

			Next
			re_accountList.Add(re_account)
		Next

		re_account = Nothing
		properties = Nothing
		Return re_accountList
	End Function

#End Region

#Region "ToDataTable method"


	''' <summary>
	''' This method maps the re_accountList to the data table
	''' </summary>

	Public Shared Function ToDataTable(ByVal re_accountList As List(Of re_Account)) As DataTable

		' An empty list returns Nothing, and the columns are taken from the runtime type of the
		' first element.
		If re_accountList.Count = 0 Then Return Nothing

		Dim re_account As re_Account = re_accountList(0)

		Dim dr As DataRow
		Dim dt As DataTable

		Dim properties As PropertyInfo() = re_account.GetType().GetProperties()
		dt = New DataTable
		Dim i As Integer = 0

		While i < properties.Length

			Dim [property] As PropertyInfo = properties(i)
			' DataColumn does not accept Nullable types, so a generic property type is reduced to
			' its type argument. For example, "System.Nullable`1[System.Int32]" becomes
			' "System.Int32", which Type.GetType resolves ignoring case and without throwing.
			If [property].PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
			End If

			i = i + 1
		End While

		i = 0

		While i < re_accountList.Count

			re_account = re_accountList(i)

			dr = dt.NewRow()

			' Every row is filled from the same property array, so all list elements must expose
			' the properties read from the first element.
			For Each [property] As PropertyInfo In properties

				' A property holding Nothing is written as DBNull, because a DataRow stores a
				' missing value as DBNull rather than Nothing.
				If [property].GetValue(re_account, Nothing) Is Nothing Then
					dr([property].Name) = DBNull.Value
				Else
					dr([property].Name) = [property].GetValue(re_account, Nothing)
				End If

			Next
			dt.Rows.Add(dr)
			i = i + 1
		End While

		dr = Nothing
		properties = Nothing
		Return dt
	End Function

#End Region


End Class
End Namespace
