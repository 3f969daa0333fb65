 #Region "Namespaces"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text

Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data.Utility

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Stores, changes, removes and loads rows of the x_NPATransaction table through an Enterprise
	''' Library Database, and converts between lists of x_NPATransaction and DataTables. Each group
	''' of public overloads only fills in defaults and forwards to one full overload per operation.
	''' That overload picks the Database from the given connection string name, or from the
	''' ConfigManager default when the name is empty, builds parameterised SQL text, and runs it
	''' either alone or on the caller's DbTransaction. When a transaction is supplied the caller
	''' owns the connection and the commit; otherwise the command's connection is closed in Finally.
	''' Retrieve and RetrieveByKey read through BuildList, which maps columns to properties by name,
	''' while ToListOfObjects and ToDataTable do the same name-based mapping through reflection over
	''' the model's properties.
	''' </summary>
	Public Class x_NPATransactionDalc
		#Region "Insert Method(s)"

		''' <summary>
		''' Inserts with the default connection and no transaction; the generated NPATransactionId
		''' is written to a local and dropped, so callers that need the new key should use an
		''' overload with a ByRef NPATransactionId.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction)
			Dim newId As Integer = 0
			Insert(x_npatransaction, Nothing, String.Empty, newId)
		End Sub

		''' <summary>
		''' Same as the simplest overload but against the named connection string; an empty name
		''' still falls back to the ConfigManager default inside the full overload.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByVal connectionStringName As String)
			Dim newId As Integer = 0
			Insert(x_npatransaction, Nothing, connectionStringName, newId)
		End Sub

		''' <summary>
		''' Default connection, no transaction; after a successful insert NPATransactionId holds the
		''' identity value read back by the statement.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByRef NPATransactionId As Integer)
			Insert(x_npatransaction, Nothing, String.Empty, NPATransactionId)
		End Sub

		''' <summary>
		''' Named connection and no transaction, with the new key returned through NPATransactionId.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByVal connectionStringName As String, ByRef NPATransactionId As Integer)
			Insert(x_npatransaction, Nothing, connectionStringName, NPATransactionId)
		End Sub

		''' <summary>
		''' Runs on the caller's transaction, so the row stays part of that unit of work until the
		''' caller commits or rolls back, and the connection is left open for the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction, ByRef NPATransactionId As Integer)
			Insert(x_npatransaction, transaction, String.Empty, NPATransactionId)
		End Sub

		''' <summary>
		''' On a caller's transaction the statement runs on the transaction's own connection; the
		''' name only selects the Database used to build the command and its parameter names. The
		''' new key is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim newId As Integer = 0
			Insert(x_npatransaction, transaction, connectionStringName, newId)
		End Sub

		''' <summary>
		''' Caller's transaction with the default Database; the new key is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction)
			Dim newId As Integer = 0
			Insert(x_npatransaction, transaction, String.Empty, newId)
		End Sub

		''' <summary>
		''' Inserts one row from every mapped property except NPATransactionId and returns the key
		''' through NPATransactionId. The statement and its 20 parameters are built in matching
		''' order, then sent as one batch ending in SELECT SCOPE_IDENTITY() so a single
		''' ExecuteScalar call both inserts and yields the key. x_npatransaction must not be
		''' Nothing, because its properties are read without a check.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NPATransactionId As Integer)
			Dim Db As Database = Nothing

			' An empty or Nothing name selects the connection string named by ConfigManager; any
			' other name must exist in configuration, or DatabaseFactory throws before any SQL is
			' built.
			If String.IsNullOrEmpty(connectionStringName) Then
				Db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				Db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing

			Dim sqlBuilder As New StringBuilder
			sqlBuilder.Append("insert into x_NPATransaction(")
			' The column order here must match the placeholder order below; NPATransactionId is
			' left out because the database supplies it and the batch reads it back.
			sqlBuilder.Append("[AccountId], [NPACalculationDate], [NoOfInstallmentsOverdue], [DefaultDate], [PrincipleOverdue], [InterestOverdue], [MiscelenousOverdue], [Balance], [NPAMasterId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [SecurityAmount], [SecuredAmount], [SecuredPercentage], [SecuredProvision], [UnSecuredAmount], [UnSecuredPercentage], [UnSecuredProvision]")
			sqlBuilder.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, e.g. AccountId becomes
			' @AccountId on SQL Server; the same call is used when the parameters are added, so
			' the names in the text and in the parameter collection agree.
			sqlBuilder.AppendFormat("{0}", Db.BuildParameterName("AccountId"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("NPACalculationDate"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("NoOfInstallmentsOverdue"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("DefaultDate"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("PrincipleOverdue"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("InterestOverdue"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("MiscelenousOverdue"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("Balance"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("NPAMasterId"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("CreatedBy"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("CreatedOn"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("LastModifiedBy"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("LastModifiedOn"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("SecurityAmount"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("SecuredAmount"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("SecuredPercentage"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("SecuredProvision"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("UnSecuredAmount"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("UnSecuredPercentage"))
			sqlBuilder.AppendFormat(", {0}", Db.BuildParameterName("UnSecuredProvision"))
			sqlBuilder.Append(")")
			' Appended to the same batch so SCOPE_IDENTITY() sees the identity value produced by
			' this INSERT in this scope, and that single value becomes the scalar result.
			sqlBuilder.Append(" select scope_identity()")

			' GetSqlStringCommand makes a text command; every value of the INSERT travels as a
			' parameter, not as a literal in the SQL.
			dbCommand = Db.GetSqlStringCommand(sqlBuilder.ToString)
			Dim tempAccountId As Object = Nothing
			' A property without a value is sent as DBNull.Value so the column is stored as NULL;
			' the parameter is still added, because the INSERT text names every placeholder and
			' each needs a parameter.
			If x_npatransaction.AccountId.HasValue Then
				tempAccountId = x_npatransaction.AccountId
			Else
				tempAccountId = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountId"), DbType.Int32, tempAccountId)

			Dim tempNPACalculationDate As Object = Nothing
			' Date properties also treat DateTime.MinValue as no value, so both an empty date and
			' MinValue store NULL. The integer and decimal fields have no such check in Insert, so
			' Integer.MinValue or Decimal.MinValue are stored as given.
			If x_npatransaction.NPACalculationDate.HasValue AndAlso x_npatransaction.NPACalculationDate.Value <> DateTime.MinValue Then
				tempNPACalculationDate = x_npatransaction.NPACalculationDate
			Else
				tempNPACalculationDate = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("NPACalculationDate"), DbType.DateTime, tempNPACalculationDate)

			Dim tempNoOfInstallmentsOverdue As Object = Nothing
			If x_npatransaction.NoOfInstallmentsOverdue.HasValue Then
				tempNoOfInstallmentsOverdue = x_npatransaction.NoOfInstallmentsOverdue
			Else
				tempNoOfInstallmentsOverdue = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("NoOfInstallmentsOverdue"), DbType.Int32, tempNoOfInstallmentsOverdue)

			Dim tempDefaultDate As Object = Nothing
			If x_npatransaction.DefaultDate.HasValue AndAlso x_npatransaction.DefaultDate.Value <> DateTime.MinValue Then
				tempDefaultDate = x_npatransaction.DefaultDate
			Else
				tempDefaultDate = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("DefaultDate"), DbType.DateTime, tempDefaultDate)

			Dim tempPrincipleOverdue As Object = Nothing
			If x_npatransaction.PrincipleOverdue.HasValue Then
				tempPrincipleOverdue = x_npatransaction.PrincipleOverdue
			Else
				tempPrincipleOverdue = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("PrincipleOverdue"), DbType.Decimal, tempPrincipleOverdue)

			Dim tempInterestOverdue As Object = Nothing
			If x_npatransaction.InterestOverdue.HasValue Then
				tempInterestOverdue = x_npatransaction.InterestOverdue
			Else
				tempInterestOverdue = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("InterestOverdue"), DbType.Decimal, tempInterestOverdue)

			Dim tempMiscelenousOverdue As Object = Nothing
			If x_npatransaction.MiscelenousOverdue.HasValue Then
				tempMiscelenousOverdue = x_npatransaction.MiscelenousOverdue
			Else
				tempMiscelenousOverdue = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("MiscelenousOverdue"), DbType.Decimal, tempMiscelenousOverdue)

			Dim tempBalance As Object = Nothing
			If x_npatransaction.Balance.HasValue Then
				tempBalance = x_npatransaction.Balance
			Else
				tempBalance = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("Balance"), DbType.Decimal, tempBalance)

			Dim tempNPAMasterId As Object = Nothing
			If x_npatransaction.NPAMasterId.HasValue Then
				tempNPAMasterId = x_npatransaction.NPAMasterId
			Else
				tempNPAMasterId = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("NPAMasterId"), DbType.Int32, tempNPAMasterId)

			Dim tempCreatedBy As Object = Nothing
			If x_npatransaction.CreatedBy.HasValue Then
				tempCreatedBy = x_npatransaction.CreatedBy
			Else
				tempCreatedBy = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedBy"), DbType.Int32, tempCreatedBy)

			Dim tempCreatedOn As Object = Nothing
			If x_npatransaction.CreatedOn.HasValue AndAlso x_npatransaction.CreatedOn.Value <> DateTime.MinValue Then
				tempCreatedOn = x_npatransaction.CreatedOn
			Else
				tempCreatedOn = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedOn"), DbType.DateTime, tempCreatedOn)

			Dim tempLastModifiedBy As Object = Nothing
			If x_npatransaction.LastModifiedBy.HasValue Then
				tempLastModifiedBy = x_npatransaction.LastModifiedBy
			Else
				tempLastModifiedBy = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempLastModifiedBy)

			Dim tempLastModifiedOn As Object = Nothing
			If x_npatransaction.LastModifiedOn.HasValue AndAlso x_npatransaction.LastModifiedOn.Value <> DateTime.MinValue Then
				tempLastModifiedOn = x_npatransaction.LastModifiedOn
			Else
				tempLastModifiedOn = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempLastModifiedOn)

			Dim tempSecurityAmount As Object = Nothing
			If x_npatransaction.SecurityAmount.HasValue Then
				tempSecurityAmount = x_npatransaction.SecurityAmount
			Else
				tempSecurityAmount = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("SecurityAmount"), DbType.Decimal, tempSecurityAmount)

			Dim tempSecuredAmount As Object = Nothing
			If x_npatransaction.SecuredAmount.HasValue Then
				tempSecuredAmount = x_npatransaction.SecuredAmount
			Else
				tempSecuredAmount = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredAmount"), DbType.Decimal, tempSecuredAmount)

			Dim tempSecuredPercentage As Object = Nothing
			If x_npatransaction.SecuredPercentage.HasValue Then
				tempSecuredPercentage = x_npatransaction.SecuredPercentage
			Else
				tempSecuredPercentage = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredPercentage"), DbType.Decimal, tempSecuredPercentage)

			Dim tempSecuredProvision As Object = Nothing
			If x_npatransaction.SecuredProvision.HasValue Then
				tempSecuredProvision = x_npatransaction.SecuredProvision
			Else
				tempSecuredProvision = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredProvision"), DbType.Decimal, tempSecuredProvision)

			Dim tempUnSecuredAmount As Object = Nothing
			If x_npatransaction.UnSecuredAmount.HasValue Then
				tempUnSecuredAmount = x_npatransaction.UnSecuredAmount
			Else
				tempUnSecuredAmount = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredAmount"), DbType.Decimal, tempUnSecuredAmount)

			Dim tempUnSecuredPercentage As Object = Nothing
			If x_npatransaction.UnSecuredPercentage.HasValue Then
				tempUnSecuredPercentage = x_npatransaction.UnSecuredPercentage
			Else
				tempUnSecuredPercentage = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredPercentage"), DbType.Decimal, tempUnSecuredPercentage)

			Dim tempUnSecuredProvision As Object = Nothing
			If x_npatransaction.UnSecuredProvision.HasValue Then
				tempUnSecuredProvision = x_npatransaction.UnSecuredProvision
			Else
				tempUnSecuredProvision = DBNull.Value
			End If
			Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, tempUnSecuredProvision)

			' With no transaction the Database opens and uses its own connection; with one, the
			' statement joins the caller's connection and transaction. CInt turns the scalar,
			' which SQL Server returns as a decimal, into the Integer key.
			Try
				If (transaction Is Nothing) Then
					NPATransactionId = CInt(Db.ExecuteScalar(dbCommand))
				Else
					NPATransactionId = CInt(Db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' Only a connection this method used on its own is closed; a caller's transaction
				' needs its connection open for further statements and for Commit or Rollback.
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		#End Region

		#Region "Update Method(s)"

		''' <summary>
		''' Overloads without criteria update the single row whose NPATransactionId equals the
		''' object's key; those with criteria apply the same values to every row the criteria
		''' matches.
		''' </summary>
		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction) As Integer
			Return Update(x_npatransaction, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction) As Integer
			Return Update(x_npatransaction, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_npatransaction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria text replaces the key lookup, so the object's NPATransactionId is ignored
		''' and only its set properties matter.
		''' </summary>
		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction, ByVal criteria As String) As Integer
			Return Update(x_npatransaction, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_npatransaction, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_npatransaction, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds a partial UPDATE: only properties that have a value appear in the SET list, so
		''' properties left empty keep their current database values. Returns the row count reported
		''' by ExecuteNonQuery, or 0 when there is nothing to set.
		''' </summary>
		Public Shared Function Update(ByVal x_npatransaction As x_NPATransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim Db As Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) Then
				Db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				Db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing

			Dim sqlBuilder As New StringBuilder

			' The comma is added only when the builder already holds an item, so the first
			' assignment has none; e.g. with only AccountId and Balance set, the SET list is
			' "AccountId = @AccountId, Balance = @Balance".
			If x_npatransaction.AccountId.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("AccountId = {0}", Db.BuildParameterName("AccountId"))
			End If

			' Unlike Insert, a DateTime.MinValue date is still included in the SET list here; the
			' parameter block below turns it into NULL, which is how a caller clears a column
			' through Update.
			If x_npatransaction.NPACalculationDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("NPACalculationDate = {0}", Db.BuildParameterName("NPACalculationDate"))
			End If

			If x_npatransaction.NoOfInstallmentsOverdue.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("NoOfInstallmentsOverdue = {0}", Db.BuildParameterName("NoOfInstallmentsOverdue"))
			End If

			If x_npatransaction.DefaultDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("DefaultDate = {0}", Db.BuildParameterName("DefaultDate"))
			End If

			If x_npatransaction.PrincipleOverdue.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("PrincipleOverdue = {0}", Db.BuildParameterName("PrincipleOverdue"))
			End If

			If x_npatransaction.InterestOverdue.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("InterestOverdue = {0}", Db.BuildParameterName("InterestOverdue"))
			End If

			If x_npatransaction.MiscelenousOverdue.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("MiscelenousOverdue = {0}", Db.BuildParameterName("MiscelenousOverdue"))
			End If

			If x_npatransaction.Balance.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Balance = {0}", Db.BuildParameterName("Balance"))
			End If

			If x_npatransaction.NPAMasterId.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("NPAMasterId = {0}", Db.BuildParameterName("NPAMasterId"))
			End If

			If x_npatransaction.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("CreatedBy = {0}", Db.BuildParameterName("CreatedBy"))
			End If

			If x_npatransaction.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("CreatedOn = {0}", Db.BuildParameterName("CreatedOn"))
			End If

			If x_npatransaction.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("LastModifiedBy = {0}", Db.BuildParameterName("LastModifiedBy"))
			End If

			If x_npatransaction.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("LastModifiedOn = {0}", Db.BuildParameterName("LastModifiedOn"))
			End If

			If x_npatransaction.SecurityAmount.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("SecurityAmount = {0}", Db.BuildParameterName("SecurityAmount"))
			End If

			If x_npatransaction.SecuredAmount.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("SecuredAmount = {0}", Db.BuildParameterName("SecuredAmount"))
			End If

			If x_npatransaction.SecuredPercentage.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("SecuredPercentage = {0}", Db.BuildParameterName("SecuredPercentage"))
			End If

			If x_npatransaction.SecuredProvision.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("SecuredProvision = {0}", Db.BuildParameterName("SecuredProvision"))
			End If

			If x_npatransaction.UnSecuredAmount.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("UnSecuredAmount = {0}", Db.BuildParameterName("UnSecuredAmount"))
			End If

			If x_npatransaction.UnSecuredPercentage.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("UnSecuredPercentage = {0}", Db.BuildParameterName("UnSecuredPercentage"))
			End If

			If x_npatransaction.UnSecuredProvision.HasValue Then
				If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("UnSecuredProvision = {0}", Db.BuildParameterName("UnSecuredProvision"))
			End If

			' No property has a value: nothing is sent to the database and 0 is returned, the same
			' result as an update that matched no rows.
			If sqlBuilder.Length = 0 Then
				Return 0
			End If

			' Empty criteria targets the object's own row by key, and the matching parameter is
			' added near the end. Non-empty criteria is placed after WHERE as written, so it must
			' be complete SQL over this table's columns and must not refer to the NPATransactionId
			' parameter, which is then never added.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat("  where  NPATransactionId = {0}", Db.BuildParameterName("NPATransactionId"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If
			' The UPDATE prefix is inserted last so the emptiness test above sees only the SET
			' items.
			sqlBuilder.Insert(0, "update x_NPATransaction set ")

			dbCommand = Db.GetSqlStringCommand(sqlBuilder.ToString())

			' Parameters are added under exactly the same HasValue tests as the SET items, so
			' every placeholder in the text has one parameter; a new column must be added to both
			' blocks in step.
			If x_npatransaction.AccountId.HasValue Then
				' A value equal to its type's MinValue is a sentinel for NULL: Integer.MinValue,
				' Decimal.MinValue and DateTime.MinValue each set the column to NULL instead of
				' storing the value. E.g. AccountId = Integer.MinValue yields "AccountId =
				' @AccountId" bound to DBNull.
				If x_npatransaction.AccountId.Value = Integer.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("AccountId"), DbType.Int32, x_npatransaction.AccountId)
				End If
			End If

			If x_npatransaction.NPACalculationDate.HasValue Then
				If x_npatransaction.NPACalculationDate.Value = DateTime.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("NPACalculationDate"), DbType.DateTime, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("NPACalculationDate"), DbType.DateTime, x_npatransaction.NPACalculationDate)
				End If
			End If

			If x_npatransaction.NoOfInstallmentsOverdue.HasValue Then
				If x_npatransaction.NoOfInstallmentsOverdue.Value = Integer.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("NoOfInstallmentsOverdue"), DbType.Int32, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("NoOfInstallmentsOverdue"), DbType.Int32, x_npatransaction.NoOfInstallmentsOverdue)
				End If
			End If

			If x_npatransaction.DefaultDate.HasValue Then
				If x_npatransaction.DefaultDate.Value = DateTime.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("DefaultDate"), DbType.DateTime, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("DefaultDate"), DbType.DateTime, x_npatransaction.DefaultDate)
				End If
			End If

			If x_npatransaction.PrincipleOverdue.HasValue Then
				If x_npatransaction.PrincipleOverdue.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("PrincipleOverdue"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("PrincipleOverdue"), DbType.Decimal, x_npatransaction.PrincipleOverdue)
				End If
			End If

			If x_npatransaction.InterestOverdue.HasValue Then
				If x_npatransaction.InterestOverdue.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("InterestOverdue"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("InterestOverdue"), DbType.Decimal, x_npatransaction.InterestOverdue)
				End If
			End If

			If x_npatransaction.MiscelenousOverdue.HasValue Then
				If x_npatransaction.MiscelenousOverdue.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("MiscelenousOverdue"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("MiscelenousOverdue"), DbType.Decimal, x_npatransaction.MiscelenousOverdue)
				End If
			End If

			If x_npatransaction.Balance.HasValue Then
				If x_npatransaction.Balance.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("Balance"), DbType.Decimal, x_npatransaction.Balance)
				End If
			End If

			If x_npatransaction.NPAMasterId.HasValue Then
				If x_npatransaction.NPAMasterId.Value = Integer.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("NPAMasterId"), DbType.Int32, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("NPAMasterId"), DbType.Int32, x_npatransaction.NPAMasterId)
				End If
			End If

			If x_npatransaction.CreatedBy.HasValue Then
				If x_npatransaction.CreatedBy.Value = Integer.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedBy"), DbType.Int32, x_npatransaction.CreatedBy)
				End If
			End If

			If x_npatransaction.CreatedOn.HasValue Then
				If x_npatransaction.CreatedOn.Value = DateTime.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("CreatedOn"), DbType.DateTime, x_npatransaction.CreatedOn)
				End If
			End If

			If x_npatransaction.LastModifiedBy.HasValue Then
				If x_npatransaction.LastModifiedBy.Value = Integer.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_npatransaction.LastModifiedBy)
				End If
			End If

			If x_npatransaction.LastModifiedOn.HasValue Then
				If x_npatransaction.LastModifiedOn.Value = DateTime.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_npatransaction.LastModifiedOn)
				End If
			End If

			If x_npatransaction.SecurityAmount.HasValue Then
				If x_npatransaction.SecurityAmount.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecurityAmount"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecurityAmount"), DbType.Decimal, x_npatransaction.SecurityAmount)
				End If
			End If

			If x_npatransaction.SecuredAmount.HasValue Then
				If x_npatransaction.SecuredAmount.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredAmount"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredAmount"), DbType.Decimal, x_npatransaction.SecuredAmount)
				End If
			End If

			If x_npatransaction.SecuredPercentage.HasValue Then
				If x_npatransaction.SecuredPercentage.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredPercentage"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredPercentage"), DbType.Decimal, x_npatransaction.SecuredPercentage)
				End If
			End If

			If x_npatransaction.SecuredProvision.HasValue Then
				If x_npatransaction.SecuredProvision.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredProvision"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("SecuredProvision"), DbType.Decimal, x_npatransaction.SecuredProvision)
				End If
			End If

			If x_npatransaction.UnSecuredAmount.HasValue Then
				If x_npatransaction.UnSecuredAmount.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredAmount"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredAmount"), DbType.Decimal, x_npatransaction.UnSecuredAmount)
				End If
			End If

			If x_npatransaction.UnSecuredPercentage.HasValue Then
				If x_npatransaction.UnSecuredPercentage.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredPercentage"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredPercentage"), DbType.Decimal, x_npatransaction.UnSecuredPercentage)
				End If
			End If

			If x_npatransaction.UnSecuredProvision.HasValue Then
				If x_npatransaction.UnSecuredProvision.Value = Decimal.MinValue Then
					Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, DBNull.Value)
				Else
					Db.AddInParameter(dbCommand, Db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, x_npatransaction.UnSecuredProvision)
				End If
			End If

			' Bound only when the WHERE clause above uses the key, mirroring the choice made while
			' the text was built.
			If String.IsNullOrEmpty(criteria) Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("NPATransactionId"), DbType.Int32, x_npatransaction.NPATransactionId)
			End If

			' ExecuteNonQuery reports the rows affected; with criteria this can be more than one,
			' and with the key it is 0 or 1 when NPATransactionId is unique.
			Try
				If (transaction Is Nothing) Then
					Return CInt(Db.ExecuteNonQuery(dbCommand))
				Else
					Return CInt(Db.ExecuteNonQuery(dbCommand, transaction))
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
		End Function

		#End Region

		#Region "Delete Method(s)"

		''' <summary>
		''' Deletes the single row whose NPATransactionId equals the object's key, using the default
		''' connection and no transaction.
		''' </summary>
		Public Shared Function Delete(ByVal x_npatransaction As x_NPATransaction) As Integer
			Return Delete(x_npatransaction, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_npatransaction, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_npatransaction As x_NPATransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_npatransaction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes every row matching criteria. No object is passed, so criteria must not be empty;
		''' otherwise the full overload reads the key from Nothing and throws
		''' NullReferenceException.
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
		''' Builds one DELETE whose WHERE clause is either the key of x_npatransaction or the
		''' caller's criteria text, then runs it alone or on the given transaction and returns the
		''' rows removed. x_npatransaction is read only when criteria is empty.
		''' </summary>
		Public Shared Function Delete(ByVal x_npatransaction As x_NPATransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim Db As Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) Then
				Db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				Db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand = Nothing

			Dim sqlBuilder As New StringBuilder
			sqlBuilder.AppendFormat("delete from x_NPATransaction")
			' Either branch adds a WHERE clause, so every DELETE built here is filtered; the
			' criteria text goes in unchanged and decides alone which rows go.
			If String.IsNullOrEmpty(criteria) Then
				sqlBuilder.AppendFormat(" where NPATransactionId =  {0}", Db.BuildParameterName("NPATransactionId"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = Db.GetSqlStringCommand(sqlBuilder.ToString())
			If String.IsNullOrEmpty(criteria) Then
				Db.AddInParameter(dbCommand, Db.BuildParameterName("NPATransactionId"), DbType.Int32, x_npatransaction.NPATransactionId)
			End If

			Try
				If (transaction Is Nothing) Then
					Return CInt(Db.ExecuteNonQuery(dbCommand))
				Else
					Return CInt(Db.ExecuteNonQuery(dbCommand, transaction))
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
		End Function

		#End Region

		#Region "Retrieve Method(s)"

		''' <summary>
		''' Reads all rows, or those matching criteria, and returns them as x_NPATransaction objects
		''' in whatever order the database returns them, since no ORDER BY is added. An empty result
		''' gives an empty list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_NPATransaction)
			Dim sqlCommand As String = "select * from x_NPATransaction"

			' Criteria is joined as raw SQL after WHERE; values inside it are not parameterised,
			' so callers must format them as valid SQL literals, as RetrieveByKey does with an
			' integer.
			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand &= " where " & criteria
			End If

			Dim Db As Database = Nothing

			If String.IsNullOrEmpty(connectionStringName) Then
				Db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				Db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim reader As DbDataReader = Nothing

			Try
				' The reader is fully consumed by BuildList before the method returns, so the list
				' is complete by the time the reader is closed below.
				reader = CType(Db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed even when BuildList throws partway, which releases the
				' connection the Database opened for it.
				If reader IsNot Nothing AndAlso Not reader.IsClosed Then
					reader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Every row, through the default connection.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_NPATransaction)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Filtered rows through the default connection; empty criteria returns every row.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_NPATransaction)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Looks up one row by key. The integer is formatted into the criteria, e.g. 42 gives
		''' "NPATransactionId = 42"; the first row returned is used, and Nothing means no row
		''' matched.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal npatransactionid As Integer, ByVal connectionStringName As String) As x_NPATransaction
			Dim x_npatransactionList As List(Of x_NPATransaction) = Retrieve(String.Format("NPATransactionId = {0}", npatransactionid), connectionStringName)

			If x_npatransactionList.Count = 0 Then
				Return Nothing
			Else
				Return x_npatransactionList(0)
			End If
		End Function

		''' <summary>
		''' Key lookup through the default connection.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal npatransactionid As Integer) As x_NPATransaction
			Return RetrieveByKey(npatransactionid, String.Empty)
		End Function

		''' <summary>
		''' Turns each reader row into a new x_NPATransaction. Columns are read by name, so the
		''' result set must contain every column listed; a NULL column leaves that property at the
		''' value a new object starts with, and other values are converted with CInt, CDate or CDec.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_NPATransaction)
			Dim x_npatransactionList As New List(Of x_NPATransaction)
			Dim x_npatransaction As x_NPATransaction = Nothing

			' Read advances one row at a time until the result set ends; closing the reader is
			' left to Retrieve.
			While dataReader.Read
				x_npatransaction = New x_NPATransaction

				If Not IsDBNull(dataReader("NPATransactionId")) Then
					x_npatransaction.NPATransactionId = CInt(dataReader("NPATransactionId"))
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					x_npatransaction.AccountId = CInt(dataReader("AccountId"))
				End If
				If Not IsDBNull(dataReader("NPACalculationDate")) Then
					x_npatransaction.NPACalculationDate = CDate(dataReader("NPACalculationDate"))
				End If
				If Not IsDBNull(dataReader("NoOfInstallmentsOverdue")) Then
					x_npatransaction.NoOfInstallmentsOverdue = CInt(dataReader("NoOfInstallmentsOverdue"))
				End If
				If Not IsDBNull(dataReader("DefaultDate")) Then
					x_npatransaction.DefaultDate = CDate(dataReader("DefaultDate"))
				End If
				If Not IsDBNull(dataReader("PrincipleOverdue")) Then
					x_npatransaction.PrincipleOverdue = CDec(dataReader("PrincipleOverdue"))
				End If
				If Not IsDBNull(dataReader("InterestOverdue")) Then
					x_npatransaction.InterestOverdue = CDec(dataReader("InterestOverdue"))
				End If
				If Not IsDBNull(dataReader("MiscelenousOverdue")) Then
					x_npatransaction.MiscelenousOverdue = CDec(dataReader("MiscelenousOverdue"))
				End If
				If Not IsDBNull(dataReader("Balance")) Then
					x_npatransaction.Balance = CDec(dataReader("Balance"))
				End If
				If Not IsDBNull(dataReader("NPAMasterId")) Then
					x_npatransaction.NPAMasterId = CInt(dataReader("NPAMasterId"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_npatransaction.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_npatransaction.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_npatransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_npatransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				If Not IsDBNull(dataReader("SecurityAmount")) Then
					x_npatransaction.SecurityAmount = CDec(dataReader("SecurityAmount"))
				End If
				If Not IsDBNull(dataReader("SecuredAmount")) Then
					x_npatransaction.SecuredAmount = CDec(dataReader("SecuredAmount"))
				End If
				If Not IsDBNull(dataReader("SecuredPercentage")) Then
					x_npatransaction.SecuredPercentage = CDec(dataReader("SecuredPercentage"))
				End If
				If Not IsDBNull(dataReader("SecuredProvision")) Then
					x_npatransaction.SecuredProvision = CDec(dataReader("SecuredProvision"))
				End If
				If Not IsDBNull(dataReader("UnSecuredAmount")) Then
					x_npatransaction.UnSecuredAmount = CDec(dataReader("UnSecuredAmount"))
				End If
				If Not IsDBNull(dataReader("UnSecuredPercentage")) Then
					x_npatransaction.UnSecuredPercentage = CDec(dataReader("UnSecuredPercentage"))
				End If
				If Not IsDBNull(dataReader("UnSecuredProvision")) Then
					x_npatransaction.UnSecuredProvision = CDec(dataReader("UnSecuredProvision"))
				End If

				' A fresh object is created for each row before this, so list entries never share
				' an instance.
				x_npatransactionList.Add(x_npatransaction)
			End While

			Return x_npatransactionList
		End Function

		#End Region

		#Region "ToListOfObjects() Method(s)"

		''' <summary>
		''' Builds objects from a DataTable by matching each property name of x_NPATransaction to a
		''' column of the same name. Returns Nothing, not an empty list, when the table has no rows,
		''' so callers must test for Nothing.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_NPATransaction)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim x_npatransactionList As New List(Of x_NPATransaction)
			Dim x_npatransaction As New x_NPATransaction

			' Property metadata is read once from a throwaway instance and reused for every row;
			' that instance itself is never added to the list.
			Dim properties() As Reflection.PropertyInfo = x_npatransaction.GetType.GetProperties()

			Dim row As DataRow
			Dim index As Integer = 0

			While index < dt.Rows.Count
				row = dt.Rows(index)

				x_npatransaction = New x_NPATransaction

				For Each prop As Reflection.PropertyInfo In properties
					' Every property needs a column of the same name, or the row indexer throws.
					' DBNull becomes Nothing, which leaves a Nullable property without a value.
					If row(prop.Name) Is DBNull.Value Then
						prop.SetValue(x_npatransaction, Nothing, Nothing)
					Else
						' The column value is assigned as is, with no conversion, so its runtime
						' type must fit the property; a table produced by ToDataTable fits,
						' because its column types are the properties' underlying types.
						prop.SetValue(x_npatransaction, row(prop.Name), Nothing)
					End If
				Next

				x_npatransactionList.Add(x_npatransaction)
				index += 1
			End While

			' Clearing these locals does not change the returned list.
			x_npatransaction = Nothing
			properties = Nothing

			Return x_npatransactionList
		End Function

		#End Region

		#Region "ToDataTable() Method(s)"

		''' <summary>
		''' Builds a DataTable with one column per property of the first item's type and one row per
		''' item, so the table can be fed back into ToListOfObjects. Returns Nothing for an empty
		''' list.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_npatransactionList As List(Of x_NPATransaction)) As DataTable
			If x_npatransactionList.Count = 0 Then
				Return Nothing
			End If

			' The column set comes from the first item only; later items are read with the same
			' PropertyInfo objects.
			Dim properties() As Reflection.PropertyInfo = x_npatransactionList.Item(0).GetType.GetProperties()
			Dim table As DataTable = New DataTable()
			Dim row As DataRow

			Dim index As Integer
			For index = 0 To properties.Length - 1
				Dim propertyInfo As Reflection.PropertyInfo = properties(index)
				' DataColumn does not accept Nullable(Of T), so the type name is unwrapped:
				' Nullable(Of Int32) prints as System.Nullable`1[System.Int32], the text from "["
				' with the brackets removed is System.Int32, and Type.GetType resolves it
				' case-insensitively without throwing.
				If propertyInfo.PropertyType.IsGenericType Then
					table.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
				End If
			Next

			index = 0

			While index < x_npatransactionList.Count
				Dim x_npatransaction As x_NPATransaction = x_npatransactionList(index)
				row = table.NewRow()

				For Each propertyInfo As Reflection.PropertyInfo In properties
					' A Nullable property with no value reads back as Nothing and is stored as
					' DBNull.Value, the null marker a DataRow uses.
					If propertyInfo.GetValue(x_npatransaction, Nothing) Is Nothing Then
						row(propertyInfo.Name) = DBNull.Value
					Else
						row(propertyInfo.Name) = propertyInfo.GetValue(x_npatransaction, Nothing)
					End If
				Next

				' Rows follow the list order, so table row n corresponds to list item n.
				table.Rows.Add(row)
				index += 1
			End While

			row = Nothing
			properties = Nothing

			Return table
		End Function

		#End Region
	End Class
End Namespace
