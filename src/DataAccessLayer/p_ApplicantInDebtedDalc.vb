Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
''' <summary>
''' Static data access for the p_ApplicantInDebted table, built on the Enterprise Library Database
''' class. The overloads of each operation pass defaults to one full method. That method picks the
''' Database from connectionStringName, or from ConfigManager.ConnectionStringName when the name is
''' empty. It then builds parameterized SQL, adds the caller's criteria verbatim where given, and
''' runs the command either on the caller's transaction or on a connection of its own. Reads map the
''' rows back to objects through BuildList.
''' </summary>
Public Class p_ApplicantInDebtedDalc

#Region "Insert Methods"


	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted)
		' Passing Nothing for the ByRef ApplicantInDebtedId makes VB pass a temporary Integer, so
		' the new identity is thrown away. Callers that need the generated key must use an
		' overload that takes ApplicantInDebtedId.
		Insert(p_applicantindebted, Nothing, String.Empty, Nothing)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, connectionStringName As String)
		Insert(p_applicantindebted, Nothing, connectionStringName, Nothing)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, ByRef ApplicantInDebtedId As Integer)
		' Passes the caller's variable through by reference, so it receives the identity that the
		' full Insert reads back.
		Insert(p_applicantindebted, Nothing, String.Empty, ApplicantInDebtedId)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, connectionStringName As String, ByRef ApplicantInDebtedId As Integer)
		Insert(p_applicantindebted, Nothing, connectionStringName, ApplicantInDebtedId)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction, ByRef ApplicantInDebtedId As Integer)
		Insert(p_applicantindebted, transaction, String.Empty, ApplicantInDebtedId)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction, connectionStringName As String)
		Insert(p_applicantindebted, transaction, connectionStringName, Nothing)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction)
		Insert(p_applicantindebted, transaction, String.Empty, Nothing)
	End Sub
	''' <summary>
	''' Inserts a p_ApplicantInDebted object into the database.
	''' </summary>
	Public Shared Sub Insert(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction, connectionStringName As String, ByRef ApplicantInDebtedId As Integer)
		' Every full method in this class resolves the Database the same way. An empty or Nothing
		' connectionStringName falls back to the configured default, and any other value must name
		' a connection string the factory can find.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim paramValue As Object
		Dim sqlStatement As New StringBuilder
		' The column list here and the placeholder list that follows must stay in the same order
		' and have the same count, because SQL pairs them by position. ApplicantInDebtedId is left
		' out, because the database generates it and it is read back below.
		sqlStatement.Append("insert into p_ApplicantInDebted(")
		sqlStatement.Append("[ApplicantId], [BankName], [Amount], [LoanPurposeId], [AmountPaid], [Tenor], [ApprovalDate], [RepaymentDate], [ExpiryDate], [SecurityDetails], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlStatement.Append(") values( ")

		' BuildParameterName adds the provider's prefix to the name, for example ApplicantId
		' becomes @ApplicantId on SQL Server. The same call is used when adding the parameters
		' below, so the placeholder and the parameter always match.
		sqlStatement.AppendFormat("{0}", db.BuildParameterName("ApplicantId"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("BankName"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("Amount"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("LoanPurposeId"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("AmountPaid"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("Tenor"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("ApprovalDate"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("RepaymentDate"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("ExpiryDate"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("SecurityDetails"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlStatement.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlStatement.Append(")")
		' Appends a second statement to the same batch, so ExecuteScalar returns the identity
		' produced by this insert in this scope. Rows inserted by triggers do not affect it, which
		' they would with a table-wide identity query.
		sqlStatement.Append(" select scope_identity()")
		cmd = db.GetSqlStringCommand(sqlStatement.ToString)
		' Each block maps an unset property to DBNull so the column is stored as NULL. Integer
		' properties are passed as they are, Int32.MinValue included, because the
		' Int32.MinValue-means-NULL rule applies only in Update.
		If (p_applicantindebted.ApplicantId.HasValue) Then
			paramValue = p_applicantindebted.ApplicantId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, paramValue)
		' Strings are tested only for Nothing. An empty string is inserted as an empty string, not
		' as NULL.
		If (p_applicantindebted.BankName IsNot Nothing) Then
			paramValue = p_applicantindebted.BankName
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("BankName"), DbType.String, paramValue)
		If (p_applicantindebted.Amount.HasValue) Then
			paramValue = p_applicantindebted.Amount
		Else
			paramValue = DBNull.Value
		End If
		' Amount is sent as DbType.Int32, so any fractional value has no path into this column
		' through this class.
		db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Int32, paramValue)
		If (p_applicantindebted.LoanPurposeId.HasValue) Then
			paramValue = p_applicantindebted.LoanPurposeId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, paramValue)
		If (p_applicantindebted.AmountPaid.HasValue) Then
			paramValue = p_applicantindebted.AmountPaid
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AmountPaid"), DbType.Int32, paramValue)
		If (p_applicantindebted.Tenor.HasValue) Then
			paramValue = p_applicantindebted.Tenor
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Tenor"), DbType.Int32, paramValue)
		' Date fields treat DateTime.MinValue the same as no value and insert NULL. For example,
		' an ApprovalDate left at its default DateTime is stored as NULL rather than as year 1,
		' which SQL Server's datetime type could not hold.
		If (p_applicantindebted.ApprovalDate.HasValue AndAlso p_applicantindebted.ApprovalDate.Value <> DateTime.MinValue) Then
			paramValue = p_applicantindebted.ApprovalDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ApprovalDate"), DbType.DateTime, paramValue)
		If (p_applicantindebted.RepaymentDate.HasValue AndAlso p_applicantindebted.RepaymentDate.Value <> DateTime.MinValue) Then
			paramValue = p_applicantindebted.RepaymentDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("RepaymentDate"), DbType.DateTime, paramValue)
		If (p_applicantindebted.ExpiryDate.HasValue AndAlso p_applicantindebted.ExpiryDate.Value <> DateTime.MinValue) Then
			paramValue = p_applicantindebted.ExpiryDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), DbType.DateTime, paramValue)
		If (p_applicantindebted.SecurityDetails IsNot Nothing) Then
			paramValue = p_applicantindebted.SecurityDetails
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SecurityDetails"), DbType.String, paramValue)
		If (p_applicantindebted.Remarks IsNot Nothing) Then
			paramValue = p_applicantindebted.Remarks
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, paramValue)
		If (p_applicantindebted.CreatedBy.HasValue) Then
			paramValue = p_applicantindebted.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
		If (p_applicantindebted.CreatedOn.HasValue AndAlso p_applicantindebted.CreatedOn.Value <> DateTime.MinValue) Then
			paramValue = p_applicantindebted.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
		If (p_applicantindebted.LastModifiedBy.HasValue) Then
			paramValue = p_applicantindebted.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
		If (p_applicantindebted.LastModifiedOn.HasValue AndAlso p_applicantindebted.LastModifiedOn.Value <> DateTime.MinValue) Then
			paramValue = p_applicantindebted.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
		' Without a transaction the Database opens and owns a connection for this one call. With a
		' transaction the command joins the caller's connection, and commit or rollback stays with
		' the caller.
		Try

			If transaction Is Nothing Then
				' scope_identity() comes back as a numeric value, not an Integer, so CInt is
				' needed to narrow it into the ByRef id.
				ApplicantInDebtedId = CInt(db.ExecuteScalar(cmd))
			Else
				ApplicantInDebtedId = CInt(db.ExecuteScalar(cmd, transaction))
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only in the no-transaction case. Closing it while a
			' caller's transaction is active would end that transaction under the caller, so that
			' connection is left open.
			If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try


	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted) As Integer
		' The overloads without criteria pass Nothing. String.IsNullOrEmpty treats that as empty,
		' so the update targets the row whose ApplicantInDebtedId equals the object's key.
		Return Update(p_applicantindebted, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction) As Integer
		Return Update(p_applicantindebted, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Update(p_applicantindebted, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted, criteria As String) As Integer
		' When criteria is given, it replaces the key match entirely. Every row the criteria
		' selects receives the same values, and the object's ApplicantInDebtedId is ignored.
		Return Update(p_applicantindebted, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted, criteria As String, connectionStringName As String) As Integer
		Return Update(p_applicantindebted, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted, criteria As String, transaction As DbTransaction) As Integer
		Return Update(p_applicantindebted, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the p_ApplicantInDebted table.
	''' </summary>
	Public Shared Function Update(p_applicantindebted As p_ApplicantInDebted, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

		' Update is a partial update: only properties that hold a value appear in the SET list,
		' and all others keep their stored values.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlStatement As StringBuilder = New StringBuilder
		' A comma is written only when the builder already holds an assignment, so the list needs
		' no trailing-comma cleanup. For example, with only Amount and Remarks set, this produces
		' "Amount = @Amount, Remarks = @Remarks".
		If (p_applicantindebted.ApplicantId.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("ApplicantId = {0}", db.BuildParameterName("ApplicantId"))
		End If
		If (p_applicantindebted.BankName IsNot Nothing) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("BankName = {0}", db.BuildParameterName("BankName"))
		End If
		If (p_applicantindebted.Amount.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
		End If
		If (p_applicantindebted.LoanPurposeId.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("LoanPurposeId = {0}", db.BuildParameterName("LoanPurposeId"))
		End If
		If (p_applicantindebted.AmountPaid.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("AmountPaid = {0}", db.BuildParameterName("AmountPaid"))
		End If
		If (p_applicantindebted.Tenor.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("Tenor = {0}", db.BuildParameterName("Tenor"))
		End If
		' Unlike Insert, the date checks here test only HasValue. DateTime.MinValue still enters
		' the SET list, and the parameter step below turns it into NULL. This is the only way to
		' clear a date through Update.
		If (p_applicantindebted.ApprovalDate.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("ApprovalDate = {0}", db.BuildParameterName("ApprovalDate"))
		End If
		If (p_applicantindebted.RepaymentDate.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("RepaymentDate = {0}", db.BuildParameterName("RepaymentDate"))
		End If
		If (p_applicantindebted.ExpiryDate.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("ExpiryDate = {0}", db.BuildParameterName("ExpiryDate"))
		End If
		' Strings have no sentinel. A Nothing string is left out of the SET list, an empty string
		' overwrites the stored value, and a string column can never be set to NULL through this
		' method.
		If (p_applicantindebted.SecurityDetails IsNot Nothing) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("SecurityDetails = {0}", db.BuildParameterName("SecurityDetails"))
		End If
		If (p_applicantindebted.Remarks IsNot Nothing) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If
		If (p_applicantindebted.CreatedBy.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If (p_applicantindebted.CreatedOn.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If (p_applicantindebted.LastModifiedBy.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If (p_applicantindebted.LastModifiedOn.HasValue) Then
			If (Not String.IsNullOrEmpty(sqlStatement.ToString)) Then
				sqlStatement.Append(", ")
			End If
			sqlStatement.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' With no property set, no SQL is run and 0 is returned, the same count as a key that
		' matches no row. ApplicantInDebtedId is never in the SET list, so an object holding only
		' its key also returns 0 here.
		If sqlStatement.Length = 0 Then
			Return 0
		End If

		' The choice between key and criteria made here is made again before the key parameter is
		' added. Both checks must stay identical, or the statement and its parameters will
		' disagree.
		If String.IsNullOrEmpty(criteria) Then
			sqlStatement.AppendFormat("  where  ApplicantInDebtedId = {0}", db.BuildParameterName("ApplicantInDebtedId"))
		Else
			sqlStatement.AppendFormat(" where {0}", criteria)
		End If
		' The UPDATE prefix is inserted last, so the emptiness checks above see only the
		' assignment list. Inserting it first would make the first assignment start with a stray
		' comma.
		sqlStatement.Insert(0, "update p_ApplicantInDebted set ")
		cmd = db.GetSqlStringCommand(sqlStatement.ToString)

		' This block must add exactly the parameters whose placeholders were written above, using
		' the same conditions in the same pairs. An extra or missing parameter makes the command
		' fail at execution. Int32.MinValue acts as the request to store NULL, for example Tenor =
		' Int32.MinValue produces "Tenor = @Tenor" bound to DBNull.
		If (p_applicantindebted.ApplicantId.HasValue) Then
			If (p_applicantindebted.ApplicantId.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, p_applicantindebted.ApplicantId)
			End If
		End If
		If (p_applicantindebted.BankName IsNot Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("BankName"), DbType.String, p_applicantindebted.BankName)
		End If
		If (p_applicantindebted.Amount.HasValue) Then
			If (p_applicantindebted.Amount.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Int32, p_applicantindebted.Amount)
			End If
		End If
		If (p_applicantindebted.LoanPurposeId.HasValue) Then
			If (p_applicantindebted.LoanPurposeId.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, p_applicantindebted.LoanPurposeId)
			End If
		End If
		If (p_applicantindebted.AmountPaid.HasValue) Then
			If (p_applicantindebted.AmountPaid.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("AmountPaid"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AmountPaid"), DbType.Int32, p_applicantindebted.AmountPaid)
			End If
		End If
		If (p_applicantindebted.Tenor.HasValue) Then
			If (p_applicantindebted.Tenor.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("Tenor"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("Tenor"), DbType.Int32, p_applicantindebted.Tenor)
			End If
		End If
		' DateTime.MinValue is the request to store NULL for each date column, matching the
		' sentinel that Insert uses.
		If (p_applicantindebted.ApprovalDate.HasValue) Then
			If (p_applicantindebted.ApprovalDate.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("ApprovalDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ApprovalDate"), DbType.DateTime, p_applicantindebted.ApprovalDate)
			End If
		End If
		If (p_applicantindebted.RepaymentDate.HasValue) Then
			If (p_applicantindebted.RepaymentDate.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("RepaymentDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("RepaymentDate"), DbType.DateTime, p_applicantindebted.RepaymentDate)
			End If
		End If
		If (p_applicantindebted.ExpiryDate.HasValue) Then
			If (p_applicantindebted.ExpiryDate.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), DbType.DateTime, p_applicantindebted.ExpiryDate)
			End If
		End If
		If (p_applicantindebted.SecurityDetails IsNot Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("SecurityDetails"), DbType.String, p_applicantindebted.SecurityDetails)
		End If
		If (p_applicantindebted.Remarks IsNot Nothing) Then
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_applicantindebted.Remarks)
		End If
		If (p_applicantindebted.CreatedBy.HasValue) Then
			If (p_applicantindebted.CreatedBy.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_applicantindebted.CreatedBy)
			End If
		End If
		If (p_applicantindebted.CreatedOn.HasValue) Then
			If (p_applicantindebted.CreatedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_applicantindebted.CreatedOn)
			End If
		End If
		If (p_applicantindebted.LastModifiedBy.HasValue) Then
			If (p_applicantindebted.LastModifiedBy.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_applicantindebted.LastModifiedBy)
			End If
		End If
		If (p_applicantindebted.LastModifiedOn.HasValue) Then
			If (p_applicantindebted.LastModifiedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_applicantindebted.LastModifiedOn)
			End If
		End If

		' The key parameter is added only when the WHERE clause uses the key placeholder. When
		' criteria is given, the object's ApplicantInDebtedId is never read.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("ApplicantInDebtedId"), DbType.Int32, p_applicantindebted.ApplicantInDebtedId)
		End If

		Dim results As Integer
		Try

			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows affected. That count is passed back
				' unchanged, so 0 means no row matched.
				results = db.ExecuteNonQuery(cmd)
			Else
				results = db.ExecuteNonQuery(cmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule as in Insert: only a connection this method opened for itself is
			' closed.
			If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
		Return results

	End Function

#End Region

#Region "Delete Methods"


#Region "Deleting By Object"


	''' <summary>
	''' Deletes a record from the p_ApplicantInDebted table by its primary key.
	''' </summary>
	Public Shared Function Delete(p_applicantindebted As p_ApplicantInDebted) As Integer
		' Passes Nothing for criteria, so the full Delete matches on the object's
		' ApplicantInDebtedId alone and removes at most the row with that key.
		Return Delete(p_applicantindebted, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the p_ApplicantInDebted table by its primary key.
	''' </summary>
	Public Shared Function Delete(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction) As Integer
		Return Delete(p_applicantindebted, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the p_ApplicantInDebted table by its primary key.
	''' </summary>
	Public Shared Function Delete(p_applicantindebted As p_ApplicantInDebted, transaction As DbTransaction, connectionStringName As String) As Integer
		Return Delete(p_applicantindebted, Nothing, transaction, connectionStringName)
	End Function

#End Region

#Region "Deleting By Criteria"


	''' <summary>
	''' Deletes the records of the p_ApplicantInDebted table that match the criteria.
	''' </summary>
	Public Shared Function Delete(criteria As String) As Integer
		' These overloads pass Nothing for the object. Criteria must therefore be non-empty,
		' because an empty value takes the key path, which reads ApplicantInDebtedId from the
		' missing object.
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes the records of the p_ApplicantInDebted table that match the criteria.
	''' </summary>
	Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Deletes the records of the p_ApplicantInDebted table that match the criteria.
	''' </summary>
	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function


#End Region

	''' <summary>
	''' Deletes records from the p_ApplicantInDebted table by primary key or by criteria.
	''' </summary>		
	Public Shared Function Delete(p_applicantindebted As p_ApplicantInDebted, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim results As Integer
		Dim sqlStatement As StringBuilder = New StringBuilder
		' The criteria string becomes the WHERE clause word for word. Any text that is valid SQL
		' there decides which rows are deleted, and a criteria matching every row empties the
		' table.
		sqlStatement.AppendFormat("delete from p_ApplicantInDebted")
		If String.IsNullOrEmpty(criteria) Then
			sqlStatement.AppendFormat(" where ApplicantInDebtedId =  {0}", db.BuildParameterName("ApplicantInDebtedId"))
		Else
			sqlStatement.AppendFormat(" where {0}", criteria)
		End If
		cmd = db.GetSqlStringCommand(sqlStatement.ToString)
		' This repeats the key-or-criteria test above so that the key parameter exists exactly
		' when its placeholder does.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("ApplicantInDebtedId"), DbType.Int32, p_applicantindebted.ApplicantInDebtedId)
		End If

		Try
			If transaction Is Nothing Then
				' Returns the number of rows deleted. On the key path this is 1 or 0.
				results = db.ExecuteNonQuery(cmd)
			Else
				results = db.ExecuteNonQuery(cmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
		Return results
	End Function

#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' Retrieves a list of p_ApplicantInDebted objects from the database
	''' </summary>
	Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_ApplicantInDebted)
		' The criteria is appended as a raw WHERE clause. Nothing or an empty string returns every
		' row of the table.
		Dim sql As String = "select * from p_ApplicantInDebted"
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


			' The reader is read to the end inside BuildList before the Finally block runs, so the
			' returned list holds detached objects that stay valid after the reader closes.
			dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			' Closing the reader here also happens when BuildList throws partway through, so a
			' failed read does not leave the reader open.
			If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves a list of p_ApplicantInDebted objects from the database
	''' </summary>
	Public Shared Function Retrieve() As List(Of p_ApplicantInDebted)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieves a list of p_ApplicantInDebted objects from the database
	''' </summary>
	Public Shared Function Retrieve(criteria As String) As List(Of p_ApplicantInDebted)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Retrieves a single object from the p_ApplicantInDebted table based on the primary key value.
	''' </summary>
	Public Shared Function RetrieveByKey(applicantindebtedid As Integer, connectionStringName As String) As p_ApplicantInDebted
		' The integer key is formatted into the criteria text, for example 42 becomes
		' "ApplicantInDebtedId = 42". The result is the first row found, or Nothing when the list
		' is empty.
		Dim list As List(Of p_ApplicantInDebted) = Retrieve(String.Format("ApplicantInDebtedId = {0}", applicantindebtedid), connectionStringName)
		If list.Count = 0 Then
			Return Nothing
		End If
		Return list(0)
	End Function

	''' <summary>
	''' Retrieves a single object from the p_ApplicantInDebted table based on the primary key value.
	''' </summary>
	Public Shared Function RetrieveByKey(applicantindebtedid As Integer) As p_ApplicantInDebted
		Return RetrieveByKey(applicantindebtedid, String.Empty)
	End Function


#Region "BuildList method"

	''' <summary>
	''' Columns are looked up by name, so the select * in Retrieve must return every column listed
	''' here, or the indexer throws. A DBNull column leaves that property at the value set by the
	''' constructor.
	''' </summary>
	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of p_ApplicantInDebted)
		Dim p_applicantindebtedList As List(Of p_ApplicantInDebted) = New List(Of p_ApplicantInDebted)
		While dataReader.Read
			Dim p_applicantindebted As p_ApplicantInDebted = New p_ApplicantInDebted()
			If Not IsDBNull(dataReader("ApplicantInDebtedId")) Then
				p_applicantindebted.ApplicantInDebtedId = CInt(dataReader("ApplicantInDebtedId"))
			End If
			If Not IsDBNull(dataReader("ApplicantId")) Then
				p_applicantindebted.ApplicantId = CInt(dataReader("ApplicantId"))
			End If
			If Not IsDBNull(dataReader("BankName")) Then
				p_applicantindebted.BankName = CStr(dataReader("BankName"))
			End If
			If Not IsDBNull(dataReader("Amount")) Then
				p_applicantindebted.Amount = CInt(dataReader("Amount"))
			End If
			If Not IsDBNull(dataReader("LoanPurposeId")) Then
				p_applicantindebted.LoanPurposeId = CInt(dataReader("LoanPurposeId"))
			End If
			If Not IsDBNull(dataReader("AmountPaid")) Then
				p_applicantindebted.AmountPaid = CInt(dataReader("AmountPaid"))
			End If
			If Not IsDBNull(dataReader("Tenor")) Then
				p_applicantindebted.Tenor = CInt(dataReader("Tenor"))
			End If
			If Not IsDBNull(dataReader("ApprovalDate")) Then
				' CDate converts the datetime value read from the reader. Dates stored as NULL
				' remain unset, so Insert's NULL-for-MinValue round-trips as no value.
				p_applicantindebted.ApprovalDate = CDate(dataReader("ApprovalDate"))
			End If
			If Not IsDBNull(dataReader("RepaymentDate")) Then
				p_applicantindebted.RepaymentDate = CDate(dataReader("RepaymentDate"))
			End If
			If Not IsDBNull(dataReader("ExpiryDate")) Then
				p_applicantindebted.ExpiryDate = CDate(dataReader("ExpiryDate"))
			End If
			If Not IsDBNull(dataReader("SecurityDetails")) Then
				p_applicantindebted.SecurityDetails = CStr(dataReader("SecurityDetails"))
			End If
			If Not IsDBNull(dataReader("Remarks")) Then
				p_applicantindebted.Remarks = CStr(dataReader("Remarks"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				p_applicantindebted.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				p_applicantindebted.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				p_applicantindebted.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				p_applicantindebted.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If

			p_applicantindebtedList.Add(p_applicantindebted)
		End While


		Return p_applicantindebtedList
	End Function

	''' <summary>
	''' Copies each DataTable row into a new object by reflection, matching each public property of
	''' p_ApplicantInDebted to a column of the same name. A missing column makes dr(name) throw, and
	''' a column whose type cannot be assigned to the property makes SetValue throw.
	''' </summary>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_ApplicantInDebted)

		' Zero rows return Nothing, not an empty list, so callers must check for Nothing before
		' using the result.
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim p_applicantindebtedList As List(Of p_ApplicantInDebted) = New List(Of p_ApplicantInDebted)

		' This first instance is used only to read the property list once. Every row gets its own
		' fresh object from inside the loop.
		Dim p_applicantindebted As p_ApplicantInDebted = New p_ApplicantInDebted()
		Dim properties = p_applicantindebted.GetType().GetProperties()
		Dim dr As DataRow
		For count = 0 To dt.Rows.Count - 1
			dr = dt.Rows(count)

			p_applicantindebted = New p_ApplicantInDebted()
			For Each [property] In properties
				' A DBNull cell sets the property to Nothing, which gives nullable properties no
				' value and strings a Nothing reference.
				If dr([property].Name) Is DBNull.Value Then
					[property].SetValue(p_applicantindebted, Nothing, Nothing)
				Else
					[property].SetValue(p_applicantindebted, dr([property].Name), Nothing)
				End If
			Next
			p_applicantindebtedList.Add(p_applicantindebted)
		Next

		p_applicantindebted = Nothing
		properties = Nothing
		Return p_applicantindebtedList
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property, read from the first element's
	''' runtime type, and one row per list element. Every element is therefore read with the first
	''' element's property list. An empty list returns Nothing.
	''' </summary>
	Public Shared Function ToDataTable(p_applicantindebtedList As List(Of p_ApplicantInDebted)) As DataTable

		If p_applicantindebtedList.Count = 0 Then
			Return Nothing
		End If

		Dim properties = p_applicantindebtedList(0).GetType().GetProperties()
		Dim dt = New DataTable
		Dim dr As DataRow

		Dim count As Integer = 0
		Do While count < properties.Length
			Dim [property] = properties(count)
			' DataColumn cannot use a Nullable type, so generic property types are unwrapped from
			' their type name. For example, "System.Nullable`1[System.Int32]" is cut from "[" to
			' "[System.Int32]", the brackets are removed to give "System.Int32", and that name is
			' resolved with Type.GetType without throwing and ignoring case.
			If [property].PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
			End If
			count += 1
		Loop

		count = 0
		Do While count < p_applicantindebtedList.Count
			Dim temp = p_applicantindebtedList(count)
			dr = dt.NewRow()
			Dim innercount As Integer = 0
			Do While innercount < properties.Length
				Dim [property] = properties(innercount)
				' Properties that return Nothing are written as DBNull, the reverse of the mapping
				' in ToListOfObjects, so a table made here can be read back by that method.
				If [property].GetValue(temp, Nothing) Is Nothing Then
					dr([property].Name) = DBNull.Value
				Else
					dr([property].Name) = [property].GetValue(temp, Nothing)
				End If
				innercount += 1
			Loop
			' The row is added only after all its cells are filled.
			dt.Rows.Add(dr)
			count += 1
		Loop

		dr = Nothing
		properties = Nothing
		Return dt
	End Function

#End Region

#End Region

End Class
End Namespace
