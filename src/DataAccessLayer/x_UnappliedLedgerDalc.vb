Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Maps rows of the x_UnappliedLedger table to and from Pelravia.Bank.Model.x_UnappliedLedger
''' objects, using Enterprise Library Database commands built as SQL text with named parameters.
''' Each of the Insert, Update and Delete groups has thin overloads that fill in Nothing or
''' String.Empty for an omitted transaction, criteria or connection name and forward to one full
''' method, where an empty connection name selects ConfigManager.ConnectionStringName. Passing a
''' DbTransaction runs the command inside it and leaves its connection open; without one, the
''' command's connection is closed afterwards if still open. Retrieve and RetrieveByKey read rows
''' through BuildList, while ToListOfObjects and ToDataTable convert between lists and DataTables by
''' reflecting over the model's public properties.
''' </summary>
Public Class x_UnappliedLedgerDalc
#Region "INSERT Method"
		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger)
			' Local target for the ByRef key output of the full Insert; the generated identity
			' lands here and is dropped when this overload returns.
			Dim UnappliedLedgerId As Integer = 0

			' Nothing for the transaction and String.Empty for the connection name make the full
			' Insert use its own connection and the default configured database.
			Insert(x_unappliedledger, Nothing, String.Empty, UnappliedLedgerId)
		End Sub

		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal connectionStringName As String)
			Dim UnappliedLedgerId As Integer = 0

			' Same as the single-argument overload, but the named connection string picks the
			' database; an empty name still falls back to the default.
			Insert(x_unappliedledger, Nothing, connectionStringName, UnappliedLedgerId)
		End Sub

		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByRef UnappliedLedgerId As Integer)
			' The caller's variable is passed straight through ByRef, so after this returns it
			' holds the identity the database generated for the new row.
			Insert(x_unappliedledger, Nothing, String.Empty, UnappliedLedgerId)
		End Sub

		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal connectionStringName As String, ByRef UnappliedLedgerId As Integer)
			Insert(x_unappliedledger, Nothing, connectionStringName, UnappliedLedgerId)
		End Sub

		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction, ByRef UnappliedLedgerId As Integer)
			' Runs the insert inside the caller's transaction on the default database; the caller
			' still owns commit, rollback and closing the connection.
			Insert(x_unappliedledger, transaction, String.Empty, UnappliedLedgerId)
		End Sub

		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim UnappliedLedgerId As Integer = 0

			' Transaction plus a named database, with the generated key discarded.
			Insert(x_unappliedledger, transaction, connectionStringName, UnappliedLedgerId)
		End Sub

		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction)
			Dim UnappliedLedgerId As Integer = 0

			Insert(x_unappliedledger, transaction, String.Empty, UnappliedLedgerId)
		End Sub


		''' <summary>
		''' Insert Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Sub Insert(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UnappliedLedgerId As Integer)
			' Full insert: the other Insert overloads reach this one. It builds a parameterised
			' INSERT for twelve columns, binds each model property, runs the statement with a
			' trailing identity select, and writes the new key into UnappliedLedgerId.
			Dim dbenterpriselibrarydatabase As Database

			' IsNullOrEmpty treats both Nothing and "" as "not given", so every overload that
			' passes String.Empty lands on the configured default name.
			If String.IsNullOrEmpty(connectionStringName) Then
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbenterpriselibrarycommand As DbCommand
			Dim objectValue As Object

			' The column list and the values list are appended in the same order; adding or
			' removing a column means changing both the list here and the matching AppendFormat
			' line below.
			Dim insertSql As New StringBuilder
			insertSql.Append("insert into x_UnappliedLedger(")
			insertSql.Append("[AccountId], [UnAppliedDescriptionId], [TransactionDate], [TransactionType], [TransactionAmount], [Remarks], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [OrgElementId]")
			insertSql.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix (for example "@AccountId" on
			' SQL Server). The same call is used again when the parameter is added, so the
			' placeholder in the text and the parameter name always match.
			insertSql.AppendFormat("{0}", dbenterpriselibrarydatabase.BuildParameterName("AccountId"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("UnAppliedDescriptionId"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("TransactionDate"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("TransactionType"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("TransactionAmount"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("Remarks"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("AccountHeadId"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("CreatedBy"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("CreatedOn"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("LastModifiedBy"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("LastModifiedOn"))
			insertSql.AppendFormat(", {0}", dbenterpriselibrarydatabase.BuildParameterName("OrgElementId"))

			insertSql.Append(")")
			' Appended to the same batch, so the single ExecuteScalar below returns the identity
			' value this INSERT generated instead of an affected-row count.
			insertSql.Append(" select scope_identity()")

			' The finished text reads like "insert into x_UnappliedLedger([AccountId], ...)
			' values( @AccountId, ...) select scope_identity()"; every placeholder still needs a
			' parameter, which the blocks below add.
			dbenterpriselibrarycommand = dbenterpriselibrarydatabase.GetSqlStringCommand(insertSql.ToString)

			' A model property that is Nothing is sent as DBNull.Value. An ADO.NET parameter whose
			' value is Nothing counts as not supplied, whereas DBNull.Value stores SQL NULL.
			If (x_unappliedledger.AccountId Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.AccountId
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("AccountId"), DbType.Int32, objectValue)

			If (x_unappliedledger.UnAppliedDescriptionId Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.UnAppliedDescriptionId
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("UnAppliedDescriptionId"), DbType.Int32, objectValue)

			' OrElse short-circuits, so .Value is read only when a date is present.
			' DateTime.MinValue is treated like Nothing and stored as NULL; integer and decimal
			' fields get no such sentinel on insert.
			If (x_unappliedledger.TransactionDate Is Nothing OrElse x_unappliedledger.TransactionDate.Value = DateTime.MinValue) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.TransactionDate
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionDate"), DbType.DateTime, objectValue)

			If (x_unappliedledger.TransactionType Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.TransactionType
			End If
			' TransactionType is bound as a Boolean, so the column holds a true/false flag rather
			' than a code.
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionType"), DbType.Boolean, objectValue)

			If (x_unappliedledger.TransactionAmount Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.TransactionAmount
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, objectValue)

			If (x_unappliedledger.Remarks Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.Remarks
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("Remarks"), DbType.String, objectValue)

			If (x_unappliedledger.AccountHeadId Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.AccountHeadId
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("AccountHeadId"), DbType.Int32, objectValue)

			If (x_unappliedledger.CreatedBy Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.CreatedBy
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

			If (x_unappliedledger.CreatedOn Is Nothing OrElse x_unappliedledger.CreatedOn.Value = DateTime.MinValue) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.CreatedOn
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

			If (x_unappliedledger.LastModifiedBy Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.LastModifiedBy
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

			If (x_unappliedledger.LastModifiedOn Is Nothing OrElse x_unappliedledger.LastModifiedOn.Value = DateTime.MinValue) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.LastModifiedOn
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

			If (x_unappliedledger.OrgElementId Is Nothing) Then
				objectValue = DBNull.Value
			Else
				objectValue = x_unappliedledger.OrgElementId
			End If
			dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("OrgElementId"), DbType.Int32, objectValue)

			' objectValue is reused for every column, but each AddInParameter above has already
			' taken its value, so later reassignments do not change earlier parameters.
			Try
				If transaction Is Nothing Then
					' ExecuteScalar returns the first column of the first row, which is the
					' scope_identity value. CType converts the boxed numeric to Int32, so an
					' identity above Int32.MaxValue would fail here.
					UnappliedLedgerId = CType(dbenterpriselibrarydatabase.ExecuteScalar(dbenterpriselibrarycommand), Int32)
				Else
					' The transaction overload runs on the transaction's connection, so the insert
					' commits or rolls back with the caller's other work.
					UnappliedLedgerId = CType(dbenterpriselibrarydatabase.ExecuteScalar(dbenterpriselibrarycommand, transaction), Int32)
				End If
			Catch objException As Exception
				' catch and raise exception
				Throw objException
			Finally
				' The connection is closed only when no transaction was supplied; with a
				' transaction it belongs to the caller and must stay open for later commands and
				' the commit.
				If transaction Is Nothing Then
					' close connection only if transaction is not set
					If Not dbenterpriselibrarycommand.Connection Is Nothing Then
						If dbenterpriselibrarycommand.Connection.State = ConnectionState.Open Then dbenterpriselibrarycommand.Connection.Close()
					End If
				End If
			End Try

		End Sub

#End Region

#Region "Update Method"
		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger) As Integer
			' Nothing criteria means the row is matched by the model's UnappliedLedgerId, using
			' the default database and no transaction.
			Return Update(x_unappliedledger, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction) As Integer
			' Key-based update inside the caller's transaction.
			Return Update(x_unappliedledger, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Key-based update inside the caller's transaction against a named database.
			Return Update(x_unappliedledger, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal criteria As String) As Integer
			' Caller-supplied WHERE text replaces the key match, so one call may update many rows
			' with the same SET values.
			Return Update(x_unappliedledger, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_unappliedledger, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_unappliedledger, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Update Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Update(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Full update: the other Update overloads reach this one. A property left as Nothing
			' is omitted from SET and the column keeps its stored value; a property holding its
			' type's MinValue is written as NULL; any other value is written as given. The return
			' value is the affected-row count.
			Dim dbenterpriselibrarydatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim objRows As Integer
			Dim dbenterpriselibrarycommand As DbCommand
			' The SET list is built first, without the "update ... set" prefix, so that an empty
			' builder means no column was chosen.
			Dim updateSql As New StringBuilder

			If (x_unappliedledger.AccountId IsNot Nothing) Then
				' A comma is added only when something is already in the builder. For example,
				' with only AccountId and Remarks set, this yields "AccountId = @AccountId,
				' Remarks = @Remarks".
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("AccountId = {0}", dbenterpriselibrarydatabase.BuildParameterName("AccountId"))
			End If

			If (x_unappliedledger.UnAppliedDescriptionId IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("UnAppliedDescriptionId = {0}", dbenterpriselibrarydatabase.BuildParameterName("UnAppliedDescriptionId"))
			End If

			If (x_unappliedledger.TransactionDate IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("TransactionDate = {0}", dbenterpriselibrarydatabase.BuildParameterName("TransactionDate"))
			End If

			If (x_unappliedledger.TransactionType IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("TransactionType = {0}", dbenterpriselibrarydatabase.BuildParameterName("TransactionType"))
			End If

			If (x_unappliedledger.TransactionAmount IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("TransactionAmount = {0}", dbenterpriselibrarydatabase.BuildParameterName("TransactionAmount"))
			End If

			If (x_unappliedledger.Remarks IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("Remarks = {0}", dbenterpriselibrarydatabase.BuildParameterName("Remarks"))
			End If

			If (x_unappliedledger.AccountHeadId IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("AccountHeadId = {0}", dbenterpriselibrarydatabase.BuildParameterName("AccountHeadId"))
			End If

			If (x_unappliedledger.CreatedBy IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("CreatedBy = {0}", dbenterpriselibrarydatabase.BuildParameterName("CreatedBy"))
			End If

			If (x_unappliedledger.CreatedOn IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("CreatedOn = {0}", dbenterpriselibrarydatabase.BuildParameterName("CreatedOn"))
			End If

			If (x_unappliedledger.LastModifiedBy IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("LastModifiedBy = {0}", dbenterpriselibrarydatabase.BuildParameterName("LastModifiedBy"))
			End If

			If (x_unappliedledger.LastModifiedOn IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("LastModifiedOn = {0}", dbenterpriselibrarydatabase.BuildParameterName("LastModifiedOn"))
			End If

			If (x_unappliedledger.OrgElementId IsNot Nothing) Then
				If Not String.IsNullOrEmpty(updateSql.ToString()) Then updateSql.Append(", ")
				updateSql.AppendFormat("OrgElementId = {0}", dbenterpriselibrarydatabase.BuildParameterName("OrgElementId"))
			End If

			' If every property is Nothing there is nothing to set. The method returns 0 without
			' opening a connection or running a statement.
			If updateSql.Length = 0 Then
				Return 0
			End If

			' Without criteria the row is matched on UnappliedLedgerId through a parameter. With
			' criteria, that text is appended verbatim after "where" and the key parameter is not
			' added, so the criteria cannot refer to it.
			If String.IsNullOrEmpty(criteria) Then
				updateSql.AppendFormat("  where  UnappliedLedgerId = {0}", dbenterpriselibrarydatabase.BuildParameterName("UnappliedLedgerId"))
			Else
				updateSql.AppendFormat(" where {0}", criteria)
			End If

			' The prefix is inserted at position 0 only after the emptiness check. Final form:
			' "update x_UnappliedLedger set AccountId = @AccountId  where  UnappliedLedgerId =
			' @UnappliedLedgerId".
			updateSql.Insert(0, "update x_UnappliedLedger set ")

			' The second pass below adds parameters under the same IsNot Nothing tests as the
			' first pass. This keeps each placeholder in the text paired with exactly one
			' parameter; changing one pass without the other leaves a placeholder unbound or a
			' parameter unused.
			dbenterpriselibrarycommand = dbenterpriselibrarydatabase.GetSqlStringCommand(updateSql.ToString())


			If (x_unappliedledger.AccountId IsNot Nothing) Then
				' Int32.MinValue is the signal to clear the column. For example, AccountId =
				' Int32.MinValue produces "AccountId = @AccountId" bound to DBNull.Value, while
				' AccountId = 5 binds 5.
				If (x_unappliedledger.AccountId.Value = Int32.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("AccountId"), DbType.Int32, x_unappliedledger.AccountId)
				End If
			End If

			If (x_unappliedledger.UnAppliedDescriptionId IsNot Nothing) Then
				If (x_unappliedledger.UnAppliedDescriptionId.Value = Int32.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("UnAppliedDescriptionId"), DbType.Int32, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("UnAppliedDescriptionId"), DbType.Int32, x_unappliedledger.UnAppliedDescriptionId)
				End If
			End If

			If (x_unappliedledger.TransactionDate IsNot Nothing) Then
				' DateTime.MinValue clears the date column, following the same rule as on insert.
				If (x_unappliedledger.TransactionDate.Value = DateTime.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionDate"), DbType.DateTime, x_unappliedledger.TransactionDate)
				End If
			End If

			' TransactionType has no sentinel here. Any non-Nothing value, True or False, is
			' written as given.
			If (x_unappliedledger.TransactionType IsNot Nothing) Then
				dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionType"), DbType.Boolean, x_unappliedledger.TransactionType)
			End If

			If (x_unappliedledger.TransactionAmount IsNot Nothing) Then
				' Decimal.MinValue is the sentinel for clearing TransactionAmount; zero is written
				' as an ordinary 0.
				If (x_unappliedledger.TransactionAmount.Value = Decimal.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, x_unappliedledger.TransactionAmount)
				End If
			End If

			' Remarks has no sentinel either; an empty string is written as an empty string, not
			' NULL.
			If (x_unappliedledger.Remarks IsNot Nothing) Then
				dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("Remarks"), DbType.String, x_unappliedledger.Remarks)
			End If

			If (x_unappliedledger.AccountHeadId IsNot Nothing) Then
				If (x_unappliedledger.AccountHeadId.Value = Int32.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("AccountHeadId"), DbType.Int32, x_unappliedledger.AccountHeadId)
				End If
			End If

			If (x_unappliedledger.CreatedBy IsNot Nothing) Then
				If (x_unappliedledger.CreatedBy.Value = Int32.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("CreatedBy"), DbType.Int32, x_unappliedledger.CreatedBy)
				End If
			End If

			If (x_unappliedledger.CreatedOn IsNot Nothing) Then
				If (x_unappliedledger.CreatedOn.Value = DateTime.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("CreatedOn"), DbType.DateTime, x_unappliedledger.CreatedOn)
				End If
			End If

			If (x_unappliedledger.LastModifiedBy IsNot Nothing) Then
				If (x_unappliedledger.LastModifiedBy.Value = Int32.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, x_unappliedledger.LastModifiedBy)
				End If
			End If

			If (x_unappliedledger.LastModifiedOn IsNot Nothing) Then
				If (x_unappliedledger.LastModifiedOn.Value = DateTime.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_unappliedledger.LastModifiedOn)
				End If
			End If

			If (x_unappliedledger.OrgElementId IsNot Nothing) Then
				If (x_unappliedledger.OrgElementId.Value = Int32.MinValue) Then
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("OrgElementId"), DbType.Int32, x_unappliedledger.OrgElementId)
				End If
			End If

			' Same condition as the WHERE choice above, so the key parameter exists only when its
			' placeholder does. The model's UnappliedLedgerId must hold the target row's key.
			If String.IsNullOrEmpty(criteria) Then
				dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("UnappliedLedgerId"), DbType.Int32, x_unappliedledger.UnappliedLedgerId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE changed; with custom
					' criteria this can be more than one.
					objRows = dbenterpriselibrarydatabase.ExecuteNonQuery(dbenterpriselibrarycommand)
				Else
					objRows = dbenterpriselibrarydatabase.ExecuteNonQuery(dbenterpriselibrarycommand, transaction)
				End If
			Catch objException As Exception
				' catch and raise exception
				Throw objException
			Finally
				' As in Insert, only a connection this method opened for itself is closed; a
				' transaction's connection is left to the caller.
				If transaction Is Nothing Then
					If Not dbenterpriselibrarycommand.Connection Is Nothing Then
						If dbenterpriselibrarycommand.Connection.State = ConnectionState.Open Then dbenterpriselibrarycommand.Connection.Close()
					End If
				End If
			End Try

			' 0 here means either no row matched the WHERE clause or, through the early return
			' above, nothing was set.
			Return objRows


		End Function

#End Region

#Region "Delete Method"
		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger) As Integer
			' Deletes the row whose key is x_unappliedledger.UnappliedLedgerId, using the default
			' database and no transaction.
			Return Delete(x_unappliedledger, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction) As Integer
			' Key-based delete inside the caller's transaction.
			Return Delete(x_unappliedledger, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_unappliedledger, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			' Passes Nothing for the model; this only works because non-empty criteria never read
			' it.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			' Criteria-based delete inside the caller's transaction.
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Delete Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Delete(ByVal x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Full delete: the other Delete overloads reach this one. Matches by key when criteria
			' is empty, otherwise by the caller's WHERE text, and returns the number of rows
			' removed.
			Dim dbenterpriselibrarydatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbenterpriselibrarycommand As DbCommand
			Dim deleteSql As New StringBuilder

			deleteSql.AppendFormat("delete from x_UnappliedLedger")

			' For example, key 42 produces "delete from x_UnappliedLedger where UnappliedLedgerId
			' =  @UnappliedLedgerId" with 42 bound below. Criteria text is appended verbatim
			' instead.
			If String.IsNullOrEmpty(criteria) Then
				deleteSql.AppendFormat(" where UnappliedLedgerId =  {0}", dbenterpriselibrarydatabase.BuildParameterName("UnappliedLedgerId"))
			Else
				deleteSql.AppendFormat(" where {0}", criteria)
			End If

			dbenterpriselibrarycommand = dbenterpriselibrarydatabase.GetSqlStringCommand(deleteSql.ToString)

			If String.IsNullOrEmpty(criteria) Then
				' Precondition: when criteria is empty the model must not be Nothing, because its
				' key is read here.
				dbenterpriselibrarydatabase.AddInParameter(dbenterpriselibrarycommand, dbenterpriselibrarydatabase.BuildParameterName("UnappliedLedgerId"), DbType.Int32, x_unappliedledger.UnappliedLedgerId)
			End If

			Dim objRows As Integer

			Try
				If transaction Is Nothing Then
					' The count returned is the number of rows deleted; 0 means nothing matched.
					objRows = dbenterpriselibrarydatabase.ExecuteNonQuery(dbenterpriselibrarycommand)
				Else
					objRows = dbenterpriselibrarydatabase.ExecuteNonQuery(dbenterpriselibrarycommand, transaction)
				End If
			Catch objException As Exception
				' catch and raise exception
				Throw objException
			Finally
				' Same ownership rule as Insert and Update: close only a connection this method
				' opened itself.
				If transaction Is Nothing Then
					If Not dbenterpriselibrarycommand.Connection Is Nothing Then
						If dbenterpriselibrarycommand.Connection.State = ConnectionState.Open Then dbenterpriselibrarycommand.Connection.Close()
					End If
				End If
			End Try

			Return objRows

		End Function
#End Region

#Region "Retrieve  Method"

		''' <summary>
		''' Retrieve Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			' "select *" returns every column. BuildList reads them by name, so column order does
			' not matter, but each name it reads must exist.
			Dim selectSql As String = "select * from x_UnappliedLedger"

			' Empty or Nothing criteria returns the whole table; otherwise the text is appended
			' verbatim after "where".
			If Not String.IsNullOrEmpty(criteria) Then
				selectSql += " where " & criteria
			End If

			Dim dbenterpriselibrarydatabase As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				dbenterpriselibrarydatabase = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				' The reader is closed in Finally below, so it is released both after BuildList
				' has consumed all rows and when reading throws.
				dataReader = CType(dbenterpriselibrarydatabase.ExecuteReader(CommandType.Text, selectSql), DbDataReader)
				Return (BuildList(dataReader))
			Catch objException As Exception
				' catch and raise exception
				Throw objException
			Finally
				' if open then close
				If (Not dataReader Is Nothing) Then
					If (Not dataReader.IsClosed) Then dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieve Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			' Whole table from the default database.
			Return (Retrieve(String.Empty, String.Empty))
		End Function

		''' <summary>
		''' Retrieve Method for Table : x_UnappliedLedger
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			' Filtered rows from the default database.
			Return (Retrieve(criteria, String.Empty))
		End Function

		''' <summary>
		''' Retrieve Method for Table : x_UnappliedLedger with PK as a Argument
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal unappliedledgerid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_UnappliedLedger
			' The integer key is formatted straight into criteria, for example 42 gives "select *
			' from x_UnappliedLedger where UnappliedLedgerId = 42".
			Dim x_unappliedledgerList As List(Of Pelravia.Bank.Model.x_UnappliedLedger) = Retrieve(String.Format("UnappliedLedgerId = {0}", unappliedledgerid), connectionStringName)

			' No matching row yields Nothing rather than an exception or an empty object.
			If (x_unappliedledgerList.Count = 0) Then
				Return Nothing
			End If

			' Only the first row is returned; the key is expected to match at most one row.
			Return x_unappliedledgerList(0)
		End Function

		''' <summary>
		''' Retrieve Method for Table : x_UnappliedLedger with PK as a Argument
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal unappliedledgerid As Integer) As Pelravia.Bank.Model.x_UnappliedLedger
			' Key lookup on the default database.
			Return (RetrieveByKey(unappliedledgerid, String.Empty))
		End Function
#End Region

		''' <summary>
		''' Consumes the reader forward-only, creating one model object per row in reader order; an
		''' empty result gives an empty list, never Nothing.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			Dim x_unappliedledgerList As New List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			Dim x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger

			While dataReader.Read()
				x_unappliedledger = New Pelravia.Bank.Model.x_UnappliedLedger
				' A NULL column is skipped, leaving the property as the new model object's
				' constructor set it. Non-NULL values are cast to the type the model property
				' expects.
				If Not IsDBNull(dataReader("UnappliedLedgerId")) Then x_unappliedledger.UnappliedLedgerId = CType(dataReader("UnappliedLedgerId"), Int32)
				If Not IsDBNull(dataReader("AccountId")) Then x_unappliedledger.AccountId = CType(dataReader("AccountId"), Int32)
				If Not IsDBNull(dataReader("UnAppliedDescriptionId")) Then x_unappliedledger.UnAppliedDescriptionId = CType(dataReader("UnAppliedDescriptionId"), Int32)
				If Not IsDBNull(dataReader("TransactionDate")) Then x_unappliedledger.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
				If Not IsDBNull(dataReader("TransactionType")) Then x_unappliedledger.TransactionType = CType(dataReader("TransactionType"), Boolean)
				If Not IsDBNull(dataReader("TransactionAmount")) Then x_unappliedledger.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)
				If Not IsDBNull(dataReader("Remarks")) Then x_unappliedledger.Remarks = CType(dataReader("Remarks"), String)
				If Not IsDBNull(dataReader("AccountHeadId")) Then x_unappliedledger.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
				If Not IsDBNull(dataReader("CreatedBy")) Then x_unappliedledger.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedOn")) Then x_unappliedledger.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then x_unappliedledger.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then x_unappliedledger.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				If Not IsDBNull(dataReader("OrgElementId")) Then x_unappliedledger.OrgElementId = CType(dataReader("OrgElementId"), Int32)
				x_unappliedledgerList.Add(x_unappliedledger)
			End While

			Return x_unappliedledgerList
		End Function

		''' <summary>
		''' Converts the DataTable to object list
		''' </summary>
		''' <param name="dt">input data table object</param>
		''' <returns>List of x_UnappliedLedger</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			' An empty table returns Nothing, not an empty list, so callers must test for Nothing
			' before iterating.
			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If

			Dim x_unappliedledgerList As New List(Of Pelravia.Bank.Model.x_UnappliedLedger)
			Dim dr As DataRow
			' This first instance exists only to obtain the property list once; each row below
			' gets its own fresh object.
			Dim x_unappliedledger As New Pelravia.Bank.Model.x_UnappliedLedger()
			Dim aryProps As PropertyInfo() = x_unappliedledger.GetType().GetProperties()
			Dim j As Integer
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				x_unappliedledger = New Pelravia.Bank.Model.x_UnappliedLedger()
				j = 0
				While j < aryProps.Length
					Dim oPropertyInfo As PropertyInfo = aryProps(j)
					' Every public property of the model must have a column of the same name in
					' the table; a missing column makes the DataRow indexer throw.
					If dr(oPropertyInfo.Name) Is System.DBNull.Value Then
						oPropertyInfo.SetValue(x_unappliedledger, Nothing, Nothing)
					Else
						' The cell value is assigned as is, so its runtime type must be assignable
						' to the property type, such as a boxed Int32 into a Nullable(Of Integer)
						' property.
						oPropertyInfo.SetValue(x_unappliedledger, dr(oPropertyInfo.Name), Nothing)
					End If
					j += 1
				End While
				x_unappliedledgerList.Add(x_unappliedledger)
			Next

			x_unappliedledger = Nothing
			aryProps = Nothing

			Return x_unappliedledgerList
		End Function

		''' <summary>
		''' Builds a DataTable for the specified List of x_UnappliedLedger
		''' </summary>
		''' <param name="x_unappliedledgerList"></param>
		''' <returns></returns>
		Public Shared Function ToDataTable(ByVal x_unappliedledgerList As List(Of Pelravia.Bank.Model.x_UnappliedLedger)) As DataTable
			' An empty list returns Nothing instead of a table with columns and no rows.
			If (x_unappliedledgerList.Count = 0) Then
				Return Nothing
			End If

			' Columns come from the first element's runtime type and are then used for every
			' element, so the list is assumed to hold one type throughout.
			Dim aryProps As PropertyInfo() = x_unappliedledgerList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			Dim dr As DataRow

			For i As Integer = 0 To aryProps.Length - 1
				Dim propInfo As PropertyInfo = aryProps(i)
				If propInfo.PropertyType.IsGenericType Then
					' DataColumn cannot take a Nullable type, so the type argument is taken from
					' the name. For example, "System.Nullable`1[System.Int32]" is cut from "[" to
					' "[System.Int32]", the brackets are stripped to give "System.Int32", and
					' Type.GetType resolves it case-insensitively without throwing.
					dt.Columns.Add(New DataColumn(propInfo.Name, Type.GetType(propInfo.PropertyType.ToString().Substring(propInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
				End If
			Next
			Dim x_unappliedledger As Pelravia.Bank.Model.x_UnappliedLedger
			For i As Integer = 0 To x_unappliedledgerList.Count - 1
				x_unappliedledger = x_unappliedledgerList(i)
				dr = dt.NewRow()
				For j As Integer = 0 To aryProps.Length - 1
					Dim oPropertyInfo As PropertyInfo = aryProps(j)
					' A property value of Nothing becomes DBNull.Value in the cell, the value
					' DataTable uses for a missing entry.
					If oPropertyInfo.GetValue(x_unappliedledger, Nothing) Is Nothing Then
						dr(oPropertyInfo.Name) = DBNull.Value
					Else
						dr(oPropertyInfo.Name) = oPropertyInfo.GetValue(x_unappliedledger, Nothing)
					End If
				Next
				' Rows are added in list order, so row i of the table matches element i of the
				' input list.
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			aryProps = Nothing
			Return dt
		End Function

	End Class
End Namespace
