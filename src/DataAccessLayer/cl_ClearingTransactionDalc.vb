Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Reads and writes cl_ClearingTransaction objects in the cl_ClearingTransaction table through
	''' Enterprise Library Database objects, and converts lists of them to and from DataTables by
	''' reflection. Within each of Insert, Update, Delete and Retrieve, the short overloads fill in
	''' defaults and forward to one full overload. That overload picks the connection, builds
	''' parameterised SQL text, binds the values and runs the command, inside a caller-supplied
	''' DbTransaction when one is given. Insert writes every column and hands back the new identity.
	''' Update writes only fields that carry a value. Delete and Retrieve target either the object's
	''' key or a raw criteria string placed after where, and rows read back go through BuildList,
	''' which maps columns by name onto a new object per row. No state is kept between calls.
	''' </summary>
	Public Class cl_ClearingTransactionDalc
	
		#Region "Insert Methods"

		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction)
			' The full overload returns the generated key through a ByRef parameter; this caller
			' has no use for it, so a throwaway local receives it.
			Dim ClearingTransactionId As Int32 = 0
			' Nothing for the transaction and an empty connection name make the full overload open
			' its own connection on the configured default database.
			Insert(cl_clearingtransaction, Nothing, String.Empty, ClearingTransactionId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal connectionStringName As String)
			Dim ClearingTransactionId As Int32 = 0
			Insert(cl_clearingtransaction, Nothing, connectionStringName, ClearingTransactionId)
		End Sub
		
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="ClearingTransactionId">Auto-incremented ClearingTransactionId</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByRef ClearingTransactionId As Int32)
			' The caller's own variable is passed ByRef, so the identity produced by the insert
			' lands directly in it.
			Insert(cl_clearingtransaction, Nothing, String.Empty, ClearingTransactionId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		''' <param name="ClearingTransactionId">Auto-incremented ClearingTransactionId</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal connectionStringName As String, ByRef ClearingTransactionId As Int32)
			' A named connection string overrides the configured default; the insert still runs
			' without a transaction.
			Insert(cl_clearingtransaction, Nothing, connectionStringName, ClearingTransactionId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="transaction">A valid transaction.</param>
		''' <param name="ClearingTransactionId">Auto-incremented ClearingTransactionId</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction, ByRef ClearingTransactionId As Int32)
			' With a transaction the insert runs on that transaction's connection, so it commits
			' or rolls back together with the caller's other work.
			Insert(cl_clearingtransaction, transaction, String.Empty, ClearingTransactionId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="transaction">A valid transaction.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			' The transaction and connection name are forwarded, and the generated key is
			' discarded through a local.
			Dim ClearingTransactionId As Int32 = 0
			Insert(cl_clearingtransaction, transaction, connectionStringName, ClearingTransactionId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="transaction">A valid transaction.</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction)
			Dim ClearingTransactionId As Int32 = 0
			Insert(cl_clearingtransaction, transaction, String.Empty, ClearingTransactionId)
		End Sub
		
		''' <summary>
		''' Inserts a record into the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to insert.</param>
		''' <param name="transaction">A valid transaction.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		''' <param name="ClearingTransactionId">Auto-incremented ClearingTransactionId</param>
		Public Shared Sub Insert(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ClearingTransactionId As Int32)
			' Create the database object, passing the connection string name
			Dim db As Database
			' Nothing and an empty string both count as no name, so every overload that passes
			' String.Empty ends up on ConfigManager.ConnectionStringName.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sql As New StringBuilder

			' The column list below and the values list that follows must keep the same order and
			' count, because the nth column receives the nth placeholder; ClearingTransactionId is
			' in neither, since its value is read back from scope_identity after the insert.
			sql.Append("insert into cl_ClearingTransaction(")

		sql.Append("[ClearingLotId], [OrgElementId], [AccountHeadId], [AccountId], [BankListId], [BranchListId], [Remarks], [InstrumentTypeId], [InstrumentNumber], [InstrumentDate], [Amount], [IsProcessed], [IsCleared], [IsReturned], [ReturnReasonCode], [EnteredBy], [ClearedOrReturnedOrRevertedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [AccountNumberForDisplay]")
		
			sql.Append(") values( ")
	
		' Placeholders come from BuildParameterName so the prefix suits the provider (on SQL
		' Server, ClearingLotId becomes @ClearingLotId); binding below calls it with the same
		' names, which keeps the text and the parameter collection matched.
		sql.AppendFormat("{0}", db.BuildParameterName("ClearingLotId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("BankListId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("BranchListId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sql.AppendFormat(", {0}", db.BuildParameterName("InstrumentTypeId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("InstrumentNumber"))
		sql.AppendFormat(", {0}", db.BuildParameterName("InstrumentDate"))
		sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
		sql.AppendFormat(", {0}", db.BuildParameterName("IsProcessed"))
		sql.AppendFormat(", {0}", db.BuildParameterName("IsCleared"))
		sql.AppendFormat(", {0}", db.BuildParameterName("IsReturned"))
		sql.AppendFormat(", {0}", db.BuildParameterName("ReturnReasonCode"))
		sql.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("ClearedOrReturnedOrRevertedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("AccountNumberForDisplay"))
			sql.Append(")")
			' The appended select makes the batch return the identity generated by this insert in
			' the current scope, which becomes the single scalar the command yields.
			sql.Append(" select scope_identity()")

			' Only placeholders are in the SQL text; the values travel as typed parameters bound
			' below.
			cmd = db.GetSqlStringCommand(sql.ToString())
        
			' One variable is reused for every column: a nullable field with a value is copied in,
			' otherwise DBNull.Value is used so the column is stored as NULL. Boxing a nullable
			' that has a value yields the plain underlying value.
			Dim value As Object
    ' Integer fields get no marker check in Insert: a field holding Integer.MinValue is written as
    ' that number, whereas Update turns the same value into NULL.
    If cl_clearingtransaction.ClearingLotId.HasValue Then
	value = cl_clearingtransaction.ClearingLotId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("ClearingLotId"), DbType.Int32, value)
    If cl_clearingtransaction.OrgElementId.HasValue Then
	value = cl_clearingtransaction.OrgElementId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, value)
    If cl_clearingtransaction.AccountHeadId.HasValue Then
	value = cl_clearingtransaction.AccountHeadId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)
    If cl_clearingtransaction.AccountId.HasValue Then
	value = cl_clearingtransaction.AccountId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, value)
    If cl_clearingtransaction.BankListId.HasValue Then
	value = cl_clearingtransaction.BankListId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("BankListId"), DbType.Int32, value)
    If cl_clearingtransaction.BranchListId.HasValue Then
	value = cl_clearingtransaction.BranchListId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("BranchListId"), DbType.Int32, value)
    ' Strings are tested with IsNot Nothing instead of HasValue; an empty string counts as a value
    ' and is stored as an empty string, and only Nothing becomes NULL.
    If cl_clearingtransaction.Remarks IsNot Nothing Then
		value = cl_clearingtransaction.Remarks
        Else
		value = DBNull.Value
            End If			
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, value)
    If cl_clearingtransaction.InstrumentTypeId.HasValue Then
	value = cl_clearingtransaction.InstrumentTypeId
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, value)
    If cl_clearingtransaction.InstrumentNumber IsNot Nothing Then
		value = cl_clearingtransaction.InstrumentNumber
        Else
		value = DBNull.Value
            End If			
			db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.String, value)
    ' A date is stored as NULL both when missing and when equal to DateTime.MinValue, so that
    ' value works as a no-date marker; CreatedOn and LastModifiedOn below follow the same rule.
    If cl_clearingtransaction.InstrumentDate.HasValue AndAlso cl_clearingtransaction.InstrumentDate.Value <> DateTime.MinValue Then
	value = cl_clearingtransaction.InstrumentDate
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, value)
    ' Amount has no marker check here, so Decimal.MinValue would be sent as an actual amount.
    If cl_clearingtransaction.Amount.HasValue Then
	value = cl_clearingtransaction.Amount
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, value)
    If cl_clearingtransaction.IsProcessed.HasValue Then
	value = cl_clearingtransaction.IsProcessed
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("IsProcessed"), DbType.Boolean, value)
    ' Booleans are stored whenever they have a value; False is a real value and is written as
    ' False, not as NULL.
    If cl_clearingtransaction.IsCleared.HasValue Then
	value = cl_clearingtransaction.IsCleared
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("IsCleared"), DbType.Boolean, value)
    If cl_clearingtransaction.IsReturned.HasValue Then
	value = cl_clearingtransaction.IsReturned
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("IsReturned"), DbType.Boolean, value)
    If cl_clearingtransaction.ReturnReasonCode.HasValue Then
	value = cl_clearingtransaction.ReturnReasonCode
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("ReturnReasonCode"), DbType.Int32, value)
    If cl_clearingtransaction.EnteredBy.HasValue Then
	value = cl_clearingtransaction.EnteredBy
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, value)
    If cl_clearingtransaction.ClearedOrReturnedOrRevertedBy.HasValue Then
	value = cl_clearingtransaction.ClearedOrReturnedOrRevertedBy
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("ClearedOrReturnedOrRevertedBy"), DbType.Int32, value)
    If cl_clearingtransaction.CreatedBy.HasValue Then
	value = cl_clearingtransaction.CreatedBy
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
    If cl_clearingtransaction.CreatedOn.HasValue AndAlso cl_clearingtransaction.CreatedOn.Value <> DateTime.MinValue Then
	value = cl_clearingtransaction.CreatedOn
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
    If cl_clearingtransaction.LastModifiedBy.HasValue Then
	value = cl_clearingtransaction.LastModifiedBy
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
    If cl_clearingtransaction.LastModifiedOn.HasValue AndAlso cl_clearingtransaction.LastModifiedOn.Value <> DateTime.MinValue Then
	value = cl_clearingtransaction.LastModifiedOn
        Else
	value = DBNull.Value
            End If	
			 db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
    If cl_clearingtransaction.AccountNumberForDisplay IsNot Nothing Then
		value = cl_clearingtransaction.AccountNumberForDisplay
        Else
		value = DBNull.Value
            End If			
			db.AddInParameter(cmd, db.BuildParameterName("AccountNumberForDisplay"), DbType.String, value)
			' ExecuteScalar returns the first column of the first row, which is the scope_identity
			' result; CType converts it to Int32, so a returned 1045 ends up as 1045 in
			' ClearingTransactionId.
			Try
				' Execute the query
				If transaction Is Nothing Then
					' Without a transaction the Database object supplies the connection for this
					' single command.
					ClearingTransactionId = CType(db.ExecuteScalar(cmd), Int32)
				Else
					' With a transaction the command runs on the transaction's connection and
					' inside its scope.
					ClearingTransactionId = CType(db.ExecuteScalar(cmd, transaction), Int32)
				End If
			
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it, that is, when no
				' transaction was given; a transaction's connection belongs to the caller and must
				' stay open for its remaining commands and for the commit or rollback.
				If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub
		#End Region

		#Region "Update Methods"

		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction) As Int32
			' Nothing for criteria makes the full overload match the row by the object's
			' ClearingTransactionId.
			Return Update(cl_clearingtransaction, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		''' <param name="transaction">A valid transaction.</param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction) As Int32
			' The transaction is forwarded in its own parameter slot, leaving criteria as Nothing
			' so the key is used.
			Return Update(cl_clearingtransaction, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		''' <param name="transaction">A valid transaction.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(cl_clearingtransaction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		''' <param name="criteria">Criteria used for updation eg Code='ABC' and Category='PQR' </param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal criteria As String) As Int32
			' With criteria, the object's key is ignored and every row matching the text gets the
			' same assignments, so the returned count can exceed 1.
			Return Update(cl_clearingtransaction, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		''' <param name="criteria">Criteria used for updation eg Code='ABC' and Category='PQR' </param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(cl_clearingtransaction, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		''' <param name="criteria">Criteria used for updation eg Code='ABC' and Category='PQR' </param>
		''' <param name="transaction">A valid transaction.</param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			' Criteria and transaction are combined here; the update then runs inside the caller's
			' transaction against every matching row.
			Return Update(cl_clearingtransaction, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to update.</param>
		''' <param name="criteria">Criteria used for updation eg Code='ABC' and Category='PQR' </param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		''' <param name="transaction">A valid transaction.</param>
		Public Shared Function Update(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			' Create the database object, passing the connection string name.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

		Dim cmd As DbCommand
		
		' This builder first collects only the comma-separated assignments; the update prefix is
		' inserted at the end so the comma checks and the empty test below see the assignment list
		' alone.
		Dim sql As New StringBuilder

    ' A field joins the SET list only when it carries a value (HasValue for nullable types, IsNot
    ' Nothing for strings), so fields left as Nothing keep their current database value instead of
    ' being overwritten with NULL.
    If cl_clearingtransaction.ClearingLotId.HasValue Then
		' A comma goes before every assignment except the first; with ClearingLotId and Amount
		' set, the list reads ClearingLotId = @ClearingLotId, Amount = @Amount on SQL Server.
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("ClearingLotId = {0}", db.BuildParameterName("ClearingLotId"))
   End If
    If cl_clearingtransaction.OrgElementId.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
   End If
    If cl_clearingtransaction.AccountHeadId.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
   End If
    If cl_clearingtransaction.AccountId.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
   End If
    If cl_clearingtransaction.BankListId.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
   End If
    If cl_clearingtransaction.BranchListId.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
   End If
    If cl_clearingtransaction.Remarks IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
   End If
    If cl_clearingtransaction.InstrumentTypeId.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("InstrumentTypeId = {0}", db.BuildParameterName("InstrumentTypeId"))
   End If
    If cl_clearingtransaction.InstrumentNumber IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("InstrumentNumber = {0}", db.BuildParameterName("InstrumentNumber"))
   End If
    ' Unlike in Insert, a date equal to DateTime.MinValue still enters the SET list; the binding
    ' step below turns it into NULL, which is how a caller clears a stored date.
    If cl_clearingtransaction.InstrumentDate.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
   End If
    If cl_clearingtransaction.Amount.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
   End If
    If cl_clearingtransaction.IsProcessed.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("IsProcessed = {0}", db.BuildParameterName("IsProcessed"))
   End If
    If cl_clearingtransaction.IsCleared.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("IsCleared = {0}", db.BuildParameterName("IsCleared"))
   End If
    If cl_clearingtransaction.IsReturned.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("IsReturned = {0}", db.BuildParameterName("IsReturned"))
   End If
    If cl_clearingtransaction.ReturnReasonCode.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("ReturnReasonCode = {0}", db.BuildParameterName("ReturnReasonCode"))
   End If
    If cl_clearingtransaction.EnteredBy.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
   End If
    If cl_clearingtransaction.ClearedOrReturnedOrRevertedBy.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("ClearedOrReturnedOrRevertedBy = {0}", db.BuildParameterName("ClearedOrReturnedOrRevertedBy"))
   End If
    If cl_clearingtransaction.CreatedBy.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
   End If
    If cl_clearingtransaction.CreatedOn.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
   End If
    If cl_clearingtransaction.LastModifiedBy.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
   End If
    If cl_clearingtransaction.LastModifiedOn.HasValue Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
   End If
    If cl_clearingtransaction.AccountNumberForDisplay IsNot Nothing Then
		If Not String.IsNullOrEmpty(sql.ToString()) Then
			sql.Append(", ")
		End If
		sql.AppendFormat("AccountNumberForDisplay = {0}", db.BuildParameterName("AccountNumberForDisplay"))
   End If

			' When no field carries a value there is nothing to set, so 0 is returned without
			' opening a connection or running any SQL.
			If sql.Length = 0 Then
				Return 0
			End If

			' Without criteria the row is chosen by the object's key. For an object with
			' ClearingTransactionId 7 and only IsCleared set, the text becomes update
			' cl_ClearingTransaction set IsCleared = @IsCleared  where  ClearingTransactionId =
			' @ClearingTransactionId, and 7 is bound further down.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  ClearingTransactionId = {0}", db.BuildParameterName("ClearingTransactionId"))
			Else
				' The criteria text is appended as given after where, so it must be valid SQL
				' against this table; it is not turned into parameters.
				sql.AppendFormat(" where {0}", criteria)
			End If
			' Prefixing last keeps the earlier length and comma checks working on the assignment
			' list only.
			sql.Insert(0, "update cl_ClearingTransaction set ")
			
			cmd = db.GetSqlStringCommand(sql.ToString())
			
    ' Parameters are bound under exactly the same conditions that put each field into the SET
    ' list, so every placeholder gets one parameter and none is left over; a condition changed in
    ' one block must be changed in the other.
    If cl_clearingtransaction.ClearingLotId.HasValue Then
		' Integer.MinValue is a marker meaning set this column to NULL: a field holding it is
		' bound as DBNull.Value instead of the number. Each integer field below follows the same
		' rule, dates use DateTime.MinValue and Amount uses Decimal.MinValue.
		If (cl_clearingtransaction.ClearingLotId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("ClearingLotId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("ClearingLotId"), DbType.Int32, cl_clearingtransaction.ClearingLotId)
		End If
	End If
    If cl_clearingtransaction.OrgElementId.HasValue Then
		If (cl_clearingtransaction.OrgElementId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, cl_clearingtransaction.OrgElementId)
		End If
	End If
    If cl_clearingtransaction.AccountHeadId.HasValue Then
		If (cl_clearingtransaction.AccountHeadId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, cl_clearingtransaction.AccountHeadId)
		End If
	End If
    If cl_clearingtransaction.AccountId.HasValue Then
		If (cl_clearingtransaction.AccountId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, cl_clearingtransaction.AccountId)
		End If
	End If
    If cl_clearingtransaction.BankListId.HasValue Then
		If (cl_clearingtransaction.BankListId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("BankListId"), DbType.Int32, cl_clearingtransaction.BankListId)
		End If
	End If
    If cl_clearingtransaction.BranchListId.HasValue Then
		If (cl_clearingtransaction.BranchListId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("BranchListId"), DbType.Int32, cl_clearingtransaction.BranchListId)
		End If
	End If
    ' Strings have no NULL marker: any non-Nothing value, including an empty string, is written as
    ' is, so these columns cannot be cleared to NULL through this method.
    If cl_clearingtransaction.Remarks IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, cl_clearingtransaction.Remarks)
		End If
    If cl_clearingtransaction.InstrumentTypeId.HasValue Then
		If (cl_clearingtransaction.InstrumentTypeId.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, cl_clearingtransaction.InstrumentTypeId)
		End If
	End If
    If cl_clearingtransaction.InstrumentNumber IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.String, cl_clearingtransaction.InstrumentNumber)
		End If
    If cl_clearingtransaction.InstrumentDate.HasValue Then
		If (cl_clearingtransaction.InstrumentDate.Value = DateTime.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, cl_clearingtransaction.InstrumentDate)
		End If
	End If
    If cl_clearingtransaction.Amount.HasValue Then
		' Decimal.MinValue is the marker for Amount; any other amount, including zero, is written
		' as given.
		If (cl_clearingtransaction.Amount.Value = Decimal.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, cl_clearingtransaction.Amount)
		End If
	End If
    ' Booleans are bound whenever they have a value, and they have no marker, so through this
    ' method they can only be set to True or False.
    If cl_clearingtransaction.IsProcessed.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsProcessed"), DbType.Boolean, cl_clearingtransaction.IsProcessed)
		End If
    If cl_clearingtransaction.IsCleared.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsCleared"), DbType.Boolean, cl_clearingtransaction.IsCleared)
		End If
    If cl_clearingtransaction.IsReturned.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsReturned"), DbType.Boolean, cl_clearingtransaction.IsReturned)
		End If
    If cl_clearingtransaction.ReturnReasonCode.HasValue Then
		If (cl_clearingtransaction.ReturnReasonCode.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("ReturnReasonCode"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("ReturnReasonCode"), DbType.Int32, cl_clearingtransaction.ReturnReasonCode)
		End If
	End If
    If cl_clearingtransaction.EnteredBy.HasValue Then
		If (cl_clearingtransaction.EnteredBy.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, cl_clearingtransaction.EnteredBy)
		End If
	End If
    If cl_clearingtransaction.ClearedOrReturnedOrRevertedBy.HasValue Then
		If (cl_clearingtransaction.ClearedOrReturnedOrRevertedBy.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("ClearedOrReturnedOrRevertedBy"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("ClearedOrReturnedOrRevertedBy"), DbType.Int32, cl_clearingtransaction.ClearedOrReturnedOrRevertedBy)
		End If
	End If
    If cl_clearingtransaction.CreatedBy.HasValue Then
		If (cl_clearingtransaction.CreatedBy.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, cl_clearingtransaction.CreatedBy)
		End If
	End If
    If cl_clearingtransaction.CreatedOn.HasValue Then
		If (cl_clearingtransaction.CreatedOn.Value = DateTime.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, cl_clearingtransaction.CreatedOn)
		End If
	End If
    If cl_clearingtransaction.LastModifiedBy.HasValue Then
		If (cl_clearingtransaction.LastModifiedBy.Value = Integer.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, cl_clearingtransaction.LastModifiedBy)
		End If
	End If
    If cl_clearingtransaction.LastModifiedOn.HasValue Then
		If (cl_clearingtransaction.LastModifiedOn.Value = DateTime.MinValue) Then
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		Else
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, cl_clearingtransaction.LastModifiedOn)
		End If
	End If
    If cl_clearingtransaction.AccountNumberForDisplay IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("AccountNumberForDisplay"), DbType.String, cl_clearingtransaction.AccountNumberForDisplay)
		End If
			' The key parameter is added only when the where clause refers to it; with criteria
			' the text has no key placeholder.
			If String.IsNullOrEmpty(criteria) Then
				 ' ClearingTransactionId is never in the SET list, so this method never changes a
				 ' row's key; it only locates the row.
				 db.AddInParameter(cmd, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, cl_clearingtransaction.ClearingTransactionId)
			End If
			Try
				' ExecuteNonQuery returns the number of rows affected; 0 means nothing matched the
				' key or criteria, or no row changed.
				If transaction Is Nothing Then
					' Execute the command and get the number of rows affected
					Return db.ExecuteNonQuery(cmd)
				Else
					' Execute the command and get the number of rows affected
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, only a connection used without a transaction is closed here.
				If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function
		#End Region

		#Region "Delete Methods"

		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to delete.</param>
		Public Shared Function Delete(ByVal cl_clearingtransaction As cl_ClearingTransaction) As Int32
			' Nothing for criteria means the row is deleted by the object's ClearingTransactionId.
			Return Delete(cl_clearingtransaction, Nothing, Nothing, String.Empty)
		End Function
		
		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to delete.</param>
		''' <param name="transaction">A valid transaction.</param>
		Public Shared Function Delete(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction) As Int32
			Return Delete(cl_clearingtransaction, Nothing, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to delete.</param>
		''' <param name="transaction">A valid transaction.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Function Delete(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(cl_clearingtransaction, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="criteria">Criteria used for Deletion eg ClearingTransactionId=1 </param>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			' These criteria-only overloads pass Nothing for the object, which works because a
			' non-empty criteria keeps the full overload from reading the object's key.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="criteria">Criteria used for Deletion eg ClearingTransactionId=1 </param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="criteria">Criteria used for Deletion eg ClearingTransactionId=1 </param>
		''' <param name="transaction">A valid transaction.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			' The criteria-based delete runs inside the caller's transaction, so it can be rolled
			' back with the rest of that work.
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Delete a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="cl_clearingtransaction">cl_ClearingTransaction to delete.</param>
		''' <param name="criteria">Criteria used for Deletion eg ClearingTransactionId=1 </param>
		''' <param name="transaction">A valid transaction.</param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		Public Shared Function Delete(ByVal cl_clearingtransaction As cl_ClearingTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			' Create the database object, passing the connection string name.
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			
			Dim sql As New StringBuilder
    		' Both branches below append a where clause, either the key match or the criteria
    		' text.
    		sql.AppendFormat("delete from cl_ClearingTransaction")
			' When criteria is empty, cl_clearingtransaction must not be Nothing, because its key
			' is read when the parameter is bound.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where ClearingTransactionId =  {0}", db.BuildParameterName("ClearingTransactionId"))
			Else
				' Criteria is used as given, so criteria ClearingLotId = 3 removes every row in
				' that lot and the return value counts them.
				sql.AppendFormat(" where {0}", criteria)
			End If
			cmd = db.GetSqlStringCommand(sql.ToString())
        		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, cl_clearingtransaction.ClearingTransactionId)
			End If
			Try
				If transaction Is Nothing Then
					' Execute the command and get the number of rows affected
					Return db.ExecuteNonQuery(cmd)
				Else
					' Execute the command and get the number of rows affected
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Same ownership rule as Insert and Update: a connection belonging to a caller's
				' transaction is left open.
				If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function
		
		#End Region

		#Region "Retrieve Methods"
		
		''' <summary>
		''' Retrieves a record from the cl_ClearingTransaction table.
		''' </summary>
		''' <param name="criteria">Criteria used for selection eg ClearingTransactionId= 1 </param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		''' <returns>A cl_ClearingTransaction object.</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of cl_ClearingTransaction)		
			' select * returns every column; BuildList then reads by name, so column order does
			' not matter but every column it names must be present.
			Dim sql As String = "select * from cl_ClearingTransaction"
			' An empty or Nothing criteria leaves the where clause off and returns the whole
			' table.
			If Not String.IsNullOrEmpty(criteria) Then
			sql += " where " + criteria
			End If

			' Create the database object, passing the connection string name.
			Dim db As Database
			' The connection is resolved after the SQL text is built, using the same default rule
			' as the other operations.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' The reader starts as Nothing so the Finally block can tell whether ExecuteReader got
			' as far as returning one.
			Dim dr As DbDataReader = Nothing
			
			Try
				dr = db.ExecuteReader(System.Data.CommandType.Text, sql)
				' BuildList reads the reader to its end while the Return is evaluated, so the
				' reader is closed by the Finally block only after the list is complete.
				Return BuildList(dr)
			Catch ex As Exception
				Throw ex
			Finally
				' Close the reader
				If Not dr Is Nothing AndAlso Not dr.IsClosed Then
					dr.Close()
				End If
			End Try
		End Function

        ''' <summary>
        ''' Retrieves all records from the cl_ClearingTransaction table.
        ''' </summary>
        ''' <returns>List of cl_ClearingTransaction objects.</returns>
        Public Shared Function Retrieve() As List(Of cl_ClearingTransaction)
            ' Empty criteria and an empty connection name select every row through the configured
            ' default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves records from the cl_ClearingTransaction table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">Criteria used for selection eg ClearingTransactionId= 1 </param>
        ''' <returns>List of cl_ClearingTransaction objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of cl_ClearingTransaction)
            ' The default connection is used with the caller's criteria.
            Return Retrieve(criteria, String.Empty)
        End Function
		
		''' <summary>
		''' Retrieves a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="ClearingTransactionId"></param>
		''' <param name="connectionStringName">Name of the database connection string to use.</param>
		''' <returns>A cl_ClearingTransaction object.</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal clearingtransactionid As Int32, ByVal connectionStringName As String) As cl_ClearingTransaction		
			' Call the Retrieve method
			Dim cl_clearingtransactionList As List(Of cl_ClearingTransaction) = Retrieve(String.Format("ClearingTransactionId = {0}", clearingtransactionid), connectionStringName)
			' The key is formatted into criteria text (42 gives ClearingTransactionId = 42) and
			' passed to Retrieve; an empty result yields Nothing, otherwise the first element of
			' the list is returned.
			If cl_clearingtransactionList.Count = 0 Then
			Return Nothing
			Else
			Return cl_clearingtransactionList(0)
			End If
		End Function

		''' <summary>
		''' Retrieves a record from the cl_ClearingTransaction table by a composite primary key.
		''' </summary>
		''' <param name="ClearingTransactionId"></param>
		''' <returns>A cl_ClearingTransaction object.</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal clearingtransactionid As Int32) As cl_ClearingTransaction
			' An empty connection name sends the lookup to the configured default database.
			Return RetrieveByKey(clearingtransactionid, String.Empty)
		End Function

		''' <summary>
		''' Reads the information from a DbDataReader into a List of type cl_ClearingTransaction.
		''' </summary>
		''' <param name="dataReader">DbDataReader to be read.</param>
		''' <returns>List of cl_ClearingTransaction objects.</returns>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of cl_ClearingTransaction)
			' An empty reader yields an empty list, never Nothing, unlike ToListOfObjects on an
			' empty table.
			Dim cl_clearingtransactionList As New List(Of cl_ClearingTransaction)
			Dim cl_clearingtransaction As cl_ClearingTransaction
			' Read all records
			Do While dataReader.Read()
				' Each row gets its own new object, so no value carries over from the previous
				' row.
				cl_clearingtransaction = New cl_ClearingTransaction()
				' Populate the object with the data
				
		If Not IsDBNull(dataReader("ClearingTransactionId")) Then
         ' A column is copied only when it is not DBNull; a NULL column leaves the property as a
         ' new cl_ClearingTransaction has it. CInt, CStr, CDate, CDec and CBool convert the boxed
         ' column value to the property's type.
         cl_clearingtransaction.ClearingTransactionId = CInt(dataReader("ClearingTransactionId"))
        End If
        If Not IsDBNull(dataReader("ClearingLotId")) Then
         cl_clearingtransaction.ClearingLotId = CInt(dataReader("ClearingLotId"))
        End If
        If Not IsDBNull(dataReader("OrgElementId")) Then
         cl_clearingtransaction.OrgElementId = CInt(dataReader("OrgElementId"))
        End If
        If Not IsDBNull(dataReader("AccountHeadId")) Then
         cl_clearingtransaction.AccountHeadId = CInt(dataReader("AccountHeadId"))
        End If
        If Not IsDBNull(dataReader("AccountId")) Then
         cl_clearingtransaction.AccountId = CInt(dataReader("AccountId"))
        End If
        If Not IsDBNull(dataReader("BankListId")) Then
         cl_clearingtransaction.BankListId = CInt(dataReader("BankListId"))
        End If
        If Not IsDBNull(dataReader("BranchListId")) Then
         cl_clearingtransaction.BranchListId = CInt(dataReader("BranchListId"))
        End If
        If Not IsDBNull(dataReader("Remarks")) Then
         cl_clearingtransaction.Remarks = CStr(dataReader("Remarks"))
        End If
        If Not IsDBNull(dataReader("InstrumentTypeId")) Then
         cl_clearingtransaction.InstrumentTypeId = CInt(dataReader("InstrumentTypeId"))
        End If
        If Not IsDBNull(dataReader("InstrumentNumber")) Then
         cl_clearingtransaction.InstrumentNumber = CStr(dataReader("InstrumentNumber"))
        End If
        If Not IsDBNull(dataReader("InstrumentDate")) Then
         cl_clearingtransaction.InstrumentDate = CDate(dataReader("InstrumentDate"))
        End If
        If Not IsDBNull(dataReader("Amount")) Then
         cl_clearingtransaction.Amount = CDec(dataReader("Amount"))
        End If
        If Not IsDBNull(dataReader("IsProcessed")) Then
         cl_clearingtransaction.IsProcessed = CBool(dataReader("IsProcessed"))
        End If
        If Not IsDBNull(dataReader("IsCleared")) Then
         cl_clearingtransaction.IsCleared = CBool(dataReader("IsCleared"))
        End If
        If Not IsDBNull(dataReader("IsReturned")) Then
         cl_clearingtransaction.IsReturned = CBool(dataReader("IsReturned"))
        End If
        If Not IsDBNull(dataReader("ReturnReasonCode")) Then
         cl_clearingtransaction.ReturnReasonCode = CInt(dataReader("ReturnReasonCode"))
        End If
        If Not IsDBNull(dataReader("EnteredBy")) Then
         cl_clearingtransaction.EnteredBy = CInt(dataReader("EnteredBy"))
        End If
        If Not IsDBNull(dataReader("ClearedOrReturnedOrRevertedBy")) Then
         cl_clearingtransaction.ClearedOrReturnedOrRevertedBy = CInt(dataReader("ClearedOrReturnedOrRevertedBy"))
        End If
        If Not IsDBNull(dataReader("CreatedBy")) Then
         cl_clearingtransaction.CreatedBy = CInt(dataReader("CreatedBy"))
        End If
        If Not IsDBNull(dataReader("CreatedOn")) Then
         cl_clearingtransaction.CreatedOn = CDate(dataReader("CreatedOn"))
        End If
        If Not IsDBNull(dataReader("LastModifiedBy")) Then
         cl_clearingtransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
        End If
        If Not IsDBNull(dataReader("LastModifiedOn")) Then
         cl_clearingtransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
        End If
        If Not IsDBNull(dataReader("AccountNumberForDisplay")) Then
         cl_clearingtransaction.AccountNumberForDisplay = CStr(dataReader("AccountNumberForDisplay"))
        End If
		

				' Objects are added in the order the reader returns rows, which follows the
				' database's order since the query has no order by.
				cl_clearingtransactionList.Add(cl_clearingtransaction)
			Loop
			Return cl_clearingtransactionList
		End Function
		
		''' <summary>
		''' This Function accepts an DataTable and builds a List of cl_ClearingTransaction objects.
		''' </summary>
		''' <param name="dt">DataTable to build the List.</param>
		''' <returns>List of cl_ClearingTransaction objects.</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of cl_ClearingTransaction)
			' An empty table gives Nothing, not an empty list, so callers must check for Nothing;
			' otherwise there is one object per row, in row order.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim cl_clearingtransactionList As New List(Of cl_ClearingTransaction)()
			' This first instance only supplies the type for GetProperties; each row gets a fresh
			' object below.
			Dim cl_clearingtransaction As cl_ClearingTransaction = New cl_ClearingTransaction()
			Dim dr As DataRow
			Dim nCtr As Integer
			Dim propertyInfo As Reflection.PropertyInfo()
			' The property list is fetched once and reused for every row.
			propertyInfo = cl_clearingtransaction.GetType().GetProperties()
			For nCtr = 0 To dt.Rows.Count - 1
				dr = dt.Rows(nCtr)
				cl_clearingtransaction = New cl_ClearingTransaction()
				Dim pi As PropertyInfo
				For Each pi In propertyInfo
					' Every public property of cl_ClearingTransaction needs a column of the same
					' name in dt, otherwise dr(pi.Name) throws; extra columns in dt are ignored.
					If (dr(pi.Name) Is DBNull.Value) Then
						pi.SetValue(cl_clearingtransaction, Nothing, Nothing)
					Else
						' The column value is assigned without conversion, so its runtime type
						' must be assignable to the property's type or SetValue throws.
						pi.SetValue(cl_clearingtransaction, dr(pi.Name), Nothing)
					End If
				Next pi
				cl_clearingtransactionList.Add(cl_clearingtransaction)
			Next nCtr
			' Clearing the locals has no effect on the returned list, which holds its own
			' references to each object.
			cl_clearingtransaction = Nothing
			propertyInfo = Nothing
			Return cl_clearingtransactionList
		End Function
		
		''' <summary>
		''' This Function accepts an List of cl_ClearingTransaction objects and builds a DataTable.
		''' </summary>
		''' <param name="cl_clearingtransactionList">List to build the DataTable.</param>
		''' <returns>List of cl_ClearingTransaction objects.</returns>
		Public Shared Function ToDataTable(ByVal cl_clearingtransactionList As List(Of cl_ClearingTransaction)) As DataTable
			' An empty list gives Nothing instead of a table; the list itself must not be Nothing,
			' since Count is read first.
			If cl_clearingtransactionList.Count = 0 Then
				Return Nothing
			End If
			Dim dr As DataRow
			' Columns come from the public properties of the first element's runtime type, one
			' column per property and named after it.
			Dim propertyInfo As Reflection.PropertyInfo() = cl_clearingtransactionList(0).GetType().GetProperties()
			Dim dt As New DataTable()
			For nCtr As Integer = 0 To propertyInfo.Length - 1
				Dim pi As PropertyInfo = propertyInfo(nCtr)
				If pi.PropertyType.IsGenericType Then
					' For a generic property type, such as a nullable, the column type is
					' recovered from the type's name. System.Nullable`1[System.Int32] is cut from
					' the first [ to give [System.Int32], the brackets are removed, and
					' Type.GetType resolves System.Int32 without throwing and ignoring case. A
					' DataColumn does not accept a Nullable type, and missing values are held as
					' DBNull instead.
					dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
			Next nCtr
			For nCtr As Integer = 0 To cl_clearingtransactionList.Count - 1
				Dim cl_clearingtransaction As cl_ClearingTransaction = cl_clearingtransactionList(nCtr)
				dr = dt.NewRow()
				For nCtrProp As Integer = 0 To propertyInfo.Length - 1
				Dim pi As PropertyInfo = propertyInfo(nCtrProp)
				' A property that returns Nothing, such as an empty nullable or a Nothing string,
				' is stored as DBNull.Value, the DataRow form of a missing value.
				If (pi.GetValue(cl_clearingtransaction, Nothing) Is Nothing) Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(cl_clearingtransaction, Nothing)
				End If
				Next nCtrProp
				' The row is added only after every property has been copied into it.
				dt.Rows.Add(dr)
			Next nCtr
			dr = Nothing
			propertyInfo = Nothing
			Return dt
		End Function
		#End Region

	End Class
End Namespace
