Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Maps b_DailyAgentClientAccount objects to rows of the b_DailyAgentClientAccount table through
''' Enterprise Library Database objects, with shared methods that insert, update, delete and read
''' rows. Each operation has several thin overloads that fill in defaults and forward to one full
''' method. An empty connection string name selects ConfigManager.ConnectionStringName. A Nothing
''' transaction makes the call run on its own connection, which the method closes afterwards. SQL
''' text uses provider parameter names, except that criteria strings are spliced in verbatim as
''' WHERE conditions. Reads go through BuildList, and two reflection helpers convert between object
''' lists and DataTables by matching property names to column names.
''' </summary>
Public Class b_DailyAgentClientAccountDalc
	#Region "Insert With Identity"
	
	''' <summary>
	''' Inserts on the default connection without a transaction. The generated key is read into a
	''' local and then dropped, so a caller that needs it must use one of the ByRef overloads.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount)
		Dim DailyAgentClientAccountId As Integer = 0
		Insert(b_dailyagentclientaccount, DirectCast(Nothing, DbTransaction), String.Empty, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' Same as the plain insert, but the Database object is created from the named connection
	''' string; the new key is dropped.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal connectionStringName As String)
		Dim DailyAgentClientAccountId As Integer = 0
		Insert(b_dailyagentclientaccount, DirectCast(Nothing, DbTransaction), connectionStringName, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' Returns the generated identity through the ByRef DailyAgentClientAccountId, using the
	''' default connection name and no transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByRef DailyAgentClientAccountId As Integer)
		Insert(b_dailyagentclientaccount, DirectCast(Nothing, DbTransaction), String.Empty, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' Combines a named connection string with the ByRef key; no transaction is used, so the insert
	''' commits on its own.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal connectionStringName As String, ByRef DailyAgentClientAccountId As Integer)
		Insert(b_dailyagentclientaccount, DirectCast(Nothing, DbTransaction), connectionStringName, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' The Database object is still built from the default connection name, but the command runs on
	''' the transaction's connection. The insert therefore commits or rolls back with the caller's
	''' other work.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction, ByRef DailyAgentClientAccountId As Integer)
		Insert(b_dailyagentclientaccount, transaction, String.Empty, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' Transactional insert on a named connection string; the generated key is discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim DailyAgentClientAccountId As Integer = 0
		Insert(b_dailyagentclientaccount, transaction, connectionStringName, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' Transactional insert on the default connection name; the generated key is discarded.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction)
		Dim DailyAgentClientAccountId As Integer = 0
		Insert(b_dailyagentclientaccount, transaction, String.Empty, DailyAgentClientAccountId)
	End Sub
	
	
	''' <summary>
	''' Builds one INSERT naming all 21 data columns and runs it with ExecuteScalar, writing the
	''' returned key into DailyAgentClientAccountId. DailyAgentClientAccountId itself is not in the
	''' column list because the database generates it. Every overload above ends here, so changes to
	''' columns or parameter handling only need to be made once for inserts.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyAgentClientAccountId As Integer)
		Dim db As Database
		' A Nothing or empty name falls back to the application's configured default connection
		' string name; any other value must name a configured connection string.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCmd As DbCommand
		Dim paramValue As Object
		Dim sqlQuery As New StringBuilder
		sqlQuery.Append("insert into b_DailyAgentClientAccount(")
		' Columns and values are paired by position, not by name, so this column order must match
		' the order in which the placeholders are appended below.
		sqlQuery.Append("[DailyAgentGuarantorId], [AccountNumber], [Name], [AccountStatusCode], [Category], [OpenDate], [CloseDate], [OpeningBalance], [Balance], [Address], [City], [Pin], [Telephone], [PANNumber], [LoanAccountNumber], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		' BuildParameterName adds the provider's prefix, giving '@DailyAgentGuarantorId' on SQL
		' Server. The same call is used when the parameter is added, which keeps the placeholder
		' in the text and the parameter name identical.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("DailyAgentGuarantorId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountNumber"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountStatusCode"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Category"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OpenDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CloseDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OpeningBalance"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Balance"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Address"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("City"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Pin"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Telephone"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PANNumber"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LoanAccountNumber"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' scope_identity() runs in the same batch and scope as the insert. It yields the key of
		' this row even if other sessions insert at the same moment, and that value becomes the
		' scalar result.
		sqlQuery.Append(" select scope_identity()")

		dbCmd = db.GetSqlStringCommand(sqlQuery.ToString)

		' Every column is sent on every insert. A property left as Nothing becomes DBNull, so the
		' column gets an explicit NULL rather than any database default, and a NOT NULL column
		' rejects the row.
		If b_dailyagentclientaccount.DailyAgentGuarantorId IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.DailyAgentGuarantorId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("DailyAgentGuarantorId"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.AccountNumber IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.AccountNumber
		Else
			paramValue = DBNull.Value
		End If
		' Only Nothing maps to NULL here. Integer.MinValue is stored as that number, whereas the
		' Update method treats it as a request for NULL.
		db.AddInParameter(dbCmd, db.BuildParameterName("AccountNumber"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.Name IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.Name
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("Name"), DbType.String, paramValue)
		If b_dailyagentclientaccount.AccountStatusCode IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.AccountStatusCode
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("AccountStatusCode"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.Category IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.Category
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("Category"), DbType.Int32, paramValue)
		' Dates get an extra rule: a value equal to DateTime.MinValue is also sent as NULL. A Date
		' that was set to MinValue to mean "unset" therefore never reaches the database as that
		' date.
		If b_dailyagentclientaccount.OpenDate IsNot Nothing AndAlso b_dailyagentclientaccount.OpenDate.Value <> DateTime.MinValue Then
			paramValue = b_dailyagentclientaccount.OpenDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("OpenDate"), DbType.DateTime, paramValue)
		If b_dailyagentclientaccount.CloseDate IsNot Nothing AndAlso b_dailyagentclientaccount.CloseDate.Value <> DateTime.MinValue Then
			paramValue = b_dailyagentclientaccount.CloseDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("CloseDate"), DbType.DateTime, paramValue)
		If b_dailyagentclientaccount.OpeningBalance IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.OpeningBalance
		Else
			paramValue = DBNull.Value
		End If
		' Balances go out as DbType.Decimal with no sentinel check, so Decimal.MinValue would be
		' written as a number rather than as NULL.
		db.AddInParameter(dbCmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, paramValue)
		If b_dailyagentclientaccount.Balance IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.Balance
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("Balance"), DbType.Decimal, paramValue)
		If b_dailyagentclientaccount.Address IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.Address
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("Address"), DbType.String, paramValue)
		If b_dailyagentclientaccount.City IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.City
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("City"), DbType.String, paramValue)
		If b_dailyagentclientaccount.Pin IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.Pin
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("Pin"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.Telephone IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.Telephone
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("Telephone"), DbType.String, paramValue)
		If b_dailyagentclientaccount.PANNumber IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.PANNumber
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("PANNumber"), DbType.String, paramValue)
		If b_dailyagentclientaccount.LoanAccountNumber IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.LoanAccountNumber
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("LoanAccountNumber"), DbType.Int32, paramValue)
		' EnteredBy, PassedBy, CreatedBy and LastModifiedBy are taken only from the object;
		' nothing in this method fills them in or stamps the matching dates with the current time.
		If b_dailyagentclientaccount.EnteredBy IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.EnteredBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.PassedBy IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.PassedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.CreatedBy IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.CreatedOn IsNot Nothing AndAlso b_dailyagentclientaccount.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = b_dailyagentclientaccount.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
		If b_dailyagentclientaccount.LastModifiedBy IsNot Nothing Then
			paramValue = b_dailyagentclientaccount.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
		If b_dailyagentclientaccount.LastModifiedOn IsNot Nothing AndAlso b_dailyagentclientaccount.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = b_dailyagentclientaccount.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

		' Without a transaction, the Database object opens and uses its own connection for the
		' call. With a transaction, the command joins the transaction's connection.
		Try
			If transaction Is Nothing Then
				' scope_identity() comes back as a numeric value, which CInt narrows to Integer.
				' For example, identity 1045 arrives as 1045D and is stored as 1045 in the ByRef
				' argument. The entity's own DailyAgentClientAccountId property is not set here.
				DailyAgentClientAccountId = CInt(db.ExecuteScalar(dbCmd))
			Else
				DailyAgentClientAccountId = CInt(db.ExecuteScalar(dbCmd, transaction))
			End If
		Catch ex As Exception
				Throw ex
		Finally
			' Only a connection this call owns is closed. When a transaction is passed, its
			' connection must stay open so the caller can run more commands and then commit or
			' roll back.
			If transaction Is Nothing Then
				If dbCmd.Connection IsNot Nothing Then
					If dbCmd.Connection.State = ConnectionState.Open Then
						dbCmd.Connection.Close()
					End If
				End If
			End If
		End Try
	End Sub
	

	#End Region
	
	#Region "Update"
	
	''' <summary>
	''' Updates the row whose key matches the object's DailyAgentClientAccountId, on the default
	''' connection and outside any transaction.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount) As Integer
		Return Update(b_dailyagentclientaccount, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
	End Function
	
	
	''' <summary>
	''' Key-based update inside the caller's transaction; the Database object is built from the
	''' default connection name.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction) As Integer
		Return Update(b_dailyagentclientaccount, Nothing, transaction, String.Empty)
	End Function
	
	
	''' <summary>
	''' Key-based update inside the caller's transaction, with the Database object built from the
	''' named connection string.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(b_dailyagentclientaccount, Nothing, transaction, connectionStringName)
	End Function
	
	
	''' <summary>
	''' With criteria, the raw text becomes the WHERE clause and the object's key is ignored. A
	''' single call can set every matching row to the same values.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal criteria As String) As Integer
		Return Update(b_dailyagentclientaccount, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
	End Function
	
	
	''' <summary>
	''' Criteria-based update on a named connection string, outside any transaction.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(b_dailyagentclientaccount, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
	End Function
	
	
	''' <summary>
	''' Criteria-based update inside the caller's transaction on the default connection name.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(b_dailyagentclientaccount, criteria, transaction, String.Empty)
	End Function
	
	
	''' <summary>
	''' Builds a partial UPDATE and returns the number of rows affected. Only properties that are
	''' not Nothing appear in the SET list, so Nothing means "leave this column unchanged". To store
	''' NULL, a numeric or date property must hold its type's MinValue, which the parameter pass
	''' turns into DBNull. String properties have no such marker, so they can be changed but not
	''' cleared to NULL.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCmd As DbCommand
		Dim sqlQuery As New StringBuilder
		' The SET list is built before the "update ... set" prefix exists, so an empty builder
		' means no assignment has been written yet and no leading comma is needed. Example: with
		' only Name and Balance set, the list becomes "Name = @Name, Balance = @Balance".
		If b_dailyagentclientaccount.DailyAgentGuarantorId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("DailyAgentGuarantorId = {0}", db.BuildParameterName("DailyAgentGuarantorId"))
		End If
		If b_dailyagentclientaccount.AccountNumber IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountNumber = {0}", db.BuildParameterName("AccountNumber"))
		End If
		If b_dailyagentclientaccount.Name IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
		End If
		If b_dailyagentclientaccount.AccountStatusCode IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountStatusCode = {0}", db.BuildParameterName("AccountStatusCode"))
		End If
		If b_dailyagentclientaccount.Category IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Category = {0}", db.BuildParameterName("Category"))
		End If
		' For dates the SET decision tests only for Nothing. A MinValue date is still included
		' here and becomes NULL in the parameter pass.
		If b_dailyagentclientaccount.OpenDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("OpenDate = {0}", db.BuildParameterName("OpenDate"))
		End If
		If b_dailyagentclientaccount.CloseDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CloseDate = {0}", db.BuildParameterName("CloseDate"))
		End If
		If b_dailyagentclientaccount.OpeningBalance IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("OpeningBalance = {0}", db.BuildParameterName("OpeningBalance"))
		End If
		If b_dailyagentclientaccount.Balance IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
		End If
		If b_dailyagentclientaccount.Address IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Address = {0}", db.BuildParameterName("Address"))
		End If
		If b_dailyagentclientaccount.City IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("City = {0}", db.BuildParameterName("City"))
		End If
		If b_dailyagentclientaccount.Pin IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Pin = {0}", db.BuildParameterName("Pin"))
		End If
		If b_dailyagentclientaccount.Telephone IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Telephone = {0}", db.BuildParameterName("Telephone"))
		End If
		If b_dailyagentclientaccount.PANNumber IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("PANNumber = {0}", db.BuildParameterName("PANNumber"))
		End If
		If b_dailyagentclientaccount.LoanAccountNumber IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LoanAccountNumber = {0}", db.BuildParameterName("LoanAccountNumber"))
		End If
		If b_dailyagentclientaccount.EnteredBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
		End If
		If b_dailyagentclientaccount.PassedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
		End If
		If b_dailyagentclientaccount.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If b_dailyagentclientaccount.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If b_dailyagentclientaccount.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If b_dailyagentclientaccount.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' Nothing to change: the method returns 0 without creating a command or touching the
		' database. This test has to run before the prefix is inserted, or the builder could never
		' be empty.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' The default WHERE clause uses the key parameter, which is added near the end of the
		' method under the same test. Criteria text is appended exactly as given and must be valid
		' SQL over this table's columns.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  DailyAgentClientAccountId = {0}", db.BuildParameterName("DailyAgentClientAccountId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		' Only now is the statement completed, for example "update b_DailyAgentClientAccount set
		' Name = @Name, Balance = @Balance  where  DailyAgentClientAccountId =
		' @DailyAgentClientAccountId".
		sqlQuery.Insert(0, "update b_DailyAgentClientAccount set ")

		dbCmd = db.GetSqlStringCommand(sqlQuery.ToString)

		' Each parameter is added under exactly the same Nothing test used to write its SET entry.
		' If the two passes disagreed, the command would reference a parameter that was never
		' added.
		If b_dailyagentclientaccount.DailyAgentGuarantorId IsNot Nothing Then
			' Integer.MinValue is the "set to NULL" marker. For example, DailyAgentGuarantorId =
			' Integer.MinValue writes "DailyAgentGuarantorId = @DailyAgentGuarantorId" and binds
			' DBNull.
			If b_dailyagentclientaccount.DailyAgentGuarantorId.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("DailyAgentGuarantorId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("DailyAgentGuarantorId"), DbType.Int32, b_dailyagentclientaccount.DailyAgentGuarantorId)
			End If
		End If
		If b_dailyagentclientaccount.AccountNumber IsNot Nothing Then
			If b_dailyagentclientaccount.AccountNumber.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("AccountNumber"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("AccountNumber"), DbType.Int32, b_dailyagentclientaccount.AccountNumber)
			End If
		End If
		' Strings are bound as they are, with no marker check, so an empty string is stored as an
		' empty string rather than NULL.
		If b_dailyagentclientaccount.Name IsNot Nothing Then
			db.AddInParameter(dbCmd, db.BuildParameterName("Name"), DbType.String, b_dailyagentclientaccount.Name)
		End If
		If b_dailyagentclientaccount.AccountStatusCode IsNot Nothing Then
			If b_dailyagentclientaccount.AccountStatusCode.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("AccountStatusCode"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("AccountStatusCode"), DbType.Int32, b_dailyagentclientaccount.AccountStatusCode)
			End If
		End If
		If b_dailyagentclientaccount.Category IsNot Nothing Then
			If b_dailyagentclientaccount.Category.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("Category"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("Category"), DbType.Int32, b_dailyagentclientaccount.Category)
			End If
		End If
		If b_dailyagentclientaccount.OpenDate IsNot Nothing Then
			' Date.MinValue is the NULL marker for dates in updates, matching the
			' DateTime.MinValue rule used by Insert.
			If b_dailyagentclientaccount.OpenDate.Value = Date.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("OpenDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("OpenDate"), DbType.DateTime, b_dailyagentclientaccount.OpenDate)
			End If
		End If
		If b_dailyagentclientaccount.CloseDate IsNot Nothing Then
			If b_dailyagentclientaccount.CloseDate.Value = Date.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("CloseDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("CloseDate"), DbType.DateTime, b_dailyagentclientaccount.CloseDate)
			End If
		End If
		' Decimal.MinValue marks NULL for both OpeningBalance and Balance.
		If b_dailyagentclientaccount.OpeningBalance IsNot Nothing Then
			If b_dailyagentclientaccount.OpeningBalance.Value = Decimal.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, b_dailyagentclientaccount.OpeningBalance)
			End If
		End If
		If b_dailyagentclientaccount.Balance IsNot Nothing Then
			If b_dailyagentclientaccount.Balance.Value = Decimal.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("Balance"), DbType.Decimal, b_dailyagentclientaccount.Balance)
			End If
		End If
		If b_dailyagentclientaccount.Address IsNot Nothing Then
			db.AddInParameter(dbCmd, db.BuildParameterName("Address"), DbType.String, b_dailyagentclientaccount.Address)
		End If
		If b_dailyagentclientaccount.City IsNot Nothing Then
			db.AddInParameter(dbCmd, db.BuildParameterName("City"), DbType.String, b_dailyagentclientaccount.City)
		End If
		If b_dailyagentclientaccount.Pin IsNot Nothing Then
			If b_dailyagentclientaccount.Pin.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("Pin"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("Pin"), DbType.Int32, b_dailyagentclientaccount.Pin)
			End If
		End If
		If b_dailyagentclientaccount.Telephone IsNot Nothing Then
			db.AddInParameter(dbCmd, db.BuildParameterName("Telephone"), DbType.String, b_dailyagentclientaccount.Telephone)
		End If
		If b_dailyagentclientaccount.PANNumber IsNot Nothing Then
			db.AddInParameter(dbCmd, db.BuildParameterName("PANNumber"), DbType.String, b_dailyagentclientaccount.PANNumber)
		End If
		If b_dailyagentclientaccount.LoanAccountNumber IsNot Nothing Then
			If b_dailyagentclientaccount.LoanAccountNumber.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("LoanAccountNumber"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("LoanAccountNumber"), DbType.Int32, b_dailyagentclientaccount.LoanAccountNumber)
			End If
		End If
		If b_dailyagentclientaccount.EnteredBy IsNot Nothing Then
			If b_dailyagentclientaccount.EnteredBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, b_dailyagentclientaccount.EnteredBy)
			End If
		End If
		If b_dailyagentclientaccount.PassedBy IsNot Nothing Then
			If b_dailyagentclientaccount.PassedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("PassedBy"), DbType.Int32, b_dailyagentclientaccount.PassedBy)
			End If
		End If
		If b_dailyagentclientaccount.CreatedBy IsNot Nothing Then
			If b_dailyagentclientaccount.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_dailyagentclientaccount.CreatedBy)
			End If
		End If
		If b_dailyagentclientaccount.CreatedOn IsNot Nothing Then
			If b_dailyagentclientaccount.CreatedOn.Value = Date.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_dailyagentclientaccount.CreatedOn)
			End If
		End If
		If b_dailyagentclientaccount.LastModifiedBy IsNot Nothing Then
			If b_dailyagentclientaccount.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_dailyagentclientaccount.LastModifiedBy)
			End If
		End If
		If b_dailyagentclientaccount.LastModifiedOn IsNot Nothing Then
			If b_dailyagentclientaccount.LastModifiedOn.Value = Date.MinValue Then
				db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_dailyagentclientaccount.LastModifiedOn)
			End If
		End If
		' The key parameter exists only when the default key condition was written. With criteria,
		' the object's DailyAgentClientAccountId is never read.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCmd, db.BuildParameterName("DailyAgentClientAccountId"), DbType.Int32, b_dailyagentclientaccount.DailyAgentClientAccountId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCmd)
			Else
				Return db.ExecuteNonQuery(dbCmd, transaction)
			End If
		Catch ex As Exception
				Throw ex
		Finally
			' Same ownership rule as Insert: the command's connection is closed only when the
			' method was not given a transaction.
			If transaction Is Nothing Then
				If dbCmd.Connection IsNot Nothing Then
					If dbCmd.Connection.State = ConnectionState.Open Then
						dbCmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function
	

	#End Region
	
	#Region "Delete"
	
	''' <summary>
	''' Deletes the row whose key matches the object's DailyAgentClientAccountId, on the default
	''' connection and outside any transaction.
	''' </summary>
	Public Shared Function Delete(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount) As Integer
		Return Delete(b_dailyagentclientaccount, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
	End Function
	
	
	''' <summary>
	''' Key-based delete inside the caller's transaction, with the Database object built from the
	''' default connection name.
	''' </summary>
	Public Shared Function Delete(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction) As Integer
		Return Delete(b_dailyagentclientaccount, Nothing, transaction, String.Empty)
	End Function
	
	
	''' <summary>
	''' Key-based delete inside the caller's transaction, with the Database object built from the
	''' named connection string.
	''' </summary>
	Public Shared Function Delete(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(b_dailyagentclientaccount, Nothing, transaction, connectionStringName)
	End Function
	
	
	''' <summary>
	''' Deletes every row matching the raw criteria text. The object argument is passed as Nothing,
	''' so criteria must not be empty, or the key lookup in the full method dereferences Nothing and
	''' throws.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
	End Function
	
	
	''' <summary>
	''' Criteria-based delete on a named connection string; criteria must be non-empty for the same
	''' reason as above.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
	End Function
	
	
	''' <summary>
	''' Criteria-based delete inside the caller's transaction; criteria must be non-empty.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function
	
	
	''' <summary>
	''' Builds "delete from b_DailyAgentClientAccount where ..." from either the key parameter or
	''' the criteria, and returns the number of rows deleted. When criteria is empty the object
	''' supplies the key, so object and criteria cannot both be missing.
	''' </summary>
	Public Shared Function Delete(ByVal b_dailyagentclientaccount As b_DailyAgentClientAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCmd As DbCommand
		Dim sqlQuery As New StringBuilder
		sqlQuery.AppendFormat("delete from b_DailyAgentClientAccount")

		' A WHERE clause is always written. Empty criteria falls back to the key condition instead
		' of deleting the whole table.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where DailyAgentClientAccountId =  {0}", db.BuildParameterName("DailyAgentClientAccountId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCmd = db.GetSqlStringCommand(sqlQuery.ToString)

		' Example: an object with DailyAgentClientAccountId 7 gives "delete from
		' b_DailyAgentClientAccount where DailyAgentClientAccountId =  @DailyAgentClientAccountId"
		' with 7 bound. If no such row exists, 0 is returned.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCmd, db.BuildParameterName("DailyAgentClientAccountId"), DbType.Int32, b_dailyagentclientaccount.DailyAgentClientAccountId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCmd)
			Else
				Return db.ExecuteNonQuery(dbCmd, transaction)
			End If

		Catch ex As Exception
				Throw ex
		Finally
			' Connections are closed only for calls made without a transaction, leaving a caller's
			' transaction usable afterwards.
			If transaction Is Nothing Then
				If dbCmd.Connection IsNot Nothing Then
					If dbCmd.Connection.State = ConnectionState.Open Then
						dbCmd.Connection.Close()
					End If
				End If
			End If
		End Try
	End Function
	

	#End Region
	
	#Region "Select"
	
	''' <summary>
	''' Reads rows with "select *", appending " where " and the criteria only when criteria is not
	''' empty, so empty criteria returns the whole table. The criteria text goes in verbatim, so any
	''' literal values in it must already be quoted and formatted as SQL.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DailyAgentClientAccount)
		Dim sqlQuery As String = "select * from b_DailyAgentClientAccount"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			' BuildList consumes the whole reader before returning, so the list does not depend on
			' the reader staying open. The Finally closes the reader whether BuildList succeeds or
			' throws.
			dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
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
	''' Returns every row in the table, using the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of b_DailyAgentClientAccount)
		Return Retrieve(String.Empty, String.Empty)
	End Function
	
	
	''' <summary>
	''' Filters with raw criteria on the default connection; empty criteria returns every row.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DailyAgentClientAccount)
		Return Retrieve(criteria, String.Empty)
	End Function
	
	#End Region

	#Region "Key Function"

	''' <summary>
	''' Formats the integer key into criteria text; for example, 42 gives "select * from
	''' b_DailyAgentClientAccount where DailyAgentClientAccountId = 42". Returns Nothing when no row
	''' matches, and the first row in reader order if more than one does.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal dailyagentclientaccountid As Integer, ByVal connectionStringName As String) As b_DailyAgentClientAccount
		Dim b_dailyagentclientaccountList As List(Of b_DailyAgentClientAccount) = Retrieve(String.Format("DailyAgentClientAccountId = {0}", dailyagentclientaccountid), connectionStringName)
		If b_dailyagentclientaccountList.Count = 0 Then
			Return Nothing
		End If
		Return b_dailyagentclientaccountList(0)
	End Function


	''' <summary>
	''' Key lookup on the default connection; returns Nothing when the key is absent.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal dailyagentclientaccountid As Integer) As b_DailyAgentClientAccount
		Return RetrieveByKey(dailyagentclientaccountid, String.Empty)
	End Function

		#End Region

	#Region "Private Function"

	
	''' <summary>
	''' Turns each reader row into a new b_DailyAgentClientAccount, reading columns by name. The
	''' result set must contain every column named here, and extra columns are ignored. A DBNull
	''' column leaves that property as a freshly created object holds it. CInt, CDate and CDec throw
	''' if a value cannot be converted. With no rows the result is an empty list, not Nothing.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_DailyAgentClientAccount)
		Dim b_dailyagentclientaccountList As New List(Of b_DailyAgentClientAccount)
		Dim b_dailyagentclientaccount As b_DailyAgentClientAccount
		' Read advances one row per pass, and a new object is created for each row, so list
		' entries never share state.
		While dataReader.Read()
			b_dailyagentclientaccount = New b_DailyAgentClientAccount()
			If Not IsDBNull(dataReader("DailyAgentClientAccountId")) Then b_dailyagentclientaccount.DailyAgentClientAccountId = CInt(dataReader("DailyAgentClientAccountId"))
			If Not IsDBNull(dataReader("DailyAgentGuarantorId")) Then b_dailyagentclientaccount.DailyAgentGuarantorId = CInt(dataReader("DailyAgentGuarantorId"))
			If Not IsDBNull(dataReader("AccountNumber")) Then b_dailyagentclientaccount.AccountNumber = CInt(dataReader("AccountNumber"))
			If Not IsDBNull(dataReader("Name")) Then b_dailyagentclientaccount.Name = CStr(dataReader("Name"))
			If Not IsDBNull(dataReader("AccountStatusCode")) Then b_dailyagentclientaccount.AccountStatusCode = CInt(dataReader("AccountStatusCode"))
			If Not IsDBNull(dataReader("Category")) Then b_dailyagentclientaccount.Category = CInt(dataReader("Category"))
			If Not IsDBNull(dataReader("OpenDate")) Then b_dailyagentclientaccount.OpenDate = CDate(dataReader("OpenDate"))
			If Not IsDBNull(dataReader("CloseDate")) Then b_dailyagentclientaccount.CloseDate = CDate(dataReader("CloseDate"))
			If Not IsDBNull(dataReader("OpeningBalance")) Then b_dailyagentclientaccount.OpeningBalance = CDec(dataReader("OpeningBalance"))
			If Not IsDBNull(dataReader("Balance")) Then b_dailyagentclientaccount.Balance = CDec(dataReader("Balance"))
			If Not IsDBNull(dataReader("Address")) Then b_dailyagentclientaccount.Address = CStr(dataReader("Address"))
			If Not IsDBNull(dataReader("City")) Then b_dailyagentclientaccount.City = CStr(dataReader("City"))
			If Not IsDBNull(dataReader("Pin")) Then b_dailyagentclientaccount.Pin = CInt(dataReader("Pin"))
			If Not IsDBNull(dataReader("Telephone")) Then b_dailyagentclientaccount.Telephone = CStr(dataReader("Telephone"))
			If Not IsDBNull(dataReader("PANNumber")) Then b_dailyagentclientaccount.PANNumber = CStr(dataReader("PANNumber"))
			If Not IsDBNull(dataReader("LoanAccountNumber")) Then b_dailyagentclientaccount.LoanAccountNumber = CInt(dataReader("LoanAccountNumber"))
			If Not IsDBNull(dataReader("EnteredBy")) Then b_dailyagentclientaccount.EnteredBy = CInt(dataReader("EnteredBy"))
			If Not IsDBNull(dataReader("PassedBy")) Then b_dailyagentclientaccount.PassedBy = CInt(dataReader("PassedBy"))
			If Not IsDBNull(dataReader("CreatedBy")) Then b_dailyagentclientaccount.CreatedBy = CInt(dataReader("CreatedBy"))
			If Not IsDBNull(dataReader("CreatedOn")) Then b_dailyagentclientaccount.CreatedOn = CDate(dataReader("CreatedOn"))
			If Not IsDBNull(dataReader("LastModifiedBy")) Then b_dailyagentclientaccount.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			If Not IsDBNull(dataReader("LastModifiedOn")) Then b_dailyagentclientaccount.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			b_dailyagentclientaccountList.Add(b_dailyagentclientaccount)
		End While

		Return b_dailyagentclientaccountList

	End Function

	#End Region
	
	#Region "Custom Methods"
	
	''' <summary>
	''' Converts DataTable rows to objects by reflection. For each public property of
	''' b_DailyAgentClientAccount, it reads the column with the same name and assigns its value
	''' without conversion code. Every property therefore needs a matching column, and column values
	''' must be assignable to the property types. Returns Nothing rather than an empty list when the
	''' table has no rows.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DailyAgentClientAccount)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim b_dailyagentclientaccountList As New List(Of b_DailyAgentClientAccount)
		Dim b_dailyagentclientaccount As New b_DailyAgentClientAccount()
		Dim dr As DataRow
		' The property list is read once from a throwaway instance and reused for every row,
		' instead of repeating reflection per row.
		Dim pList() As PropertyInfo = b_dailyagentclientaccount.GetType().GetProperties()

		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			b_dailyagentclientaccount = New b_DailyAgentClientAccount()
			For j As Integer = 0 To pList.Length - 1
				' DBNull is mapped to Nothing, so a Nullable property ends up without a value
				' instead of failing on a DBNull assignment.
				If Not dr(pList(j).Name) Is DBNull.Value Then
					pList(j).SetValue(b_dailyagentclientaccount, dr(pList(j).Name), Nothing)
				Else
					pList(j).SetValue(b_dailyagentclientaccount, Nothing, Nothing)
				End If
			Next
			b_dailyagentclientaccountList.Add(b_dailyagentclientaccount)
		Next
		b_dailyagentclientaccount = Nothing
		pList = Nothing
		Return b_dailyagentclientaccountList
	End Function
	
	
	''' <summary>
	''' Builds a DataTable with one column per public property, named after it, and one row per list
	''' item. The properties come from the first item's runtime type and are used to read every
	''' item. Returns Nothing for an empty list.
	''' </summary>
	Public Shared Function ToDataTable(ByVal b_dailyagentclientaccountList As List(Of b_DailyAgentClientAccount)) As DataTable
		If b_dailyagentclientaccountList.Count = 0 Then
			Return Nothing
		End If
		Dim pList() As PropertyInfo = b_dailyagentclientaccountList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()

		For i As Integer = 0 To pList.Length - 1
			' DataColumn does not accept Nullable types, so the inner type is pulled from the
			' type's name. For example, "System.Nullable`1[System.Decimal]" loses everything
			' before the first "[" and both brackets, leaving "System.Decimal". Type.GetType then
			' resolves this without throwing and ignoring case.
			If pList(i).PropertyType.IsGenericType Then
				' We will give a close approximation - the actual conversion of LINQ type to SQL type is
				'  done at SQL submit time, it is not as simplistic as this.
				' NOTE: To actually map LINQ types to SQL types, do not use the code below.
				'  To be more accurate you should be taking the string and handling "System.Data.Linq.EntitySet`1[[" and "]]"
				'  and then converting that to the proper SQL Type.  Simply removing the "System.Data.Linq.EntitySet`1[[" and "]]"
				'  is not adequate, you need to map the string to CLR type.  That is left as an exercise to the reader.
				dt.Columns.Add(New DataColumn(pList(i).Name, Type.[GetType](pList(i).PropertyType.ToString().Substring(pList(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pList(i).Name, pList(i).PropertyType))
			End If
		Next
		Dim b_dailyagentclientaccount As b_DailyAgentClientAccount
		Dim dr As DataRow
		For i As Integer = 0 To b_dailyagentclientaccountList.Count - 1
			b_dailyagentclientaccount = b_dailyagentclientaccountList(i)
			dr = dt.NewRow()
			For j As Integer = 0 To pList.Length - 1
				' A Nothing property value is stored as DBNull, which is how a DataRow represents
				' a missing value; a DataRow cannot hold Nothing directly.
				If pList(j).GetValue(b_dailyagentclientaccount, Nothing) Is Nothing Then
					dr(pList(j).Name) = DBNull.Value

				Else
					dr(pList(j).Name) = pList(j).GetValue(b_dailyagentclientaccount, Nothing)
				End If
			Next
			' Rows are added only after every column has been filled, so each row enters the table
			' complete.
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		pList = Nothing
		Return dt
	End Function
	
	#End Region
End Class
End Namespace
