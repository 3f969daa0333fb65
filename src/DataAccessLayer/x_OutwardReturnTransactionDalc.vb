#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Data access class for "x_OutwardReturnTransaction" table.
	''' </summary>
	Public Class x_OutwardReturnTransactionDalc
#Region "Insert Method"
		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction)
			' The generated key is written into this local and then dropped, so a caller who needs
			' the new OutwardReturnTransactionId must use an overload that takes it ByRef. Nothing
			' as the transaction makes the insert run on its own connection.
			Dim OutwardReturnTransactionId As Integer = 0
			Insert(x_outwardreturntransaction, Nothing, String.Empty,OutwardReturnTransactionId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table with the connectionString.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal connectionStringName As String)
			' Same as the parameterless form, except that connectionStringName picks the database.
			' An empty name still falls back to the configured default.
			Dim OutwardReturnTransactionId As Integer = 0
			Insert(x_outwardreturntransaction, Nothing, connectionStringName,OutwardReturnTransactionId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByRef OutwardReturnTransactionId As Integer)
			' The caller's ByRef variable is passed straight through, so the identity read back by
			' the full overload ends up in it.
			Insert(x_outwardreturntransaction, Nothing, String.Empty, OutwardReturnTransactionId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table with the connectionString.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal connectionStringName As String, ByRef OutwardReturnTransactionId As Integer)
			' The caller's ByRef variable receives the generated key, and the named connection is
			' used unless the name is empty.
			Insert(x_outwardreturntransaction, Nothing, connectionStringName,OutwardReturnTransactionId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table with Transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByRef OutwardReturnTransactionId As Integer)
			' Running inside the caller's transaction means the new row, and the key read back
			' from it, disappear if the caller later rolls back.
			Insert(x_outwardreturntransaction, transaction, String.Empty, OutwardReturnTransactionId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table with Transaction and connectionString.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String)
			' The key is discarded here, as in the other overloads that declare a local
			' OutwardReturnTransactionId.
			Dim OutwardReturnTransactionId As Integer = 0
			Insert(x_outwardreturntransaction, transaction, connectionStringName,OutwardReturnTransactionId)

		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table with Transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction)
			' Transactional insert on the default connection. The generated key is read but not
			' returned to the caller.
			Dim OutwardReturnTransactionId As Integer = 0
			Insert(x_outwardreturntransaction, transaction, String.Empty,OutwardReturnTransactionId)
		End Sub

		''' <summary>
		''' Inserts a record into the "x_OutwardReturnTransaction" table with Transaction and connectionString.
		''' </summary>
		Public Shared Sub Insert(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String, ByRef OutwardReturnTransactionId As Integer)
			' Each call builds a new Database through DatabaseFactory. A Nothing or empty
			' connection name falls back to ConfigManager.ConnectionStringName, and any other
			' value must name a configured connection string entry. The same selection is repeated
			' in Update, Delete and Retrieve.
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As Common.DbCommand
			Dim paramValue As Object
			Dim commandText As New StringBuilder
			' OutwardReturnTransactionId is left out of the column list because the database
			' generates it, and the trailing scope_identity() reads it back. Columns and
			' placeholders are matched by position, so adding a column means adding it to this
			' list and to the placeholder list in the same order.
			commandText.Append("insert into x_OutwardReturnTransaction(")
			commandText.Append("[ClearingTransactionId], [ReasonCode], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [TransactionId], [TransactionDate], [ReturnCharges]")
			commandText.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, for example
			' ClearingTransactionId becomes @ClearingTransactionId on SQL Server. The same call is
			' used when the parameters are added, so the names in the text and in the parameter
			' collection always agree.
			commandText.AppendFormat("{0}", database.BuildParameterName("ClearingTransactionId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("ReasonCode"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("EnteredBy"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("TransactionId"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("TransactionDate"))
			commandText.AppendFormat(", {0}", database.BuildParameterName("ReturnCharges"))
			commandText.Append(")")
			' The insert and the select run as one batch, so scope_identity() returns the identity
			' created by this insert in this scope, and ExecuteScalar returns it. SQL Server
			' returns it as a numeric value, which CType converts to Integer, for example 1234
			' becomes 1234.
			commandText.Append(" select scope_identity()")
			dbCommand = database.GetSqlStringCommand(commandText.ToString())
			' Every nullable property follows the same pattern: a value is sent as it is, and no
			' value becomes DBNull.Value, so the column is stored as NULL. Unlike Update, Insert
			' gives no special meaning to Integer.MinValue or Decimal.MinValue, and such values
			' are inserted literally.
			If x_outwardreturntransaction.ClearingTransactionId.HasValue Then
				paramValue = x_outwardreturntransaction.ClearingTransactionId
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ClearingTransactionId"), DbType.Int32, paramValue)
			If x_outwardreturntransaction.ReasonCode.HasValue Then
				paramValue = x_outwardreturntransaction.ReasonCode
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ReasonCode"), DbType.Int32, paramValue)
			' Remarks is a reference type, so only Nothing becomes NULL. An empty string is stored
			' as an empty string.
			If x_outwardreturntransaction.Remarks IsNot Nothing Then
				paramValue = x_outwardreturntransaction.Remarks
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, paramValue)
			If x_outwardreturntransaction.EnteredBy.HasValue Then
				paramValue = x_outwardreturntransaction.EnteredBy
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)
			If x_outwardreturntransaction.CreatedBy.HasValue Then
				paramValue = x_outwardreturntransaction.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
			If x_outwardreturntransaction.CreatedOn.HasValue Then
				paramValue = x_outwardreturntransaction.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
			If x_outwardreturntransaction.LastModifiedBy.HasValue Then
				paramValue = x_outwardreturntransaction.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
			If x_outwardreturntransaction.LastModifiedOn.HasValue Then
				paramValue = x_outwardreturntransaction.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
			If x_outwardreturntransaction.TransactionId.HasValue Then
				paramValue = x_outwardreturntransaction.TransactionId
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionId"), DbType.Int32, paramValue)
			If x_outwardreturntransaction.TransactionDate.HasValue Then
				paramValue = x_outwardreturntransaction.TransactionDate
			Else
				paramValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, paramValue)
			If x_outwardreturntransaction.ReturnCharges.HasValue Then
				paramValue = x_outwardreturntransaction.ReturnCharges
			Else
				paramValue = DBNull.Value
			End If
			' ReturnCharges is sent as DbType.Decimal, so its precision and scale come from the
			' value and the target column.
			database.AddInParameter(dbCommand, database.BuildParameterName("ReturnCharges"), DbType.Decimal, paramValue)
			' With no transaction, Enterprise Library opens and closes its own connection for the
			' call. With a transaction, the command runs on the transaction's connection, which
			' stays open so the caller can commit or roll back.
			Try
				If transaction Is Nothing Then
					OutwardReturnTransactionId =CType( database.ExecuteScalar(dbCommand),Integer)
				Else
					OutwardReturnTransactionId = CType(database.ExecuteScalar(dbCommand, transaction),Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given, because the
				' caller's transaction still needs its connection for the work that follows.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Method"

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction) As Integer
			' With no criteria, the row to update is chosen by the object's
			' OutwardReturnTransactionId. No transaction is used, and the default connection
			' applies.
			Update = Update(x_outwardreturntransaction, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction) As Integer
			Update = Update(x_outwardreturntransaction, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Update = Update(x_outwardreturntransaction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal criteria As String) As Integer
			' Criteria is raw SQL text placed after "where", and it replaces the key match. Every
			' row it matches receives the same assignments, and the object's
			' OutwardReturnTransactionId is ignored.
			Update = Update(x_outwardreturntransaction, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table with the given where clause.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Update = Update(x_outwardreturntransaction, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table with the given transaction.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
			Update = Update(x_outwardreturntransaction, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "x_OutwardReturnTransaction" table with the given where clause and transaction.
		''' </summary>
        Public Shared Function Update(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As Common.DbCommand
			Dim commandText As New StringBuilder

			' The SET list holds only the properties that carry a value (Remarks when it is not
			' Nothing). Properties left empty are not touched in the database. For example, an
			' object with only ReasonCode = 5 and Remarks = "x" produces "ReasonCode =
			' @ReasonCode, Remarks = @Remarks".
			If x_outwardreturntransaction.ClearingTransactionId.HasValue Then
				' A comma is added only when the builder already holds an assignment, so the first
				' assignment never gets a leading separator. Each later block repeats this check.
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("ClearingTransactionId = {0}", database.BuildParameterName("ClearingTransactionId"))
			End If
			If x_outwardreturntransaction.ReasonCode.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("ReasonCode = {0}", database.BuildParameterName("ReasonCode"))
			End If
			If x_outwardreturntransaction.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If
			If x_outwardreturntransaction.EnteredBy.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("EnteredBy = {0}", database.BuildParameterName("EnteredBy"))
			End If
			If x_outwardreturntransaction.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If x_outwardreturntransaction.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If x_outwardreturntransaction.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If x_outwardreturntransaction.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If
			If x_outwardreturntransaction.TransactionId.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("TransactionId = {0}", database.BuildParameterName("TransactionId"))
			End If
			If x_outwardreturntransaction.TransactionDate.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("TransactionDate = {0}", database.BuildParameterName("TransactionDate"))
			End If
			If x_outwardreturntransaction.ReturnCharges.HasValue Then
				If Not String.IsNullOrEmpty(commandText.ToString) Then
					commandText.Append(", ")
				End If
				commandText.AppendFormat("ReturnCharges = {0}", database.BuildParameterName("ReturnCharges"))
			End If

			' When no property carries a value there is nothing to set. The method then returns 0
			' without touching the database, which the caller cannot tell apart from an update
			' that matched no rows.
			If commandText.Length = 0 Then
				Return 0
			End If

			' The where clause is appended before the "update ... set" prefix. The length check
			' above must see only the assignments, because the prefix would make the builder look
			' non-empty.
			If String.IsNullOrEmpty(criteria) Then
				commandText.AppendFormat("  where  OutwardReturnTransactionId = {0}", database.BuildParameterName("OutwardReturnTransactionId"))
			Else
				commandText.AppendFormat(" where {0}", criteria)
			End If
			' Insert(0, ...) puts the statement head in front of the finished SET list and where
			' clause.
			commandText.Insert(0, "update x_OutwardReturnTransaction set ")

			dbCommand = database.GetSqlStringCommand(commandText.ToString())

			' Parameters are added under exactly the same conditions that added the matching SET
			' assignments, so every placeholder gets one parameter. Integer.MinValue is a marker
			' that writes NULL: ClearingTransactionId = Integer.MinValue yields
			' "ClearingTransactionId = @ClearingTransactionId" bound to DBNull.Value.
			If x_outwardreturntransaction.ClearingTransactionId.HasValue Then
				If x_outwardreturntransaction.ClearingTransactionId.Value = Integer.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ClearingTransactionId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ClearingTransactionId"), DbType.Int32, x_outwardreturntransaction.ClearingTransactionId)
				End If
			End If
			If x_outwardreturntransaction.ReasonCode.HasValue Then
				If x_outwardreturntransaction.ReasonCode.Value = Integer.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ReasonCode"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ReasonCode"), DbType.Int32, x_outwardreturntransaction.ReasonCode)
				End If
			End If
			' Remarks has no NULL marker, so Update can write a string (including an empty one)
			' but cannot set Remarks to NULL.
			If x_outwardreturntransaction.Remarks IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, x_outwardreturntransaction.Remarks)
			End If
			If x_outwardreturntransaction.EnteredBy.HasValue Then
				If x_outwardreturntransaction.EnteredBy.Value = Integer.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("EnteredBy"), DbType.Int32, x_outwardreturntransaction.EnteredBy)
				End If
			End If
			If x_outwardreturntransaction.CreatedBy.HasValue Then
				If x_outwardreturntransaction.CreatedBy.Value = Integer.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, x_outwardreturntransaction.CreatedBy)
				End If
			End If
			' For DateTime fields the marker is Nothing, which in Visual Basic equals the default
			' DateTime (1 January 0001 00:00:00). A CreatedOn holding that value is written as
			' NULL.
			If x_outwardreturntransaction.CreatedOn.HasValue Then
				If x_outwardreturntransaction.CreatedOn.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_outwardreturntransaction.CreatedOn)
				End If
			End If
			If x_outwardreturntransaction.LastModifiedBy.HasValue Then
				If x_outwardreturntransaction.LastModifiedBy.Value = Integer.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_outwardreturntransaction.LastModifiedBy)
				End If
			End If
			If x_outwardreturntransaction.LastModifiedOn.HasValue Then
				If x_outwardreturntransaction.LastModifiedOn.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_outwardreturntransaction.LastModifiedOn)
				End If
			End If
			If x_outwardreturntransaction.TransactionId.HasValue Then
				If x_outwardreturntransaction.TransactionId.Value = Integer.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionId"), DbType.Int32, x_outwardreturntransaction.TransactionId)
				End If
			End If
			If x_outwardreturntransaction.TransactionDate.HasValue Then
				If x_outwardreturntransaction.TransactionDate.Value = Nothing Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TransactionDate"), DbType.DateTime, x_outwardreturntransaction.TransactionDate)
				End If
			End If
			' Decimal.MinValue is the marker that writes NULL into ReturnCharges. Any other value,
			' including 0, is stored as given.
			If x_outwardreturntransaction.ReturnCharges.HasValue Then
				If x_outwardreturntransaction.ReturnCharges.Value = Decimal.MinValue Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ReturnCharges"), DbType.Decimal, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("ReturnCharges"), DbType.Decimal, x_outwardreturntransaction.ReturnCharges)
				End If
			End If
			' The key parameter exists only when the default where clause, which refers to it, was
			' used. With custom criteria, adding it would leave an unused parameter.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("OutwardReturnTransactionId"), DbType.Int32, x_outwardreturntransaction.OutwardReturnTransactionId)
			End If

			' ExecuteNonQuery returns the number of rows affected. That number is the method's
			' result: 0 when nothing matched, and possibly more than 1 with broad criteria.
			Try
				If transaction Is Nothing Then
					Update = database.ExecuteNonQuery(dbCommand)
				Else
					Update = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed only for non-transactional calls, so a
				' caller's transaction keeps its connection.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function
#End Region

#Region "Delete Method"

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Delete(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction) As Integer
			' Deletes the one row whose OutwardReturnTransactionId matches the object's key, on
			' the default connection with no transaction.
			Delete = Delete(x_outwardreturntransaction, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Delete(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction) As Integer
			' Key-based delete inside the caller's transaction. The row returns if that
			' transaction is rolled back.
			Delete = Delete(x_outwardreturntransaction, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Delete(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
			Delete = Delete(x_outwardreturntransaction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table.
		''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
			' The object passed on is Nothing. The full overload reads the object only when
			' criteria is empty, so criteria must be non-empty here.
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table with the given where clause.
		''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			' Criteria-based delete on a named connection. As above, the object is Nothing and
			' criteria has to be supplied.
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table with the given transaction.
		''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
			' Criteria-based delete in the caller's transaction. Every row that matches the where
			' text is removed.
			Delete = Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the "x_OutwardReturnTransaction" table with the given where clause and transaction.
		''' </summary>
        Public Shared Function Delete(ByVal x_outwardreturntransaction As Model.x_OutwardReturnTransaction, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
			' Connection selection follows the same empty-name fallback as the other full
			' overloads.
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As Common.DbCommand
			Dim commandText As New StringBuilder
			commandText.AppendFormat("delete from x_OutwardReturnTransaction")
			' With no criteria, the row is matched by key through a parameter. Otherwise the
			' criteria text is placed after "where" unchanged.
			If String.IsNullOrEmpty(criteria) Then
				commandText.AppendFormat(" where OutwardReturnTransactionId =  {0}", database.BuildParameterName("OutwardReturnTransactionId"))
			Else
				commandText.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = database.GetSqlStringCommand(commandText.ToString())

			' The object's key is read only on the key path, which is why the criteria-only
			' overloads can pass Nothing for the object.
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("OutwardReturnTransactionId"), DbType.Int32, x_outwardreturntransaction.OutwardReturnTransactionId)
			End If

			' The result is the number of rows deleted, for example 0 when the key no longer
			' exists.
			Try
				If transaction Is Nothing Then
					Delete = database.ExecuteNonQuery(dbCommand)
				Else
					Delete = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when Delete owns it, that is, when no transaction
				' was supplied.
				If transaction Is Nothing Then
					If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Function

#End Region

#Region "Select Methods"

		''' <summary>
		''' Selects a list of records from the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.x_OutwardReturnTransaction)
			' "select *" returns every column. BuildList reads columns by name, so column order
			' does not matter, but each column it reads must be present.
			Dim commandText As String = "select * from x_OutwardReturnTransaction"
			' Empty or Nothing criteria returns the whole table. Otherwise the text follows
			' "where" unchanged, for example "ReasonCode = 3".
			If Not String.IsNullOrEmpty(criteria) Then
				commandText &= " where " & criteria
			End If

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As Common.DbDataReader = Nothing
			Try
				' Return inside Try still runs Finally, but only after BuildList has read every
				' row. The list is therefore complete before the reader is closed.
				dataReader = CType(database.ExecuteReader(CommandType.Text, commandText), Common.DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether the mapping succeeded or threw.
				If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Selects a list of records from the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Model.x_OutwardReturnTransaction)
			' Reads every row through the default connection.
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Selects a list of records from the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.x_OutwardReturnTransaction)
			' Filters with caller-supplied where text on the default connection.
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Selects a single record from the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal outwardreturntransactionid As Integer, ByVal connectionStringName As String) As Model.x_OutwardReturnTransaction
			' The key is formatted into the where text, so a key of 42 produces
			' "OutwardReturnTransactionId = 42" and then goes through the general Retrieve path.
			Dim collx_OutwardReturnTransaction As List(Of Model.x_OutwardReturnTransaction) = Retrieve(String.Format("OutwardReturnTransactionId = {0}", outwardreturntransactionid), connectionStringName)
			' Nothing means no row has that key. If several rows matched, the first one the reader
			' returned would be used.
			If collx_OutwardReturnTransaction.Count = 0 Then
				Return Nothing
			End If
			Return collx_OutwardReturnTransaction(0)
		End Function

		''' <summary>
		''' Selects a single record from the "x_OutwardReturnTransaction" table.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal outwardreturntransactionid As Integer) As Model.x_OutwardReturnTransaction
			' Key lookup on the default connection.
			Return RetrieveByKey(outwardreturntransactionid, String.Empty)
		End Function

#End Region

#Region "Helper Methods"

		''' <summary>
		''' Builds the list.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As Common.DbDataReader) As List(Of Model.x_OutwardReturnTransaction)
			' One model object is built per row, in reader order. A column that is NULL leaves its
			' property as the new object was constructed.
			Dim coll As New List(Of Model.x_OutwardReturnTransaction)
			While dataReader.Read()
				Dim obj As New Model.x_OutwardReturnTransaction
				' Each column is read by name and converted with CType. A database value that
				' cannot convert to the property's type throws, and the whole Retrieve call fails.
				If Not IsDBNull(dataReader("OutwardReturnTransactionId")) Then
					obj.OutwardReturnTransactionId = CType(dataReader("OutwardReturnTransactionId"), Integer)
				End If
				If Not IsDBNull(dataReader("ClearingTransactionId")) Then
					obj.ClearingTransactionId = CType(dataReader("ClearingTransactionId"), Integer)
				End If
				If Not IsDBNull(dataReader("ReasonCode")) Then
					obj.ReasonCode = CType(dataReader("ReasonCode"), Integer)
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					obj.Remarks = CType(dataReader("Remarks"), String)
				End If
				If Not IsDBNull(dataReader("EnteredBy")) Then
					obj.EnteredBy = CType(dataReader("EnteredBy"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					obj.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					' CreatedOn, LastModifiedOn and TransactionDate are converted to DateTime.
					obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("TransactionId")) Then
					obj.TransactionId = CType(dataReader("TransactionId"), Integer)
				End If
				If Not IsDBNull(dataReader("TransactionDate")) Then
					obj.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
				End If
				If Not IsDBNull(dataReader("ReturnCharges")) Then
					' ReturnCharges is converted to Decimal.
					obj.ReturnCharges = CType(dataReader("ReturnCharges"), Decimal)
				End If
				coll.Add(obj)
			End While
			Return coll
		End Function

		''' <summary>
		''' Creates a list of "x_OutwardReturnTransaction" objects from a Datatable.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.x_OutwardReturnTransaction)
			' An empty table returns Nothing, not an empty list, so callers must check for Nothing
			' before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim coll As New List(Of Model.x_OutwardReturnTransaction)
			Dim dr As DataRow
			' This first instance is used only to read the property list once. The same
			' PropertyInfo array is reused for every row.
			Dim x_outwardreturntransaction As New Model.x_OutwardReturnTransaction
			Dim props() As Reflection.PropertyInfo = x_outwardreturntransaction.GetType.GetProperties
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				x_outwardreturntransaction = New Model.x_OutwardReturnTransaction
				For Each prop As Reflection.PropertyInfo In props
					' Every public property of the model must have a same-named column in the
					' table, or the DataRow indexer throws. A DBNull cell sets the property to
					' Nothing, and any other cell is assigned as-is by SetValue, so the column's
					' type must be assignable to the property.
					If dr(prop.Name) Is DBNull.Value Then
						prop.SetValue(x_outwardreturntransaction, Nothing, Nothing)
					Else
						prop.SetValue(x_outwardreturntransaction, dr(prop.Name), Nothing)
					End If
				Next
				' A new object is created for each row, so rows never share state.
				coll.Add(x_outwardreturntransaction)
			Next
			' The locals are cleared once every row has been mapped.
			x_outwardreturntransaction = Nothing
			props = Nothing
			Return coll
		End Function

		''' <summary>
		''' Creates a Datatable from a list of "x_OutwardReturnTransaction" objects.
		''' </summary>
        Public Shared Function ToDataTable(ByVal x_outwardreturntransactionList As List(Of Model.x_OutwardReturnTransaction)) As DataTable
			' An empty list returns Nothing, not a table, so no schema is produced. The property
			' list is taken from the first element's runtime type.
			If x_outwardreturntransactionList.Count = 0 Then
				Return Nothing
			End If
			Dim dr As DataRow
			Dim props() As Reflection.PropertyInfo = x_outwardreturntransactionList(0).GetType.GetProperties
			Dim dt As New DataTable()
			Dim i As Integer = 0
			While i <= props.Length - 1
				Dim prop As Reflection.PropertyInfo = props(i)
				' DataColumn cannot use Nullable types, so the underlying type is taken from the
				' type's name. For example, "System.Nullable`1[System.Int32]" becomes
				' "[System.Int32]" after Substring, then "System.Int32" once the brackets are
				' removed. Type.GetType then resolves it without throwing and ignoring case.
				If prop.PropertyType.IsGenericType() = True Then
					dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
				i += 1
			End While
			i = 0
			' Each list element becomes one row, with columns filled by property name.
			While i <= x_outwardreturntransactionList.Count - 1
				Dim x_outwardreturntransaction As Model.x_OutwardReturnTransaction = x_outwardreturntransactionList(i)
				dr = dt.NewRow()
				For Each prop As Reflection.PropertyInfo In props
					' A nullable property with no value, or a Nothing string, comes back from
					' GetValue as Nothing and is stored as DBNull.Value.
					If prop.GetValue(x_outwardreturntransaction, Nothing) Is Nothing Then
						dr(prop.Name) = DBNull.Value
					Else
						dr(prop.Name) = prop.GetValue(x_outwardreturntransaction, Nothing)
					End If
				Next
				' The row is added to the table only after every column has been filled.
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
