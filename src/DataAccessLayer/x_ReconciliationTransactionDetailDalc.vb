#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' Maps x_ReconciliationTransactionDetail objects to rows of the x_ReconciliationTransactionDetail
''' table through Enterprise Library Database objects, building parameterised SQL text for insert,
''' update, delete and select. Each public overload only fills in defaults and forwards to one full
''' worker per operation. Those workers share a pattern: choose a connection string, build the SQL,
''' bind one parameter per column, execute either on a pooled connection or inside the caller's
''' DbTransaction, and close the connection afterwards only when no transaction was supplied. Reads
''' go through Retrieve, which hands its reader to BuildList. ToListOfObjects and ToDataTable
''' convert between lists and DataTables by matching property names to column names through
''' reflection.
''' </summary>
Public Class x_ReconciliationTransactionDetailDalc
#Region "Insert"
	''' <summary>
	''' Inserts on the default connection with no transaction. The new identity goes into a local
	''' variable and is discarded, so callers that need the key should use an overload taking
	''' ReconciliationTransactionDetailId ByRef.
	''' </summary>
	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail)
		Dim ReconciliationTransactionDetailId As Integer = 0

		Insert(x_reconciliationtransactiondetail, Nothing, String.Empty, ReconciliationTransactionDetailId)
	End Sub

	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal connectionStringName As String)
		Dim ReconciliationTransactionDetailId As Integer = 0

		Insert(x_reconciliationtransactiondetail, Nothing, connectionStringName, ReconciliationTransactionDetailId)
	End Sub

	''' <summary>
	''' After the call, ReconciliationTransactionDetailId holds the identity value the database
	''' generated for the new row; the entity object itself is not updated with it.
	''' </summary>
	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByRef ReconciliationTransactionDetailId As Integer)
		Insert(x_reconciliationtransactiondetail, Nothing, String.Empty, ReconciliationTransactionDetailId)
	End Sub

	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal connectionStringName As String, ByRef ReconciliationTransactionDetailId As Integer)
		Insert(x_reconciliationtransactiondetail, Nothing, connectionStringName, ReconciliationTransactionDetailId)
	End Sub

	''' <summary>
	''' Running inside the caller's transaction means the insert commits or rolls back with it, and
	''' the connection is left open for the caller to keep using.
	''' </summary>
	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction, ByRef ReconciliationTransactionDetailId As Integer)
		Insert(x_reconciliationtransactiondetail, transaction, String.Empty, ReconciliationTransactionDetailId)
	End Sub

	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim ReconciliationTransactionDetailId As Integer = 0

		Insert(x_reconciliationtransactiondetail, transaction, connectionStringName, ReconciliationTransactionDetailId)
	End Sub

	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction)
		Dim ReconciliationTransactionDetailId As Integer = 0

		Insert(x_reconciliationtransactiondetail, transaction, String.Empty, ReconciliationTransactionDetailId)
	End Sub

	''' <summary>
	''' Every column except the identity key is written on every insert, whether or not the entity
	''' sets it. A value the entity leaves unset becomes DBNull, so a column default never applies
	''' through this path. ReconciliationTransactionDetailId is output only: whatever the caller
	''' passes in is overwritten with the generated key.
	''' </summary>
	Public Shared Sub Insert(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReconciliationTransactionDetailId As Integer)
		Dim Db As Database
		' An empty or Nothing name falls back to the connection string name held by ConfigManager;
		' any other name must exist in configuration for DatabaseFactory to resolve it.
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlQuery As New StringBuilder
		' The column list and the values list must stay in the same order, and each name passed to
		' BuildParameterName must match the one used in AddInParameter below. With SQL Server's
		' "@" prefix the values read "@AccountHeadId, @AccountId, ...".
		sqlQuery.Append(("insert into x_ReconciliationTransactionDetail("))
		sqlQuery.Append("[AccountHeadId], [AccountId], [TransactionDate], [TransactionType], [TransactionAmount], [ChequeNumber], [ChequeDate], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		sqlQuery.AppendFormat("{0}", Db.BuildParameterName("AccountHeadId"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("AccountId"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("TransactionDate"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("TransactionType"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("TransactionAmount"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("ChequeNumber"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("ChequeDate"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("Remarks"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("EnteredBy"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", Db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")

		' scope_identity() is appended to the same batch so that ExecuteScalar returns the key
		' generated by this insert in this scope, not a key from a trigger or from another
		' session.
		sqlQuery.Append(" select scope_identity()")

		dbCommand = Db.GetSqlStringCommand(sqlQuery.ToString())

		' One object variable is reused for each column. Unlike Update, Insert applies no sentinel
		' conversion here, so Integer.MinValue or a default DateTime is stored as-is and only an
		' empty nullable becomes NULL.
		Dim value As Object
		If x_reconciliationtransactiondetail.AccountHeadId.HasValue Then
			value = x_reconciliationtransactiondetail.AccountHeadId
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountHeadId"), DbType.Int32, value)
		If x_reconciliationtransactiondetail.AccountId.HasValue Then
			value = x_reconciliationtransactiondetail.AccountId
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountId"), DbType.Int32, value)
		If x_reconciliationtransactiondetail.TransactionDate.HasValue Then
			value = x_reconciliationtransactiondetail.TransactionDate
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionDate"), DbType.DateTime, value)
		If x_reconciliationtransactiondetail.TransactionType.HasValue Then
			value = x_reconciliationtransactiondetail.TransactionType
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionType"), DbType.Boolean, value)
		If x_reconciliationtransactiondetail.TransactionAmount.HasValue Then
			value = x_reconciliationtransactiondetail.TransactionAmount
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionAmount"), DbType.Decimal, value)
		' ChequeNumber and Remarks are strings, so the test here is for Nothing. An empty string
		' is stored as an empty string, not as NULL.
		If x_reconciliationtransactiondetail.ChequeNumber IsNot Nothing Then
			value = x_reconciliationtransactiondetail.ChequeNumber
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("ChequeNumber"), DbType.String, value)
		If x_reconciliationtransactiondetail.ChequeDate.HasValue Then
			value = x_reconciliationtransactiondetail.ChequeDate
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("ChequeDate"), DbType.DateTime, value)
		If x_reconciliationtransactiondetail.Remarks IsNot Nothing Then
			value = x_reconciliationtransactiondetail.Remarks
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("Remarks"), DbType.String, value)
		If x_reconciliationtransactiondetail.EnteredBy.HasValue Then
			value = x_reconciliationtransactiondetail.EnteredBy
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("EnteredBy"), DbType.Int32, value)
		If x_reconciliationtransactiondetail.CreatedBy.HasValue Then
			value = x_reconciliationtransactiondetail.CreatedBy
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedBy"), DbType.Int32, value)
		If x_reconciliationtransactiondetail.CreatedOn.HasValue Then
			value = x_reconciliationtransactiondetail.CreatedOn
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
		If x_reconciliationtransactiondetail.LastModifiedBy.HasValue Then
			value = x_reconciliationtransactiondetail.LastModifiedBy
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
		If x_reconciliationtransactiondetail.LastModifiedOn.HasValue Then
			value = x_reconciliationtransactiondetail.LastModifiedOn
		Else
			value = System.DBNull.Value
		End If
		Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
		' ExecuteScalar returns scope_identity() as a decimal, and CInt narrows it to Integer.
		' With a transaction, the command runs on that transaction's connection instead of opening
		' its own.
		Try
			If transaction Is Nothing Then
				ReconciliationTransactionDetailId = CInt(Db.ExecuteScalar(dbCommand))
			Else
				ReconciliationTransactionDetailId = CInt(Db.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it. With a transaction, the
			' connection belongs to the caller and has to stay open until the transaction is
			' committed or rolled back.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Sub
#End Region

#Region "Update"
	''' <summary>
	''' Updates the row whose key equals the entity's ReconciliationTransactionDetailId and returns
	''' the number of rows affected, or 0 when the entity sets no columns.
	''' </summary>
	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail) As Integer
		Dim returnValue As Integer = Update(x_reconciliationtransactiondetail, Nothing, Nothing, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction) As Integer
		Dim returnValue As Integer = Update(x_reconciliationtransactiondetail, Nothing, transaction, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Update(x_reconciliationtransactiondetail, Nothing, transaction, connectionStringName)

		Return returnValue
	End Function

	''' <summary>
	''' With criteria, the text is used as the whole WHERE condition in place of the key match, so
	''' one call can set the same values on many rows. The entity's key is then ignored.
	''' </summary>
	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal criteria As String) As Integer
		Dim returnValue As Integer = Update(x_reconciliationtransactiondetail, criteria, Nothing, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Update(x_reconciliationtransactiondetail, criteria, Nothing, connectionStringName)

		Return returnValue
	End Function

	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim returnValue As Integer = Update(x_reconciliationtransactiondetail, criteria, transaction, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Update(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer
		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlQuery = New StringBuilder
		' The comma goes in only when the builder already holds an assignment, so the first column
		' written has no leading separator whichever property that turns out to be.
		If x_reconciliationtransactiondetail.AccountHeadId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountHeadId = {0}", Db.BuildParameterName("AccountHeadId"))
		End If

		If x_reconciliationtransactiondetail.AccountId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountId = {0}", Db.BuildParameterName("AccountId"))
		End If

		If x_reconciliationtransactiondetail.TransactionDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TransactionDate = {0}", Db.BuildParameterName("TransactionDate"))
		End If

		If x_reconciliationtransactiondetail.TransactionType.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TransactionType = {0}", Db.BuildParameterName("TransactionType"))
		End If

		' On a nullable value, IsNot Nothing behaves like HasValue, so this branch follows the
		' same set-or-skip rule as the other columns.
		If x_reconciliationtransactiondetail.TransactionAmount IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TransactionAmount = {0}", Db.BuildParameterName("TransactionAmount"))
		End If

		If x_reconciliationtransactiondetail.ChequeNumber IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("ChequeNumber = {0}", Db.BuildParameterName("ChequeNumber"))
		End If

		If x_reconciliationtransactiondetail.ChequeDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("ChequeDate = {0}", Db.BuildParameterName("ChequeDate"))
		End If

		If x_reconciliationtransactiondetail.Remarks IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Remarks = {0}", Db.BuildParameterName("Remarks"))
		End If

		If x_reconciliationtransactiondetail.EnteredBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("EnteredBy = {0}", Db.BuildParameterName("EnteredBy"))
		End If

		If x_reconciliationtransactiondetail.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", Db.BuildParameterName("CreatedBy"))
		End If

		If x_reconciliationtransactiondetail.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", Db.BuildParameterName("CreatedOn"))
		End If

		If x_reconciliationtransactiondetail.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", Db.BuildParameterName("LastModifiedBy"))
		End If

		If x_reconciliationtransactiondetail.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", Db.BuildParameterName("LastModifiedOn"))
		End If

		' If no property is set, the method returns 0 without touching the database. Callers
		' cannot tell this case apart from an update that matched no rows.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' With the default key match, ReconciliationTransactionDetailId is bound as a parameter
		' further down. Caller criteria is inserted as plain SQL text and gets no parameter.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  ReconciliationTransactionDetailId = {0}", Db.BuildParameterName("ReconciliationTransactionDetailId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set " prefix is added last because the empty-builder test above relies
		' on the builder holding only the assignment list.
		sqlQuery.Insert(0, "update x_ReconciliationTransactionDetail set ")
		dbCommand = Db.GetSqlStringCommand(sqlQuery.ToString())

		' Integer.MinValue acts as the marker for "set this column to NULL". Parameters are added
		' only for the columns written into the SET clause, so the two sections must test the same
		' properties in the same way.
		If x_reconciliationtransactiondetail.AccountHeadId.HasValue Then
			If x_reconciliationtransactiondetail.AccountHeadId.Value = Integer.MinValue Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountHeadId"), DbType.Int32, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountHeadId"), DbType.Int32, x_reconciliationtransactiondetail.AccountHeadId)
			End If
		End If
		If x_reconciliationtransactiondetail.AccountId.HasValue Then
			If x_reconciliationtransactiondetail.AccountId.Value = Integer.MinValue Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountId"), DbType.Int32, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountId"), DbType.Int32, x_reconciliationtransactiondetail.AccountId)
			End If
		End If
		If x_reconciliationtransactiondetail.TransactionDate.HasValue Then
			' For a DateTime, Nothing is the default value DateTime.MinValue. A date holding
			' exactly that value is written as NULL instead of that date.
			If x_reconciliationtransactiondetail.TransactionDate.Value = Nothing Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionDate"), DbType.DateTime, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionDate"), DbType.DateTime, x_reconciliationtransactiondetail.TransactionDate)
			End If
		End If
		' TransactionType has no NULL marker: a set Boolean is always written as True or False,
		' and an unset one leaves the column unchanged.
		If x_reconciliationtransactiondetail.TransactionType.HasValue Then
			Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionType"), DbType.Boolean, x_reconciliationtransactiondetail.TransactionType)
		End If
		If x_reconciliationtransactiondetail.TransactionAmount IsNot Nothing Then
			If x_reconciliationtransactiondetail.TransactionAmount.Value = Decimal.MinValue Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionAmount"), DbType.Decimal, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_reconciliationtransactiondetail.TransactionAmount)
			End If
		End If
		' ChequeNumber and Remarks have no NULL marker, so Update cannot clear them to NULL; an
		' empty string is written as an empty string.
		If x_reconciliationtransactiondetail.ChequeNumber IsNot Nothing Then
			Db.AddInParameter(dbCommand, Db.BuildParameterName("ChequeNumber"), DbType.String, x_reconciliationtransactiondetail.ChequeNumber)
		End If
		If x_reconciliationtransactiondetail.ChequeDate.HasValue Then
			If x_reconciliationtransactiondetail.ChequeDate.Value = Nothing Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("ChequeDate"), DbType.DateTime, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("ChequeDate"), DbType.DateTime, x_reconciliationtransactiondetail.ChequeDate)
			End If
		End If
		If x_reconciliationtransactiondetail.Remarks IsNot Nothing Then
			Db.AddInParameter(dbCommand, Db.BuildParameterName("Remarks"), DbType.String, x_reconciliationtransactiondetail.Remarks)
		End If
		If x_reconciliationtransactiondetail.EnteredBy.HasValue Then
			If x_reconciliationtransactiondetail.EnteredBy.Value = Integer.MinValue Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("EnteredBy"), DbType.Int32, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("EnteredBy"), DbType.Int32, x_reconciliationtransactiondetail.EnteredBy)
			End If
		End If
		If x_reconciliationtransactiondetail.CreatedBy.HasValue Then
			If x_reconciliationtransactiondetail.CreatedBy.Value = Integer.MinValue Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedBy"), DbType.Int32, x_reconciliationtransactiondetail.CreatedBy)
			End If
		End If
		If x_reconciliationtransactiondetail.CreatedOn.HasValue Then
			If x_reconciliationtransactiondetail.CreatedOn.Value = Nothing Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedOn"), DbType.DateTime, x_reconciliationtransactiondetail.CreatedOn)
			End If
		End If
		If x_reconciliationtransactiondetail.LastModifiedBy.HasValue Then
			If x_reconciliationtransactiondetail.LastModifiedBy.Value = Integer.MinValue Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_reconciliationtransactiondetail.LastModifiedBy)
			End If
		End If
		If x_reconciliationtransactiondetail.LastModifiedOn.HasValue Then
			If x_reconciliationtransactiondetail.LastModifiedOn.Value = Nothing Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_reconciliationtransactiondetail.LastModifiedOn)
			End If
		End If
		' The key parameter is bound only in the default case, matching the WHERE clause built
		' above. When criteria is given, no key parameter is added.
		If String.IsNullOrEmpty(criteria) Then
			Db.AddInParameter(dbCommand, Db.BuildParameterName("ReconciliationTransactionDetailId"), DbType.Int32, x_reconciliationtransactiondetail.ReconciliationTransactionDetailId)
		End If
		' Returns the affected row count from ExecuteNonQuery. Inside a transaction, the change
		' stays pending until the caller commits.
		Try
			If transaction Is Nothing Then
				returnValue = Db.ExecuteNonQuery(dbCommand)
			Else
				returnValue = Db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' Same rule as Insert: close only a connection this call opened, never one that
			' belongs to the caller's transaction.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

		Return returnValue
	End Function
#End Region

#Region "Delete"
	''' <summary>
	''' Deletes the single row whose key equals the entity's ReconciliationTransactionDetailId and
	''' returns the number of rows removed, 0 if none matched.
	''' </summary>
	Public Shared Function Delete(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail) As Integer
		Dim returnValue As Integer = Delete(x_reconciliationtransactiondetail, Nothing, Nothing, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Delete(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction) As Integer
		Dim returnValue As Integer = Delete(x_reconciliationtransactiondetail, Nothing, transaction, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Delete(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Delete(x_reconciliationtransactiondetail, Nothing, transaction, connectionStringName)

		Return returnValue
	End Function


	''' <summary>
	''' Deletes every row matching the SQL condition in criteria. No entity is passed, so the
	''' condition decides the whole scope of the delete.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

		Return returnValue
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)

		Return returnValue
	End Function


	''' <summary>
	''' Exactly one of the entity and criteria drives the WHERE clause. A non-empty criteria wins
	''' and the entity is not read; with empty criteria the entity's key is used. Nothing here
	''' deletes the whole table when both are empty.
	''' </summary>
	Public Shared Function Delete(ByVal x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue As Integer

		Dim Db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			Db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlQuery As New StringBuilder
		sqlQuery.AppendFormat("delete from x_ReconciliationTransactionDetail")
		' Like Update, the key match uses a bound parameter, while caller criteria is inserted
		' into the statement as literal SQL text.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where ReconciliationTransactionDetailId =  {0}", Db.BuildParameterName("ReconciliationTransactionDetailId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = Db.GetSqlStringCommand(sqlQuery.ToString())
		' This condition must match the one at the WHERE clause so that the parameter exists
		' exactly when the SQL refers to it.
		If String.IsNullOrEmpty(criteria) Then
			Db.AddInParameter(dbCommand, Db.BuildParameterName("ReconciliationTransactionDetailId"), DbType.Int32, x_reconciliationtransactiondetail.ReconciliationTransactionDetailId)
		End If
		Try
			If transaction Is Nothing Then
				returnValue = Db.ExecuteNonQuery(dbCommand)
			Else
				returnValue = Db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' Connection cleanup follows the same ownership rule as Insert and Update.
			If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

		Return returnValue
	End Function
#End Region

#Region "Retrieve"
	''' <summary>
	''' Returns every column of every row that matches criteria, or of the whole table when criteria
	''' is empty, as a new list that is empty rather than Nothing when no rows match.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ReconciliationTransactionDetail)
		Dim sqlQuery As String = "select * from x_ReconciliationTransactionDetail"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery &= (" where " & criteria)
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			' Materialising the whole list before Return means the reader can be closed safely in
			' Finally, since no caller ever holds an open reader.
			dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' Closing the reader here also frees the connection ExecuteReader opened for it, since
			' that connection is not tied to any caller's transaction.
			If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function

	Public Shared Function Retrieve() As List(Of x_ReconciliationTransactionDetail)
		Dim returnValue As List(Of x_ReconciliationTransactionDetail) = Retrieve(String.Empty, String.Empty)

		Return returnValue
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ReconciliationTransactionDetail)
		Dim returnValue As List(Of x_ReconciliationTransactionDetail) = Retrieve(criteria, String.Empty)

		Return returnValue
	End Function


	''' <summary>
	''' The integer key is formatted into the criteria text, so the query is "select * from
	''' x_ReconciliationTransactionDetail where ReconciliationTransactionDetailId = 42" for key 42.
	''' Returns the first row found, or Nothing when none exists.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal reconciliationtransactiondetailid As Integer, ByVal connectionStringName As String) As x_ReconciliationTransactionDetail

		Dim collection As List(Of x_ReconciliationTransactionDetail) = Retrieve(String.Format("ReconciliationTransactionDetailId = {0}", reconciliationtransactiondetailid), connectionStringName)
		' An absent key is reported as Nothing rather than as an exception, so callers must check
		' the result.
		If collection.Count = 0 Then
			Return Nothing
		End If
		Return collection(0)

	End Function

	Public Shared Function RetrieveByKey(ByVal reconciliationtransactiondetailid As Integer) As x_ReconciliationTransactionDetail
		Dim returnValue As x_ReconciliationTransactionDetail = RetrieveByKey(reconciliationtransactiondetailid, String.Empty)

		Return returnValue
	End Function


	''' <summary>
	''' Reads the reader to the end and creates one entity per row. Columns are read by name, so the
	''' result set must contain every column named here, which the select * in Retrieve supplies.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ReconciliationTransactionDetail)
		Dim returnValue As List(Of x_ReconciliationTransactionDetail)
		Dim x_reconciliationtransactiondetailList As New List(Of x_ReconciliationTransactionDetail)
		Dim x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail
		While dataReader.Read
			x_reconciliationtransactiondetail = New x_ReconciliationTransactionDetail()
			' A DBNull column leaves the property at its default, which for the nullable
			' properties means HasValue is false, so a row read here and then passed to Update
			' does not rewrite columns that were NULL.
			If Not dataReader("ReconciliationTransactionDetailId") Is System.DBNull.Value Then x_reconciliationtransactiondetail.ReconciliationTransactionDetailId = Convert.ToInt32(dataReader("ReconciliationTransactionDetailId"))
			If Not dataReader("AccountHeadId") Is System.DBNull.Value Then x_reconciliationtransactiondetail.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
			If Not dataReader("AccountId") Is System.DBNull.Value Then x_reconciliationtransactiondetail.AccountId = Convert.ToInt32(dataReader("AccountId"))
			If Not dataReader("TransactionDate") Is System.DBNull.Value Then x_reconciliationtransactiondetail.TransactionDate = Convert.ToDateTime(dataReader("TransactionDate"))
			If Not dataReader("TransactionType") Is System.DBNull.Value Then x_reconciliationtransactiondetail.TransactionType = Convert.ToBoolean(dataReader("TransactionType"))
			If Not dataReader("TransactionAmount") Is System.DBNull.Value Then x_reconciliationtransactiondetail.TransactionAmount = Convert.ToDecimal(dataReader("TransactionAmount"))
			If Not dataReader("ChequeNumber") Is System.DBNull.Value Then x_reconciliationtransactiondetail.ChequeNumber = Convert.ToString(dataReader("ChequeNumber"))
			If Not dataReader("ChequeDate") Is System.DBNull.Value Then x_reconciliationtransactiondetail.ChequeDate = Convert.ToDateTime(dataReader("ChequeDate"))
			If Not dataReader("Remarks") Is System.DBNull.Value Then x_reconciliationtransactiondetail.Remarks = Convert.ToString(dataReader("Remarks"))
			If Not dataReader("EnteredBy") Is System.DBNull.Value Then x_reconciliationtransactiondetail.EnteredBy = Convert.ToInt32(dataReader("EnteredBy"))
			If Not dataReader("CreatedBy") Is System.DBNull.Value Then x_reconciliationtransactiondetail.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
			If Not dataReader("CreatedOn") Is System.DBNull.Value Then x_reconciliationtransactiondetail.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
			If Not dataReader("LastModifiedBy") Is System.DBNull.Value Then x_reconciliationtransactiondetail.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
			If Not dataReader("LastModifiedOn") Is System.DBNull.Value Then x_reconciliationtransactiondetail.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
			x_reconciliationtransactiondetailList.Add(x_reconciliationtransactiondetail)
		End While
		returnValue = x_reconciliationtransactiondetailList

		Return returnValue
	End Function
#End Region

#Region "Implicit Casting"
	''' <summary>
	''' Converts rows back into entities by matching each public property name to a column name. The
	''' table must have a column for every property, or the row indexer throws. A table with no rows
	''' returns Nothing, not an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ReconciliationTransactionDetail)
		Dim returnValue As List(Of x_ReconciliationTransactionDetail)
		' Callers get Nothing here rather than an empty list and must test for it before looping.
		If (dt.Rows.Count = 0) Then
			returnValue = Nothing
		Else
			Dim x_reconciliationtransactiondetailList As New List(Of x_ReconciliationTransactionDetail)
			Dim x_reconciliationtransactiondetail As New x_ReconciliationTransactionDetail
			' The property list is read once, from a throwaway instance, and reused for every row;
			' each row then gets its own fresh instance.
			Dim properties() As Reflection.PropertyInfo = x_reconciliationtransactiondetail.GetType.GetProperties
			For Each row As DataRow In dt.Rows
				x_reconciliationtransactiondetail = New x_ReconciliationTransactionDetail()
				For Each [property] As Reflection.PropertyInfo In properties
					' DBNull becomes Nothing, which leaves a nullable property empty. Other values
					' are assigned as stored, so each column's type must be assignable to its
					' property's type.
					If row(([property].Name)) Is DBNull.Value Then
						[property].SetValue(x_reconciliationtransactiondetail, Nothing, Nothing)
					Else
						[property].SetValue(x_reconciliationtransactiondetail, row(([property].Name)), Nothing)
					End If
				Next
				x_reconciliationtransactiondetailList.Add(x_reconciliationtransactiondetail)
			Next
			x_reconciliationtransactiondetail = Nothing
			properties = Nothing
			returnValue = x_reconciliationtransactiondetailList
		End If
		Return returnValue
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first item and one row per
	''' item. An empty list returns Nothing. The table is built from the first item's runtime type,
	''' so every item must expose the same properties.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_reconciliationtransactiondetailList As List(Of x_ReconciliationTransactionDetail)) As DataTable
		Dim returnValue As DataTable
		If (x_reconciliationtransactiondetailList.Count = 0) Then
			returnValue = Nothing
		Else
			' Column order follows the order GetProperties returns, not the database column order.
			Dim properties() As Reflection.PropertyInfo = x_reconciliationtransactiondetailList.Item(0).GetType.GetProperties
			Dim table As New DataTable
			Dim index As Int32 = 0
			While (index < properties.Length)
				Dim [property] As Reflection.PropertyInfo = properties(index)
				' DataColumn cannot take a Nullable type, so the inner type is taken from the type
				' name. For Nullable(Of Integer), ToString gives
				' "System.Nullable`1[System.Int32]"; the substring from "[" is "[System.Int32]",
				' removing the brackets leaves "System.Int32", and Type.GetType resolves that with
				' throwOnError False and ignoreCase True.
				If [property].PropertyType.IsGenericType Then
					table.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				index += 1
			End While
			index = 0
			Dim x_reconciliationtransactiondetail As x_ReconciliationTransactionDetail
			Dim row As DataRow
			While index < x_reconciliationtransactiondetailList.Count
				x_reconciliationtransactiondetail = x_reconciliationtransactiondetailList.Item(index)
				row = table.NewRow
				For Each [property] As Reflection.PropertyInfo In properties
					' A property holding Nothing, including an empty nullable, is stored as
					' DBNull, the value DataTable expects for a missing value.
					If ([property].GetValue(x_reconciliationtransactiondetail, Nothing) Is Nothing) Then
						row([property].Name) = System.DBNull.Value
					Else
						row([property].Name) = [property].GetValue(x_reconciliationtransactiondetail, Nothing)
					End If
				Next
				' Rows created with NewRow are not part of the table until they are added here, so
				' each item adds exactly one row in list order.
				table.Rows.Add(row)
				index += 1
			End While
			row = Nothing
			properties = Nothing
			returnValue = table
		End If
		Return returnValue
	End Function

#End Region

End Class
End Namespace
