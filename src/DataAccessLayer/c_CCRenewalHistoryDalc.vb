Imports System.Data.Common
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic


Namespace DataAccessLayer
	''' <summary>
	''' Data access for the c_CCRenewalHistory table, built on the Enterprise Library Database
	''' helper. Every public overload funnels into one worker per operation (insert, update, delete,
	''' retrieve), filling in an empty connection-string name or Nothing for the transaction. SQL
	''' text is assembled with StringBuilder and values travel as typed parameters; any criteria
	''' string is spliced in as raw SQL. Two helpers at the end convert between model lists and
	''' DataTables by reflection over the model's public properties.
	''' </summary>
	Public Class c_CCRenewalHistoryDalc
''' <summary>
''' Convenience overloads: every Insert below routes to the four-argument worker, and those without
''' a ByRef id receive the generated key into a local that is then discarded.
''' </summary>
Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory)

					Dim CCRenewalHisoryId As Integer = 0
					Insert(c_ccrenewalhistory, Nothing, String.Empty, CCRenewalHisoryId)

	End Sub

	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal connectionStringName As String)
		Dim CCRenewalHisoryId As Integer = 0
		Insert(c_ccrenewalhistory, Nothing, connectionStringName, CCRenewalHisoryId)
	End Sub

	''' <summary>
	''' The ByRef argument receives the identity value the database generated for the new row.
	''' </summary>
	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByRef CCRenewalHisoryId As Integer)
		Insert(c_ccrenewalhistory, Nothing, String.Empty, CCRenewalHisoryId)
	End Sub

	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal connectionStringName As String, ByRef CCRenewalHisoryId As Integer)
		Insert(c_ccrenewalhistory, Nothing, connectionStringName, CCRenewalHisoryId)
	End Sub

	''' <summary>
	''' Passing a transaction makes the insert part of the caller's unit of work; the worker then
	''' leaves the connection open for the caller.
	''' </summary>
	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal transaction As DBTransaction, ByRef CCRenewalHisoryId As Integer)
		Insert(c_ccrenewalhistory, transaction, String.Empty, CCRenewalHisoryId)
	End Sub

	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, transaction As DBTransaction, connectionStringName As String)
		Dim CCRenewalHisoryId As Integer = 0
		Insert(c_ccrenewalhistory, transaction, connectionStringName, CCRenewalHisoryId)
	End Sub

	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, transaction As DBTransaction)
		Dim CCRenewalHisoryId As Integer = 0
		Insert(c_ccrenewalhistory, transaction, String.Empty, CCRenewalHisoryId)
	End Sub

	''' <summary>
	''' Builds one INSERT for all twelve non-key columns, binds each property as a typed parameter,
	''' executes it and writes the new key into CCRenewalHisoryId.
	''' </summary>
	Public Shared Sub Insert(ByVal c_ccrenewalhistory As c_CCRenewalHistory, transaction As DBTransaction, connectionStringName As String, ByRef CCRenewalHisoryId As Integer)
		Dim dbHelper as Database
		' An empty or Nothing name falls back to the application's configured default
		' connection-string name; any other value selects that named connection.
		If String.IsNullOrEmpty(connectionStringName) Then
			dbHelper = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sqlStringBuilder As New StringBuilder()
		sqlStringBuilder.Append("insert into c_CCRenewalHistory(")

			' The column order here must match the order of the placeholders appended below,
			' because values are matched to columns by position in the VALUES list.
			sqlStringBuilder.Append("[AccountId], [SanctionedAmount], [SanctionedDate], [Period], [ExpiryDate], [InterestRate], [PenalInterestRate], [RenewalDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlStringBuilder.Append(") values( ")
			sqlStringBuilder.AppendFormat("{0}", dbHelper.BuildParameterName("AccountId"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("SanctionedAmount"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("SanctionedDate"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("Period"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("ExpiryDate"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("InterestRate"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("PenalInterestRate"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("RenewalDate"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("CreatedBy"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("CreatedOn"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("LastModifiedBy"))
			sqlStringBuilder.AppendFormat(", {0}", dbHelper.BuildParameterName("LastModifiedOn"))
		sqlStringBuilder.Append(")")

		' Appending select scope_identity() to the same batch makes ExecuteScalar return the
		' identity generated by this insert in the same scope, not one produced by another
		' statement.
		sqlStringBuilder.Append(" select scope_identity()")
		Dim dbCommand As DBCommand = dbHelper.GetSqlStringCommand(sqlStringBuilder.ToString())
		Dim parameterValue As Object

			' A property with no value is sent as DBNull.Value, so the column is stored as NULL
			' rather than being left out of the statement.
			If c_ccrenewalhistory.AccountId.HasValue Then
				parameterValue = c_ccrenewalhistory.AccountId
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountId"), DbType.Int32, parameterValue)
			If c_ccrenewalhistory.SanctionedAmount.HasValue Then
				parameterValue = c_ccrenewalhistory.SanctionedAmount
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("SanctionedAmount"), DbType.Decimal, parameterValue)
			' Dates are also sent as NULL when they hold DateTime.MinValue, so an unset date that
			' defaulted to MinValue never reaches the table; integer and decimal properties have
			' no such sentinel check in this method.
			If c_ccrenewalhistory.SanctionedDate.HasValue AndAlso c_ccrenewalhistory.SanctionedDate.Value <> DateTime.MinValue Then
				parameterValue = c_ccrenewalhistory.SanctionedDate
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("SanctionedDate"), DbType.DateTime, parameterValue)
			If c_ccrenewalhistory.Period.HasValue Then
				parameterValue = c_ccrenewalhistory.Period
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("Period"), DbType.Int32, parameterValue)
			If c_ccrenewalhistory.ExpiryDate.HasValue AndAlso c_ccrenewalhistory.ExpiryDate.Value <> DateTime.MinValue Then
				parameterValue = c_ccrenewalhistory.ExpiryDate
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ExpiryDate"), DbType.DateTime, parameterValue)
			If c_ccrenewalhistory.InterestRate.HasValue Then
				parameterValue = c_ccrenewalhistory.InterestRate
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("InterestRate"), DbType.Decimal, parameterValue)
			If c_ccrenewalhistory.PenalInterestRate.HasValue Then
				parameterValue = c_ccrenewalhistory.PenalInterestRate
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("PenalInterestRate"), DbType.Decimal, parameterValue)
			If c_ccrenewalhistory.RenewalDate.HasValue AndAlso c_ccrenewalhistory.RenewalDate.Value <> DateTime.MinValue Then
				parameterValue = c_ccrenewalhistory.RenewalDate
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("RenewalDate"), DbType.DateTime, parameterValue)
			If c_ccrenewalhistory.CreatedBy.HasValue Then
				parameterValue = c_ccrenewalhistory.CreatedBy
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
			If c_ccrenewalhistory.CreatedOn.HasValue AndAlso c_ccrenewalhistory.CreatedOn.Value <> DateTime.MinValue Then
				parameterValue = c_ccrenewalhistory.CreatedOn
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
			If c_ccrenewalhistory.LastModifiedBy.HasValue Then
				parameterValue = c_ccrenewalhistory.LastModifiedBy
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
			If c_ccrenewalhistory.LastModifiedOn.HasValue AndAlso c_ccrenewalhistory.LastModifiedOn.Value <> DateTime.MinValue Then
				parameterValue = c_ccrenewalhistory.LastModifiedOn
			Else
				parameterValue = DBNull.Value
			End If
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

		Try
			If transaction Is Nothing Then
				' ExecuteScalar returns the first column of the first row, which here is the
				' scope_identity() result; CType converts that numeric value to Integer.
				CCRenewalHisoryId = CType(dbHelper.ExecuteScalar(dbCommand) ,integer)
			Else
				CCRenewalHisoryId = CType(dbHelper.ExecuteScalar(dbCommand, transaction),integer)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed, because a
			' transaction's connection belongs to the caller and must stay open until the caller
			' commits or rolls back.
			If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing)) Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Sub

	''' <summary>
	''' Update overloads forward to the worker with Nothing for whichever of criteria, transaction
	''' and connection name were not given, and return its affected-row count.
	''' </summary>
	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory) As Int32
		Dim rowsAffected As Int32 = Update(c_ccrenewalhistory, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function


	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal transaction As DBTransaction) As Int32
		Dim rowsAffected As Int32 = Update(c_ccrenewalhistory, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal transaction As DBTransaction, ByVal connectionStringName As String) As Int32
		Dim rowsAffected As Int32 = Update(c_ccrenewalhistory, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal criteria As String) As Int32
		Dim rowsAffected As Int32 = Update(c_ccrenewalhistory, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Dim rowsAffected As Int32 = Update(c_ccrenewalhistory, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal criteria As String, ByVal transaction As DBTransaction) As Int32
		Dim rowsAffected As Int32 = Update(c_ccrenewalhistory, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates only the columns whose properties have a value. With empty criteria it targets the
	''' row whose CCRenewalHisoryId matches the entity; otherwise criteria becomes the WHERE text
	''' and may hit many rows. Returns the number of rows affected, or 0 without touching the
	''' database when no property has a value.
	''' </summary>
	Public Shared Function Update(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal criteria As String, ByVal transaction As DBTransaction, ByVal connectionStringName As String) As Int32
		Dim dbHelper as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbHelper = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlStringBuilder As New StringBuilder()
		' A comma is added only when the builder already holds an assignment. For example, with
		' only AccountId and InterestRate set, the SET list becomes "AccountId = @AccountId,
		' InterestRate = @InterestRate" on SQL Server.
		If c_ccrenewalhistory.AccountId.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("AccountId = {0}", dbHelper.BuildParameterName("AccountId"))
		End If
		If c_ccrenewalhistory.SanctionedAmount.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("SanctionedAmount = {0}", dbHelper.BuildParameterName("SanctionedAmount"))
		End If
		If c_ccrenewalhistory.SanctionedDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("SanctionedDate = {0}", dbHelper.BuildParameterName("SanctionedDate"))
		End If
		If c_ccrenewalhistory.Period.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("Period = {0}", dbHelper.BuildParameterName("Period"))
		End If
		If c_ccrenewalhistory.ExpiryDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("ExpiryDate = {0}", dbHelper.BuildParameterName("ExpiryDate"))
		End If
		If c_ccrenewalhistory.InterestRate.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("InterestRate = {0}", dbHelper.BuildParameterName("InterestRate"))
		End If
		If c_ccrenewalhistory.PenalInterestRate.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("PenalInterestRate = {0}", dbHelper.BuildParameterName("PenalInterestRate"))
		End If
		If c_ccrenewalhistory.RenewalDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("RenewalDate = {0}", dbHelper.BuildParameterName("RenewalDate"))
		End If
		If c_ccrenewalhistory.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("CreatedBy = {0}", dbHelper.BuildParameterName("CreatedBy"))
		End If
		If c_ccrenewalhistory.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("CreatedOn = {0}", dbHelper.BuildParameterName("CreatedOn"))
		End If
		If c_ccrenewalhistory.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("LastModifiedBy = {0}", dbHelper.BuildParameterName("LastModifiedBy"))
		End If
		If c_ccrenewalhistory.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
				sqlStringBuilder.Append(", ")
			End If
				sqlStringBuilder.AppendFormat("LastModifiedOn = {0}", dbHelper.BuildParameterName("LastModifiedOn"))
		End If

		' With no assignments there is no valid statement to run, so the method returns 0 rows
		' affected instead of executing.
		If sqlStringBuilder.Length = 0 Then
			Return 0
		End If

		' The key placeholder is used only when no criteria are supplied; a criteria string is
		' appended verbatim, so it must be a valid SQL condition on its own.
		If String.IsNullOrEmpty(criteria) Then
			sqlStringBuilder.AppendFormat("  where  CCRenewalHisoryId = {0}", dbHelper.BuildParameterName("CCRenewalHisoryId"))
		Else
			sqlStringBuilder.AppendFormat(" where {0}", criteria)
		End If
		' The "update ... set " prefix is put in front only now, because the comma checks above
		' rely on the builder holding nothing but the SET list.
		sqlStringBuilder.Insert(0, "update c_CCRenewalHistory set ")
		Dim dbCommand As DbCommand = dbHelper.GetSqlStringCommand(sqlStringBuilder.ToString())
		' This second pass must test the same HasValue conditions as the SET-building pass above,
		' so that each placeholder in the SQL gets exactly one parameter; a new column must be
		' added to both passes.
		If c_ccrenewalhistory.AccountId.HasValue Then
		' Integer.MinValue, Decimal.MinValue or DateTime.MinValue in a property acts as a marker
		' meaning "set this column to NULL", since a property with no value is left out of the
		' update altogether.
		If c_ccrenewalhistory.AccountId.Value = Integer.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("AccountId"), DbType.Int32, c_ccrenewalhistory.AccountId)
		End If
		End If
		If c_ccrenewalhistory.SanctionedAmount.HasValue Then
		If c_ccrenewalhistory.SanctionedAmount.Value = Decimal.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("SanctionedAmount"), DbType.Decimal, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("SanctionedAmount"), DbType.Decimal, c_ccrenewalhistory.SanctionedAmount)
		End If
		End If
		If c_ccrenewalhistory.SanctionedDate.HasValue Then
		If c_ccrenewalhistory.SanctionedDate.Value = DateTime.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("SanctionedDate"), DbType.DateTime, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("SanctionedDate"), DbType.DateTime, c_ccrenewalhistory.SanctionedDate)
		End If
		End If
		If c_ccrenewalhistory.Period.HasValue Then
		If c_ccrenewalhistory.Period.Value = Integer.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("Period"), DbType.Int32, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("Period"), DbType.Int32, c_ccrenewalhistory.Period)
		End If
		End If
		If c_ccrenewalhistory.ExpiryDate.HasValue Then
		If c_ccrenewalhistory.ExpiryDate.Value = DateTime.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ExpiryDate"), DbType.DateTime, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("ExpiryDate"), DbType.DateTime, c_ccrenewalhistory.ExpiryDate)
		End If
		End If
		If c_ccrenewalhistory.InterestRate.HasValue Then
		If c_ccrenewalhistory.InterestRate.Value = Decimal.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("InterestRate"), DbType.Decimal, c_ccrenewalhistory.InterestRate)
		End If
		End If
		If c_ccrenewalhistory.PenalInterestRate.HasValue Then
		If c_ccrenewalhistory.PenalInterestRate.Value = Decimal.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("PenalInterestRate"), DbType.Decimal, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("PenalInterestRate"), DbType.Decimal, c_ccrenewalhistory.PenalInterestRate)
		End If
		End If
		If c_ccrenewalhistory.RenewalDate.HasValue Then
		If c_ccrenewalhistory.RenewalDate.Value = DateTime.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("RenewalDate"), DbType.DateTime, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("RenewalDate"), DbType.DateTime, c_ccrenewalhistory.RenewalDate)
		End If
		End If
		If c_ccrenewalhistory.CreatedBy.HasValue Then
		If c_ccrenewalhistory.CreatedBy.Value = Integer.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedBy"), DbType.Int32, c_ccrenewalhistory.CreatedBy)
		End If
		End If
		If c_ccrenewalhistory.CreatedOn.HasValue Then
		If c_ccrenewalhistory.CreatedOn.Value = DateTime.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CreatedOn"), DbType.DateTime, c_ccrenewalhistory.CreatedOn)
		End If
		End If
		If c_ccrenewalhistory.LastModifiedBy.HasValue Then
		If c_ccrenewalhistory.LastModifiedBy.Value = Integer.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedBy"), DbType.Int32, c_ccrenewalhistory.LastModifiedBy)
		End If
		End If
		If c_ccrenewalhistory.LastModifiedOn.HasValue Then
		If c_ccrenewalhistory.LastModifiedOn.Value = DateTime.MinValue Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		Else
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_ccrenewalhistory.LastModifiedOn)
		End If
		End If
		' The key parameter is bound only in the same case that put its placeholder into the WHERE
		' clause, so the parameter list and SQL stay in step.
		If String.IsNullOrEmpty(criteria) Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CCRenewalHisoryId"), DbType.Int32, c_ccrenewalhistory.CCRenewalHisoryId)
		End If
		Dim returnValue As Int32
		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows changed; 0 means no row matched the
				' key or criteria.
				returnValue = dbHelper.ExecuteNonQuery(dbCommand)
			Else
				returnValue = dbHelper.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing)) Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

		Return returnValue
	End Function

	''' <summary>
	''' Delete overloads that take an entity remove the row matching its CCRenewalHisoryId; they
	''' pass Nothing as criteria so the worker builds the key condition.
	''' </summary>
	Public Shared Function Delete(ByVal c_ccrenewalhistory As c_CCRenewalHistory) As Int32
		Dim rowsAffected As Int32 = Delete(c_ccrenewalhistory, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function


	Public Shared Function Delete(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal transaction As DBTransaction) As Int32
		Dim rowsAffected As Int32 = Delete(c_ccrenewalhistory, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	Public Shared Function Delete(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal transaction As DBTransaction, ByVal connectionStringName As String) As Int32
		Dim rowsAffected As Int32 = Delete(c_ccrenewalhistory, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Criteria-only overloads pass Nothing for the entity; the worker reads the entity only when
	''' criteria is empty, so these depend on a non-empty criteria string.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Int32
		Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DBTransaction) As Int32
		Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Issues a single DELETE whose WHERE clause is either the entity's key, bound as a parameter,
	''' or the raw criteria text, and returns the number of rows removed.
	''' </summary>
	Public Shared Function Delete(ByVal c_ccrenewalhistory As c_CCRenewalHistory, ByVal criteria As String, ByVal transaction As DBTransaction, ByVal connectionStringName As String) As Int32
		Dim dbHelper as Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbHelper = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlStringBuilder As New StringBuilder()
		sqlStringBuilder.AppendFormat("delete from c_CCRenewalHistory")
		' Empty criteria selects the key-based condition. This is the only path that reads the
		' entity, so it must be non-Nothing here.
		If String.IsNullOrEmpty(criteria) Then
			sqlStringBuilder.AppendFormat(" where CCRenewalHisoryId =  {0}", dbHelper.BuildParameterName("CCRenewalHisoryId"))
		Else
			sqlStringBuilder.AppendFormat(" where {0}", criteria)
		End If

		Dim dbCommand As DbCommand = dbHelper.GetSqlStringCommand(sqlStringBuilder.ToString())
		If String.IsNullOrEmpty(criteria) Then
			dbHelper.AddInParameter(dbCommand, dbHelper.BuildParameterName("CCRenewalHisoryId"), DbType.Int32, c_ccrenewalhistory.CCRenewalHisoryId)
		End If

		Dim returnValue As Int32
		Try
			If transaction Is Nothing Then
				returnValue = dbHelper.ExecuteNonQuery(dbCommand)
			Else
				returnValue = dbHelper.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If ((transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing)) Then
				If dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
		Return returnValue

	End Function


	''' <summary>
	''' Runs "select * from c_CCRenewalHistory", optionally followed by " where " and the raw
	''' criteria, and maps every returned row to a model object through BuildList. An empty criteria
	''' string returns the whole table.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_CCRenewalHistory)
		Dim sqlQuery As String = "select * from c_CCRenewalHistory"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If
		Dim dbHelper As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbHelper = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = DirectCast(dbHelper.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
			' The list is fully built before Return completes, and only then does Finally close
			' the reader, so no row is read from a closed reader.
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try
	End Function

	Public Shared Function Retrieve() As List(Of c_CCRenewalHistory)
		Dim c_ccrenewalhistoryList As List(Of c_CCRenewalHistory) = Retrieve(String.Empty, String.Empty)
		Return c_ccrenewalhistoryList
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_CCRenewalHistory)
		Dim c_ccrenewalhistoryList As List(Of c_CCRenewalHistory) = Retrieve(criteria, String.Empty)
		Return c_ccrenewalhistoryList
	End Function

	''' <summary>
	''' Looks up one row by key by formatting the integer straight into the criteria, e.g. 42 gives
	''' "CCRenewalHisoryId = 42"; returns Nothing when no row matches and the first row otherwise.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal ccrenewalhisoryid As Int32, ByVal connectionStringName As String) As c_CCRenewalHistory
		Dim c_ccrenewalhistoryList As List(Of c_CCRenewalHistory) = Retrieve(String.Format("CCRenewalHisoryId = {0}", ccrenewalhisoryid), connectionStringName)
		If c_ccrenewalhistoryList.Count = 0 Then
			Return Nothing
		Else
			Return c_ccrenewalhistoryList(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(ByVal ccrenewalhisoryid As Int32) As c_CCRenewalHistory
		Dim result As c_CCRenewalHistory = RetrieveByKey(ccrenewalhisoryid, String.Empty)
		Return result
	End Function

	''' <summary>
	''' Reads each row of the open reader into a new model object, looking columns up by name, so
	''' the query must return every column named here or the lookup fails. The caller owns the
	''' reader and closes it.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_CCRenewalHistory)
		Dim c_ccrenewalhistoryList As New List(Of c_CCRenewalHistory)()
		While dataReader.Read()
			Dim c_ccrenewalhistory As New c_CCRenewalHistory()
			' A NULL column is skipped, so the matching property keeps whatever value a new
			' c_CCRenewalHistory starts with.
			If Not IsDBNull(dataReader("CCRenewalHisoryId")) Then
				c_ccrenewalhistory.CCRenewalHisoryId = CInt(dataReader("CCRenewalHisoryId"))
			End If
			If Not IsDBNull(dataReader("AccountId")) Then
				c_ccrenewalhistory.AccountId = CInt(dataReader("AccountId"))
			End If
			If Not IsDBNull(dataReader("SanctionedAmount")) Then
				c_ccrenewalhistory.SanctionedAmount = CDec(dataReader("SanctionedAmount"))
			End If
			If Not IsDBNull(dataReader("SanctionedDate")) Then
				c_ccrenewalhistory.SanctionedDate = CDate(dataReader("SanctionedDate"))
			End If
			If Not IsDBNull(dataReader("Period")) Then
				c_ccrenewalhistory.Period = CInt(dataReader("Period"))
			End If
			If Not IsDBNull(dataReader("ExpiryDate")) Then
				c_ccrenewalhistory.ExpiryDate = CDate(dataReader("ExpiryDate"))
			End If
			If Not IsDBNull(dataReader("InterestRate")) Then
				c_ccrenewalhistory.InterestRate = CDec(dataReader("InterestRate"))
			End If
			If Not IsDBNull(dataReader("PenalInterestRate")) Then
				c_ccrenewalhistory.PenalInterestRate = CDec(dataReader("PenalInterestRate"))
			End If
			If Not IsDBNull(dataReader("RenewalDate")) Then
				c_ccrenewalhistory.RenewalDate = CDate(dataReader("RenewalDate"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				c_ccrenewalhistory.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				c_ccrenewalhistory.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				c_ccrenewalhistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				c_ccrenewalhistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If
			c_ccrenewalhistoryList.Add(c_ccrenewalhistory)
		End While

		Return c_ccrenewalhistoryList

	End Function

	''' <summary>
	''' Builds one model object per DataTable row by reflection, setting each public property from
	''' the column of the same name. Every property must have a matching column, or the row lookup
	''' throws.
	''' </summary>
	Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_CCRenewalHistory)
		' An empty table yields Nothing rather than an empty list, so callers must check for
		' Nothing before using the result.
		If dt.Rows.Count = 0 Then Return Nothing
		Dim c_ccrenewalhistoryList As New List(Of c_CCRenewalHistory)()
		Dim c_ccrenewalhistory As New c_CCRenewalHistory()
		Dim dr As DataRow
		Dim count As Integer
		' The property list is read once from a throwaway instance and reused for every row; the
		' instance itself is replaced on the first pass of the loop.
		Dim pc() As System.Reflection.PropertyInfo = c_ccrenewalhistory.GetType().GetProperties()
		For count = 0 To dt.Rows.Count - 1
			dr = dt.Rows(count)
			c_ccrenewalhistory = New c_CCRenewalHistory()
			For Each propertyInfo As System.Reflection.PropertyInfo In pc
				' DBNull becomes Nothing so that nullable properties end up with no value; any
				' other cell value is passed to SetValue unchanged, so its runtime type must be
				' assignable to the property.
				If dr(propertyInfo.Name) Is DBNull.Value Then
					propertyInfo.SetValue(c_ccrenewalhistory, Nothing, Nothing)
				Else
					propertyInfo.SetValue(c_ccrenewalhistory, dr(propertyInfo.Name), Nothing)
				End If
			Next
			c_ccrenewalhistoryList.Add(c_ccrenewalhistory)
		Next
		c_ccrenewalhistory = Nothing
		pc = Nothing
		Return c_ccrenewalhistoryList
	End Function
	''' <summary>
	''' Creates a DataTable with one column per public property of the first list element and one
	''' row per element. An empty list yields Nothing.
	''' </summary>
	Public Overloads Shared Function ToDataTable(ByVal c_ccrenewalhistoryList As List(Of c_CCRenewalHistory)) As DataTable
		If c_ccrenewalhistoryList.Count = 0 Then Return Nothing
		Dim pc() As System.Reflection.PropertyInfo = c_ccrenewalhistoryList(0).GetType().GetProperties()
		Dim dt As New DataTable()
		Dim dr As DataRow
		Dim count As Integer = 0
		While count < pc.Length
			Dim propertyInfo As System.Reflection.PropertyInfo = CType(pc(count), System.Reflection.PropertyInfo)
			' For a generic property type such as Nullable(Of Int32), whose name is
			' "System.Nullable`1[System.Int32]", the text from the first "[" with the brackets
			' removed gives "System.Int32". That name is resolved case-insensitively without
			' throwing, because DataColumn cannot take a Nullable type directly.
			If propertyInfo.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("["c)).[Replace]("[", "").[Replace]("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
			End If
			count += 1
		End While
		count = 0
		While count < c_ccrenewalhistoryList.Count
			Dim c_ccrenewalhistory As c_CCRenewalHistory = c_ccrenewalhistoryList(count)
			dr = dt.NewRow()
			Dim countInner As Integer = 0
			While countInner < pc.Length
				Dim propertyInfo As System.Reflection.PropertyInfo = CType(pc(countInner), System.Reflection.PropertyInfo)
				' Properties whose value is Nothing are stored as DBNull.Value, the DataTable's
				' own marker for a missing value.
				If propertyInfo.GetValue(c_ccrenewalhistory, Nothing) Is Nothing Then
					dr(propertyInfo.Name) = DBNull.Value
				Else
					dr(propertyInfo.Name) = propertyInfo.GetValue(c_ccrenewalhistory, Nothing)
				End If
				countInner += 1
			End While
			dt.Rows.Add(dr)
			count += 1
		End While
		dr = Nothing
		pc = Nothing
		Return dt
	End Function
	End Class
End Namespace
