#Region "Namespaces"
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Static data access for the c_SubAccount table: builds parameterised insert, update and
	''' delete statements and select queries through Enterprise Library, and maps rows between
	''' c_SubAccount objects, data readers and DataTables. Every operation picks its database from
	''' the connection string name it is given, or from ConfigManager.ConnectionStringName when that
	''' name is null or empty.
	''' </summary>
	Public Class c_SubAccountDalc
#Region "Insert"

		''' <summary>
		''' Each shorter Insert overload passes Nothing, String.Empty or a throwaway local to the
		''' four-argument Insert, which does all the work. Overloads without a ByRef SubAccountId
		''' still read back the new key, but it is discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount)
			Dim SubAccountId As Integer = 0
			Insert(c_subaccount, Nothing, String.Empty, SubAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByVal connectionStringName As String)
			Dim SubAccountId As Integer = 0
			Insert(c_subaccount, Nothing, connectionStringName, SubAccountId)
		End Sub

		''' <summary>
		''' The ByRef overloads write the key generated by the database back into the caller's
		''' variable once the insert succeeds. If the insert throws, the variable keeps its prior
		''' value.
		''' </summary>
		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByRef SubAccountId As Integer)
			Insert(c_subaccount, Nothing, String.Empty, SubAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByVal connectionStringName As String, ByRef SubAccountId As Integer)
			Insert(c_subaccount, Nothing, connectionStringName, SubAccountId)
		End Sub


		''' <summary>
		''' With a transaction, the command runs on the transaction's connection and that connection
		''' is left open, so the caller must commit or roll back.
		''' </summary>
		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction, ByRef SubAccountId As Integer)
			Insert(c_subaccount, transaction, String.Empty, SubAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim SubAccountId As Integer = 0
			Insert(c_subaccount, transaction, connectionStringName, SubAccountId)
		End Sub

		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction)
			Dim SubAccountId As Integer = 0
			Insert(c_subaccount, transaction, String.Empty, SubAccountId)
		End Sub

		''' <summary>
		''' Builds one INSERT covering all fourteen writable columns, binds each value (or DBNull),
		''' then runs it as a scalar command so the same round trip returns the new identity into
		''' SubAccountId.
		''' </summary>
		Public Shared Sub Insert(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubAccountId As Integer)
			Dim db As Database
			' An empty or null name falls back to the configured default, so String.Empty from the
			' overloads means the default database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand

			Dim param As Object
			Dim sb As New StringBuilder


			sb.Append("insert into c_SubAccount(")

			' The column order here must match the order of the parameter placeholders appended
			' below, because the VALUES list is positional. A column added to one list must be
			' added to the other at the same position.
			sb.Append("[LoanAccountId], [SubAccountNumber], [Name], [AddressId], [InstallmentAppliedFrequency], [SanctionAmount], [SanctionDate], [Period], [ExpiryDate], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sb.Append(") values( ")

			' BuildParameterName adds the provider's parameter prefix, so the SQL text and the
			' AddInParameter calls use identical names. With SQL Server's @ prefix the list reads
			' @LoanAccountId, @SubAccountNumber, and so on.
			sb.AppendFormat("{0}", db.BuildParameterName("LoanAccountId"))
			sb.AppendFormat(", {0}", db.BuildParameterName("SubAccountNumber"))
			sb.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sb.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
			sb.AppendFormat(", {0}", db.BuildParameterName("InstallmentAppliedFrequency"))
			sb.AppendFormat(", {0}", db.BuildParameterName("SanctionAmount"))
			sb.AppendFormat(", {0}", db.BuildParameterName("SanctionDate"))
			sb.AppendFormat(", {0}", db.BuildParameterName("Period"))
			sb.AppendFormat(", {0}", db.BuildParameterName("ExpiryDate"))
			sb.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
			sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sb.Append(")")

			' Appending scope_identity() to the same batch makes ExecuteScalar return the identity
			' value this insert created in this scope, not one created by another session.
			sb.Append(" select scope_identity()")

			sqlCommand = db.GetSqlStringCommand(sb.ToString())

			' Every property is bound as a parameter even when it has no value. Unset nullable
			' fields become DBNull, so the column is stored as NULL rather than being left out of
			' the statement.
			If c_subaccount.LoanAccountId.HasValue Then
				param = c_subaccount.LoanAccountId
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, param)

			If c_subaccount.SubAccountNumber.HasValue Then
				param = c_subaccount.SubAccountNumber
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SubAccountNumber"), DbType.Int32, param)

			If Not c_subaccount.Name Is Nothing Then
				param = c_subaccount.Name
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, param)

			If c_subaccount.AddressId.HasValue Then
				param = c_subaccount.AddressId
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("AddressId"), DbType.Int32, param)

			If c_subaccount.InstallmentAppliedFrequency.HasValue Then
				param = c_subaccount.InstallmentAppliedFrequency
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("InstallmentAppliedFrequency"), DbType.Int32, param)

			If c_subaccount.SanctionAmount.HasValue Then
				param = c_subaccount.SanctionAmount
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SanctionAmount"), DbType.Decimal, param)

			' For the four date columns, DateTime.MinValue is treated like an unset value and
			' stored as NULL. The integer and decimal columns have no such sentinel check here, so
			' Int32.MinValue would be inserted as is.
			If c_subaccount.SanctionDate.HasValue AndAlso c_subaccount.SanctionDate.Value <> DateTime.MinValue Then
				param = c_subaccount.SanctionDate
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("SanctionDate"), DbType.DateTime, param)

			If c_subaccount.Period.HasValue Then
				param = c_subaccount.Period
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("Period"), DbType.Int32, param)

			If c_subaccount.ExpiryDate.HasValue AndAlso c_subaccount.ExpiryDate.Value <> DateTime.MinValue Then
				param = c_subaccount.ExpiryDate
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("ExpiryDate"), DbType.DateTime, param)

			If c_subaccount.PassedBy.HasValue Then
				param = c_subaccount.PassedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), DbType.Int32, param)

			If c_subaccount.CreatedBy.HasValue Then
				param = c_subaccount.CreatedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

			If c_subaccount.CreatedOn.HasValue AndAlso c_subaccount.CreatedOn.Value <> DateTime.MinValue Then
				param = c_subaccount.CreatedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

			If c_subaccount.LastModifiedBy.HasValue Then
				param = c_subaccount.LastModifiedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

			If c_subaccount.LastModifiedOn.HasValue AndAlso c_subaccount.LastModifiedOn.Value <> DateTime.MinValue Then
				param = c_subaccount.LastModifiedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

			Try
				If transaction Is Nothing Then
					' scope_identity() comes back as a numeric value, and CInt narrows it to the
					' Integer key. For example, a returned 57 sets SubAccountId to 57.
					SubAccountId = CInt(db.ExecuteScalar(sqlCommand))
				Else
					SubAccountId = CInt(db.ExecuteScalar(sqlCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally

				' The connection is closed only when no transaction was supplied. A caller's
				' transaction owns its connection, and closing it here would break the caller's
				' later commands and its commit.
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try
		End Sub

#End Region

#Region "Update"
		''' <summary>
		''' Each shorter Update overload fills the missing criteria, transaction or connection name
		''' with Nothing or String.Empty and delegates to the four-argument Update.
		''' </summary>
		Public Shared Function Update(ByVal c_subaccount As c_SubAccount) As Integer
			Return Update(c_subaccount, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction) As Integer
			Return Update(c_subaccount, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(c_subaccount, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria overloads replace the key match with a caller-supplied WHERE body, so one call
		''' can update many rows with the same values.
		''' </summary>
		Public Shared Function Update(ByVal c_subaccount As c_SubAccount, ByVal criteria As String) As Integer
			Return Update(c_subaccount, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_subaccount As c_SubAccount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(c_subaccount, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal c_subaccount As c_SubAccount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(c_subaccount, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Performs a partial update: only properties that hold a value (or a non-null Name) become
		''' SET assignments. It returns the affected row count, or 0 without touching the database
		''' when nothing is set.
		''' </summary>
		Public Shared Function Update(ByVal c_subaccount As c_SubAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand

			' a string builder will be used to build and store the sql command text
			Dim sb As New StringBuilder

			' The SET list is built first, and the comma check on the builder's current text puts
			' separators only between assignments. With only LoanAccountId and Name set this
			' yields "LoanAccountId = @LoanAccountId, Name = @Name" on an @-prefix provider.
			If c_subaccount.LoanAccountId.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("LoanAccountId = {0}", db.BuildParameterName("LoanAccountId"))
			End If
			If c_subaccount.SubAccountNumber.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("SubAccountNumber = {0}", db.BuildParameterName("SubAccountNumber"))
			End If
			If Not c_subaccount.Name Is Nothing Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			If c_subaccount.AddressId.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
			End If
			If c_subaccount.InstallmentAppliedFrequency.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("InstallmentAppliedFrequency = {0}", db.BuildParameterName("InstallmentAppliedFrequency"))
			End If
			If c_subaccount.SanctionAmount.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("SanctionAmount = {0}", db.BuildParameterName("SanctionAmount"))
			End If
			' Unlike Insert, a date equal to DateTime.MinValue still gets an assignment here. The
			' parameter loop below then binds it as DBNull, which clears the column.
			If c_subaccount.SanctionDate.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("SanctionDate = {0}", db.BuildParameterName("SanctionDate"))
			End If
			If c_subaccount.Period.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("Period = {0}", db.BuildParameterName("Period"))
			End If
			If c_subaccount.ExpiryDate.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("ExpiryDate = {0}", db.BuildParameterName("ExpiryDate"))
			End If
			If c_subaccount.PassedBy.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If
			If c_subaccount.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If c_subaccount.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If c_subaccount.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If c_subaccount.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sb.ToString()) Then
					sb.Append(", ")
				End If
				sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If


			' Nothing to assign means no valid UPDATE can be formed, so the method returns 0 rows
			' affected before building a command.
			If String.IsNullOrEmpty(sb.ToString()) Then
				Return 0
			End If

			' Without criteria the row is matched by the object's SubAccountId parameter. With
			' criteria, the text is appended verbatim after " where ", so it must be valid SQL for
			' this table and supplies its own literals.
			If String.IsNullOrEmpty(criteria) Then
				sb.AppendFormat("  where  SubAccountId = {0}", db.BuildParameterName("SubAccountId"))
			Else
				sb.AppendFormat(" where {0}", criteria)
			End If

			' The statement prefix is inserted at position 0 only now, because the empty-builder
			' test above depends on the builder holding nothing but SET assignments.
			sb.Insert(0, "update c_SubAccount set ")

			sqlCommand = db.GetSqlStringCommand(sb.ToString())

			' Parameters are added under the same conditions that produced the SET assignments, so
			' every placeholder in the SQL has exactly one matching parameter. Int32.MinValue,
			' Decimal.MinValue and DateTime.MinValue act as sentinels meaning write NULL.
			If c_subaccount.LoanAccountId.HasValue Then
				If c_subaccount.LoanAccountId.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, c_subaccount.LoanAccountId)
				End If
			End If

			If c_subaccount.SubAccountNumber.HasValue Then
				If c_subaccount.SubAccountNumber.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SubAccountNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SubAccountNumber"), DbType.Int32, c_subaccount.SubAccountNumber)
				End If
			End If

			' Name has no sentinel: any non-null string, including an empty one, is written as is,
			' and a null Name is simply left out of the update.
			If Not c_subaccount.Name Is Nothing Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("Name"), DbType.String, c_subaccount.Name)
			End If

			If c_subaccount.AddressId.HasValue Then
				If c_subaccount.AddressId.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("AddressId"), DbType.Int32, c_subaccount.AddressId)
				End If
			End If

			If c_subaccount.InstallmentAppliedFrequency.HasValue Then
				If c_subaccount.InstallmentAppliedFrequency.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("InstallmentAppliedFrequency"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("InstallmentAppliedFrequency"), DbType.Int32, c_subaccount.InstallmentAppliedFrequency)
				End If
			End If

			If c_subaccount.SanctionAmount.HasValue Then
				If c_subaccount.SanctionAmount.Value = Decimal.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SanctionAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SanctionAmount"), DbType.Decimal, c_subaccount.SanctionAmount)
				End If
			End If

			If c_subaccount.SanctionDate.HasValue Then
				If c_subaccount.SanctionDate.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("SanctionDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("SanctionDate"), DbType.DateTime, c_subaccount.SanctionDate)
				End If
			End If

			If c_subaccount.Period.HasValue Then
				If c_subaccount.Period.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("Period"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("Period"), DbType.Int32, c_subaccount.Period)
				End If
			End If

			If c_subaccount.ExpiryDate.HasValue Then
				If c_subaccount.ExpiryDate.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("ExpiryDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("ExpiryDate"), DbType.DateTime, c_subaccount.ExpiryDate)
				End If
			End If

			If c_subaccount.PassedBy.HasValue Then
				If c_subaccount.PassedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), DbType.Int32, c_subaccount.PassedBy)
				End If
			End If

			If c_subaccount.CreatedBy.HasValue Then
				If c_subaccount.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_subaccount.CreatedBy)
				End If
			End If

			If c_subaccount.CreatedOn.HasValue Then
				If c_subaccount.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_subaccount.CreatedOn)
				End If
			End If

			If c_subaccount.LastModifiedBy.HasValue Then
				If c_subaccount.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_subaccount.LastModifiedBy)
				End If
			End If

			If c_subaccount.LastModifiedOn.HasValue Then
				If c_subaccount.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_subaccount.LastModifiedOn)
				End If
			End If

			' The key parameter is bound only in the keyed case, mirroring the WHERE choice above.
			' With criteria, SubAccountId is neither read nor bound.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("SubAccountId"), DbType.Int32, c_subaccount.SubAccountId)
			End If

			Dim results As Integer

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE matched, which becomes
					' the function's result. For example, a key that does not exist gives 0.
					results = db.ExecuteNonQuery(sqlCommand)
				Else
					results = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally

				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try

			Return results
		End Function
#End Region

#Region "Delete"
		''' <summary>
		''' Object-based Delete overloads remove the single row whose SubAccountId equals the
		''' object's key, passing Nothing as criteria.
		''' </summary>
		Public Shared Function Delete(ByVal c_subaccount As c_SubAccount) As Integer
			Return Delete(c_subaccount, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction) As Integer
			Return Delete(c_subaccount, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_subaccount As c_SubAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(c_subaccount, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Criteria-only overloads pass Nothing for the object. The main Delete reads the object
		''' only when criteria is empty, so these calls never dereference it.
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
		''' Deletes either by key or by a raw WHERE body and returns the number of rows removed,
		''' following the same connection and transaction rules as Insert and Update.
		''' </summary>
		Public Shared Function Delete(ByVal c_subaccount As c_SubAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sb As New StringBuilder
			sb.AppendFormat("delete from c_SubAccount")

			' An empty criteria string selects the key path. Passing both a null object and empty
			' criteria would fail when the key is read below.
			If String.IsNullOrEmpty(criteria) Then
				sb.AppendFormat(" where SubAccountId =  {0}", db.BuildParameterName("SubAccountId"))
			Else
				sb.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = db.GetSqlStringCommand(sb.ToString())

			' do the parameter replacement here

			If String.IsNullOrEmpty(criteria) Then
				' The key parameter is added only for the keyed statement, keeping the placeholder
				' in the SQL and the bound parameter in step.
				db.AddInParameter(sqlCommand, db.BuildParameterName("SubAccountId"), DbType.Int32, c_subaccount.SubAccountId)
			End If

			Dim results As Integer

			Try
				If transaction Is Nothing Then
					results = db.ExecuteNonQuery(sqlCommand)
				Else
					results = db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw (ex)
			Finally
				' As in Insert and Update, the connection is closed only outside a caller's
				' transaction.
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try
			Return results
		End Function

#End Region

#Region "Retrieve"

		''' <summary>
		''' Runs "select * from c_SubAccount", optionally filtered by criteria appended verbatim. It
		''' returns a list of mapped objects, which is empty rather than Nothing when no rows match.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_SubAccount)

			Dim sql As String = "select * from c_SubAccount"

			If Not String.IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				' The reader is consumed fully inside BuildList before Return completes, and the
				' Finally block then closes it whether mapping succeeded or threw.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' close the reader if it is still open
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of c_SubAccount)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_SubAccount)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Looks up one row by key by formatting the integer into the criteria text. For example,
		''' 42 produces "select * from c_SubAccount where SubAccountId = 42". It returns the first
		''' match, or Nothing when there is none.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal subaccountid As Integer, ByVal connectionStringName As String) As c_SubAccount
			Dim c_subaccountList As List(Of c_SubAccount) = Retrieve(String.Format("SubAccountId = {0}", subaccountid), connectionStringName)
			If c_subaccountList.Count = 0 Then
				Return Nothing
			Else
				Return c_subaccountList(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal subaccountid As Integer) As c_SubAccount
			Return RetrieveByKey(subaccountid, String.Empty)
		End Function

		''' <summary>
		''' Maps each reader row to a new c_SubAccount by column name, so every listed column must
		''' exist in the result set or the indexer throws. Rows are added in the order the reader
		''' returns them.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_SubAccount)
			Dim c_subaccountList As New List(Of c_SubAccount)
			Dim c_subaccount As c_SubAccount

			While dataReader.Read()
				c_subaccount = New c_SubAccount

				' DBNull columns are skipped, so the matching property keeps the default a new
				' c_SubAccount has. The other values are assigned late-bound from Object and
				' converted to each property's type.
				If Not DBNull.Value.Equals(dataReader("SubAccountId")) Then c_subaccount.SubAccountId = dataReader("SubAccountId")
				If Not DBNull.Value.Equals(dataReader("LoanAccountId")) Then c_subaccount.LoanAccountId = dataReader("LoanAccountId")
				If Not DBNull.Value.Equals(dataReader("SubAccountNumber")) Then c_subaccount.SubAccountNumber = dataReader("SubAccountNumber")
				If Not DBNull.Value.Equals(dataReader("Name")) Then c_subaccount.Name = dataReader("Name")
				If Not DBNull.Value.Equals(dataReader("AddressId")) Then c_subaccount.AddressId = dataReader("AddressId")
				If Not DBNull.Value.Equals(dataReader("InstallmentAppliedFrequency")) Then c_subaccount.InstallmentAppliedFrequency = dataReader("InstallmentAppliedFrequency")
				If Not DBNull.Value.Equals(dataReader("SanctionAmount")) Then c_subaccount.SanctionAmount = dataReader("SanctionAmount")
				If Not DBNull.Value.Equals(dataReader("SanctionDate")) Then c_subaccount.SanctionDate = dataReader("SanctionDate")
				If Not DBNull.Value.Equals(dataReader("Period")) Then c_subaccount.Period = dataReader("Period")
				If Not DBNull.Value.Equals(dataReader("ExpiryDate")) Then c_subaccount.ExpiryDate = dataReader("ExpiryDate")
				If Not DBNull.Value.Equals(dataReader("PassedBy")) Then c_subaccount.PassedBy = dataReader("PassedBy")
				If Not DBNull.Value.Equals(dataReader("CreatedBy")) Then c_subaccount.CreatedBy = dataReader("CreatedBy")
				If Not DBNull.Value.Equals(dataReader("CreatedOn")) Then c_subaccount.CreatedOn = dataReader("CreatedOn")
				If Not DBNull.Value.Equals(dataReader("LastModifiedBy")) Then c_subaccount.LastModifiedBy = dataReader("LastModifiedBy")
				If Not DBNull.Value.Equals(dataReader("LastModifiedOn")) Then c_subaccount.LastModifiedOn = dataReader("LastModifiedOn")

				c_subaccountList.Add(c_subaccount)
			End While
			Return c_subaccountList
		End Function
#End Region

#Region "GetList using base type DataTable"
		''' <summary>
		''' Function    : ToListOfObjects()
		''' decription  : Populates a Bankbase object list from a DataTable object
		''' 			: which match the column names of the DataSource
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_SubAccount)
			' Returns Nothing, not an empty list, for a table with no rows, so callers must check
			' for Nothing. A null table throws when Rows is read.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim returnListOfObject As New List(Of c_SubAccount)()
			Dim returnObject As New c_SubAccount()
			Dim drObject As DataRow
			Dim icnt As Integer

			'Get the returnObject
			Dim propertyInfoArray() As System.Reflection.PropertyInfo
			' The property list is read once from a throwaway instance and reused for every row.
			' Each public property needs a same-named column in the table, or the row indexer
			' throws.
			propertyInfoArray = returnObject.GetType().GetProperties()

			For icnt = 0 To dt.Rows.Count - 1
				drObject = dt.Rows(icnt)
				returnObject = New c_SubAccount()

				For Each propertyInfoObj As System.Reflection.PropertyInfo In propertyInfoArray
					' DBNull cells set the property to Nothing, which a nullable property stores
					' as no value. Other cells are assigned as is, so the column's data type must
					' be assignable to the property.
					If (drObject(propertyInfoObj.Name) Is DBNull.Value) Then
						propertyInfoObj.SetValue(returnObject, Nothing, Nothing)
					Else
						propertyInfoObj.SetValue(returnObject, drObject(propertyInfoObj.Name), Nothing)
					End If
				Next propertyInfoObj
				returnListOfObject.Add(returnObject)
			Next icnt
			returnObject = Nothing
			propertyInfoArray = Nothing
			Return returnListOfObject
		End Function


#End Region

#Region "Get DataTable Using BLL objects"
		''' <summary>
		''' Funtion    : ToDataTable()
		''' Description: This function returns a DataTable object created from a
		''' 			: Bankbase object list
		''' </summary>
		Public Shared Function ToDataTable(ByVal c_subaccountList As List(Of c_SubAccount)) As DataTable
			' Builds a DataTable with one column per public property and one row per list item. An
			' empty list returns Nothing, and a null list throws on Count.
			If c_subaccountList.Count = 0 Then
				Return Nothing
			End If

			Dim returnDataTable As DataTable
			Dim icnt As Integer
			Dim drNewRow As DataRow
			Dim returnObject As c_SubAccount
			Dim propertyInfoArray() As System.Reflection.PropertyInfo

			'Get the returnObject
			propertyInfoArray = c_subaccountList(0).GetType().GetProperties()
			' The columns come from the runtime type of the first item, so every item in the list
			' is expected to expose the same properties.
			returnDataTable = New DataTable()
			icnt = 0

			While icnt < propertyInfoArray.Length
				Dim propertyInfoObj As System.Reflection.PropertyInfo = propertyInfoArray(icnt)

				' DataColumn cannot use a Nullable type, so the underlying type is recovered from
				' the type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
				' "[System.Int32]", the brackets are stripped to give "System.Int32", and
				' Type.GetType resolves it case-insensitively without throwing.
				If (propertyInfoObj.PropertyType.IsGenericType) Then
					returnDataTable.Columns.Add(New DataColumn(propertyInfoObj.Name, Type.GetType(propertyInfoObj.PropertyType.ToString().Substring(propertyInfoObj.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					returnDataTable.Columns.Add(New DataColumn(propertyInfoObj.Name, propertyInfoObj.PropertyType))
				End If

				icnt += 1
			End While

			icnt = 0
			' Inserting values in the data table
			While icnt < c_subaccountList.Count
				returnObject = c_subaccountList(icnt)

				drNewRow = returnDataTable.NewRow()
				Dim ipropCount As Integer = 0

				While ipropCount < propertyInfoArray.Length
					Dim propertyInfoObj As System.Reflection.PropertyInfo = propertyInfoArray(ipropCount)

					' A property that returns Nothing, including a nullable with no value, becomes
					' DBNull in the row. Otherwise the value is stored and must fit the column
					' type chosen above.
					If propertyInfoObj.GetValue(returnObject, Nothing) Is Nothing Then
						drNewRow(propertyInfoObj.Name) = DBNull.Value
					Else
						drNewRow(propertyInfoObj.Name) = propertyInfoObj.GetValue(returnObject, Nothing)
					End If
					ipropCount += 1

				End While
				returnDataTable.Rows.Add(drNewRow)
				icnt += 1
			End While

			drNewRow = Nothing
			propertyInfoArray = Nothing
			Return returnDataTable
		End Function

#End Region

	End Class
End Namespace
