Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Shared-only data access for the b_DailyAgentDepositAccountDetail table. Each public overload
''' funnels into one full Insert, Update or Delete worker, or into Retrieve. Each of these picks a
''' Database, builds SQL text, binds parameters and runs the command, either on its own connection
''' or on the caller's transaction. The class keeps no state between calls.
''' </summary>
Public Class b_DailyAgentDepositAccountDetailDalc

#Region "Insert Methods"

	''' <summary>
	''' Passes the literal 0 as the ByRef id, so the generated key lands in a temporary and the
	''' caller never sees it. Use an overload that takes DailyAgentDepositAccountDetailId to get the
	''' new key back.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)
		Insert(b_dailyagentdepositaccountdetail, Nothing, String.Empty, 0)
	End Sub


	''' <summary>
	''' Same as the single-argument overload, but on the named connection string; the new key is
	''' discarded here too.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal connectionStringName As String)
		Insert(b_dailyagentdepositaccountdetail, Nothing, connectionStringName, 0)
	End Sub


	''' <summary>
	''' The caller's variable is forwarded ByRef, so after the call DailyAgentDepositAccountDetailId
	''' holds the key returned by scope_identity().
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByRef DailyAgentDepositAccountDetailId As Integer)
		Insert(b_dailyagentdepositaccountdetail, Nothing, String.Empty, DailyAgentDepositAccountDetailId)
	End Sub


	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal connectionStringName As String, ByRef DailyAgentDepositAccountDetailId As Integer)
		Insert(b_dailyagentdepositaccountdetail, Nothing, connectionStringName, DailyAgentDepositAccountDetailId)
	End Sub

	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction, ByRef DailyAgentDepositAccountDetailId As Integer)
		Insert(b_dailyagentdepositaccountdetail, transaction, String.Empty, DailyAgentDepositAccountDetailId)
	End Sub


	''' <summary>
	''' Like the other overloads that pass 0, this one runs inside the given transaction but
	''' discards the new key.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(b_dailyagentdepositaccountdetail, transaction, connectionStringName, 0)
	End Sub

	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction)
		Insert(b_dailyagentdepositaccountdetail, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' Worker for all Insert overloads. It writes all eleven non-key columns and returns the
	''' identity value through the ByRef argument. When a transaction is given, the command runs on
	''' that transaction's connection, and this method leaves that connection open for the caller to
	''' commit or roll back.
	''' </summary>
	Public Shared Sub Insert(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyAgentDepositAccountDetailId As Integer)

		Dim dbcmd As DbCommand
		Dim db As Database

		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. The same
		' selection is repeated in Update, Delete and Retrieve.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sbSqlQuery As New StringBuilder()

		sbSqlQuery.Append("insert into b_DailyAgentDepositAccountDetail(")
		sbSqlQuery.Append("[DailyAgentClientAccountid], [DepositDate], [DepositUnit], [InstallmentAmount], [DepositPeriod], [MaturityDate], [MaturityAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sbSqlQuery.Append(") values( ")
		' Placeholders come from BuildParameterName so their prefix fits the provider; for SQL
		' Server, "DepositDate" becomes "@DepositDate". The same calls name the parameters bound
		' below, so the text and the bindings stay matched.
		sbSqlQuery.AppendFormat("{0}", db.BuildParameterName("DailyAgentClientAccountid"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("DepositDate"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("DepositUnit"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("InstallmentAmount"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("DepositPeriod"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("MaturityDate"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("MaturityAmount"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sbSqlQuery.Append(")")

		' scope_identity() returns the identity created by this insert in the same scope, and
		' ExecuteScalar reads it as the single result. It arrives as a decimal, hence the CInt
		' conversion below.
		sbSqlQuery.Append(" select scope_identity()")

		dbcmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

		' paraValue is reused for every column. Each If/Else below overwrites it before its
		' parameter is added, so no value carries over from one column to the next.
		Dim paraValue As Object = Nothing


		If b_dailyagentdepositaccountdetail.DailyAgentClientAccountid IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.DailyAgentClientAccountid
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("DailyAgentClientAccountid"), DbType.Int32, paraValue)

		' Date columns treat both Nothing and DateTime.MinValue as "no value" and send DBNull. The
		' integer and decimal columns here only check for Nothing, so an Integer.MinValue or
		' Decimal.MinValue is inserted as is.
		If b_dailyagentdepositaccountdetail.DepositDate IsNot Nothing AndAlso b_dailyagentdepositaccountdetail.DepositDate.Value <> DateTime.MinValue Then
			paraValue = b_dailyagentdepositaccountdetail.DepositDate
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("DepositDate"), DbType.DateTime, paraValue)

		If b_dailyagentdepositaccountdetail.DepositUnit IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.DepositUnit
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("DepositUnit"), DbType.Int32, paraValue)

		If b_dailyagentdepositaccountdetail.InstallmentAmount IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.InstallmentAmount
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, paraValue)

		If b_dailyagentdepositaccountdetail.DepositPeriod IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.DepositPeriod
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("DepositPeriod"), DbType.Int32, paraValue)

		If b_dailyagentdepositaccountdetail.MaturityDate IsNot Nothing AndAlso b_dailyagentdepositaccountdetail.MaturityDate.Value <> DateTime.MinValue Then
			paraValue = b_dailyagentdepositaccountdetail.MaturityDate
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("MaturityDate"), DbType.DateTime, paraValue)

		If b_dailyagentdepositaccountdetail.MaturityAmount IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.MaturityAmount
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("MaturityAmount"), DbType.Decimal, paraValue)

		If b_dailyagentdepositaccountdetail.CreatedBy IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.CreatedBy
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paraValue)

		If b_dailyagentdepositaccountdetail.CreatedOn IsNot Nothing AndAlso b_dailyagentdepositaccountdetail.CreatedOn.Value <> DateTime.MinValue Then
			paraValue = b_dailyagentdepositaccountdetail.CreatedOn
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paraValue)

		If b_dailyagentdepositaccountdetail.LastModifiedBy IsNot Nothing Then
			paraValue = b_dailyagentdepositaccountdetail.LastModifiedBy
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paraValue)

		If b_dailyagentdepositaccountdetail.LastModifiedOn IsNot Nothing AndAlso b_dailyagentdepositaccountdetail.LastModifiedOn.Value <> DateTime.MinValue Then
			paraValue = b_dailyagentdepositaccountdetail.LastModifiedOn
		Else
			paraValue = DBNull.Value
		End If
		db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paraValue)

		Try

			' With no transaction, the Database supplies a connection just for this one command.
			If transaction Is Nothing Then
				DailyAgentDepositAccountDetailId = CInt(db.ExecuteScalar(dbcmd))
			Else
				' With a transaction, the command runs on the transaction's connection, so the
				' insert is committed or rolled back together with the caller's other work.
				DailyAgentDepositAccountDetailId = CInt(db.ExecuteScalar(dbcmd, transaction))
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' Closes the connection only when this method owns it. With a transaction, the
			' connection belongs to the caller and must stay open until it commits or rolls back.
			If transaction Is Nothing Then
				If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
					dbcmd.Connection.Close()
				End If
			End If
		End Try

	End Sub


#End Region

#Region "Update Method"


	''' <summary>
	''' Without criteria, the row is matched by the entity's DailyAgentDepositAccountDetailId.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail) As Integer
		Return Update(b_dailyagentdepositaccountdetail, Nothing, Nothing, String.Empty)
	End Function


	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction) As Integer
		Return Update(b_dailyagentdepositaccountdetail, Nothing, transaction, String.Empty)
	End Function


	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(b_dailyagentdepositaccountdetail, Nothing, transaction, connectionStringName)
	End Function


	''' <summary>
	''' A non-empty criteria replaces the key match and is appended verbatim after "where". One call
	''' can therefore write the same values into every row it matches.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal criteria As String) As Integer
		Return Update(b_dailyagentdepositaccountdetail, criteria, Nothing, String.Empty)
	End Function


	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(b_dailyagentdepositaccountdetail, criteria, Nothing, connectionStringName)
	End Function


	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(b_dailyagentdepositaccountdetail, criteria, transaction, String.Empty)
	End Function


	''' <summary>
	''' Worker for all Update overloads, performing a partial update. A property left Nothing is
	''' omitted from the SET list, so its column keeps its stored value. A property holding its
	''' type's MinValue (Integer, Decimal or DateTime) sets the column to NULL. Returns the
	''' affected-row count, or 0 without touching the database when no property is set.
	''' </summary>
	Public Shared Function Update(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim dbcmd As DbCommand
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sbSqlQuery As New StringBuilder()

		' The SET list is built first, without the leading "update ... set", and an empty buffer
		' means no comma is needed yet. Each column tested here is tested the same way in the
		' binding block below; changing one without the other would leave a placeholder without a
		' parameter, or the reverse.
		If b_dailyagentdepositaccountdetail.DailyAgentClientAccountid IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("DailyAgentClientAccountid = {0}", db.BuildParameterName("DailyAgentClientAccountid"))

		End If

		If b_dailyagentdepositaccountdetail.DepositDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("DepositDate = {0}", db.BuildParameterName("DepositDate"))

		End If

		If b_dailyagentdepositaccountdetail.DepositUnit IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("DepositUnit = {0}", db.BuildParameterName("DepositUnit"))

		End If

		If b_dailyagentdepositaccountdetail.InstallmentAmount IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("InstallmentAmount = {0}", db.BuildParameterName("InstallmentAmount"))

		End If

		If b_dailyagentdepositaccountdetail.DepositPeriod IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("DepositPeriod = {0}", db.BuildParameterName("DepositPeriod"))

		End If

		If b_dailyagentdepositaccountdetail.MaturityDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("MaturityDate = {0}", db.BuildParameterName("MaturityDate"))

		End If

		If b_dailyagentdepositaccountdetail.MaturityAmount IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("MaturityAmount = {0}", db.BuildParameterName("MaturityAmount"))

		End If

		If b_dailyagentdepositaccountdetail.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

		End If

		If b_dailyagentdepositaccountdetail.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

		End If

		If b_dailyagentdepositaccountdetail.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

		End If

		If b_dailyagentdepositaccountdetail.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
				sbSqlQuery.Append(", ")
			End If

			sbSqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

		End If

		' Example: if only DepositUnit is set, the buffer holds "DepositUnit = @DepositUnit" (SQL
		' Server naming). If nothing is set, it is empty and the method returns 0, which callers
		' cannot tell apart from "no row matched".
		If sbSqlQuery.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			' Continuing the example, the text becomes "DepositUnit = @DepositUnit  where
			' DailyAgentDepositAccountDetailId = @DailyAgentDepositAccountDetailId".
			sbSqlQuery.AppendFormat("  where  DailyAgentDepositAccountDetailId = {0}", db.BuildParameterName("DailyAgentDepositAccountDetailId"))

		Else
			sbSqlQuery.AppendFormat(" where {0}", criteria)
		End If

		' The statement head is inserted at position 0 only now, because the empty check above
		' relies on the buffer holding just the SET list.
		sbSqlQuery.Insert(0, "update b_DailyAgentDepositAccountDetail set ")

		dbcmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

		If b_dailyagentdepositaccountdetail.DailyAgentClientAccountid IsNot Nothing Then
			' Integer.MinValue marks "write NULL". Any other value, including 0, is written as is;
			' the same rule applies to each column below with its own type's MinValue.
			If b_dailyagentdepositaccountdetail.DailyAgentClientAccountid.Value = Integer.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("DailyAgentClientAccountid"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("DailyAgentClientAccountid"), DbType.Int32, b_dailyagentdepositaccountdetail.DailyAgentClientAccountid)
			End If

		End If

		If b_dailyagentdepositaccountdetail.DepositDate IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.DepositDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("DepositDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("DepositDate"), DbType.DateTime, b_dailyagentdepositaccountdetail.DepositDate)
			End If

		End If

		If b_dailyagentdepositaccountdetail.DepositUnit IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.DepositUnit.Value = Integer.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("DepositUnit"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("DepositUnit"), DbType.Int32, b_dailyagentdepositaccountdetail.DepositUnit)
			End If

		End If

		If b_dailyagentdepositaccountdetail.InstallmentAmount IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.InstallmentAmount.Value = Decimal.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("InstallmentAmount"), DbType.Decimal, b_dailyagentdepositaccountdetail.InstallmentAmount)
			End If

		End If

		If b_dailyagentdepositaccountdetail.DepositPeriod IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.DepositPeriod.Value = Integer.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("DepositPeriod"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("DepositPeriod"), DbType.Int32, b_dailyagentdepositaccountdetail.DepositPeriod)
			End If

		End If

		If b_dailyagentdepositaccountdetail.MaturityDate IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.MaturityDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("MaturityDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("MaturityDate"), DbType.DateTime, b_dailyagentdepositaccountdetail.MaturityDate)
			End If

		End If

		If b_dailyagentdepositaccountdetail.MaturityAmount IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.MaturityAmount.Value = Decimal.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("MaturityAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("MaturityAmount"), DbType.Decimal, b_dailyagentdepositaccountdetail.MaturityAmount)
			End If

		End If

		If b_dailyagentdepositaccountdetail.CreatedBy IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_dailyagentdepositaccountdetail.CreatedBy)
			End If

		End If

		If b_dailyagentdepositaccountdetail.CreatedOn IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_dailyagentdepositaccountdetail.CreatedOn)
			End If

		End If

		If b_dailyagentdepositaccountdetail.LastModifiedBy IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_dailyagentdepositaccountdetail.LastModifiedBy)
			End If

		End If

		If b_dailyagentdepositaccountdetail.LastModifiedOn IsNot Nothing Then
			If b_dailyagentdepositaccountdetail.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_dailyagentdepositaccountdetail.LastModifiedOn)
			End If

		End If

		' The key parameter is bound only when the WHERE clause above used its placeholder; with
		' criteria, the entity's key is ignored.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbcmd, db.BuildParameterName("DailyAgentDepositAccountDetailId"), DbType.Int32, b_dailyagentdepositaccountdetail.DailyAgentDepositAccountDetailId)
		End If

		' Returns the affected-row count from ExecuteNonQuery; the Finally block still runs after
		' the Return.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbcmd)
			Else
				Return db.ExecuteNonQuery(dbcmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
					dbcmd.Connection.Close()
				End If
			End If
		End Try

	End Function


#End Region

#Region "Delete Methods"


	''' <summary>
	''' Deletes the row whose key matches the entity's DailyAgentDepositAccountDetailId, using the
	''' default connection string.
	''' </summary>
	Public Shared Function Delete(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail) As Integer

		Return Delete(b_dailyagentdepositaccountdetail, Nothing, Nothing, String.Empty)

	End Function


	Public Shared Function Delete(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction) As Integer

		Return Delete(b_dailyagentdepositaccountdetail, Nothing, transaction, String.Empty)

	End Function


	Public Shared Function Delete(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(b_dailyagentdepositaccountdetail, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' The criteria-only overloads pass Nothing for the entity. They need a non-empty criteria,
	''' because the worker's key branch reads DailyAgentDepositAccountDetailId from the entity.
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
	''' Worker for all Delete overloads. It builds "delete from b_DailyAgentDepositAccountDetail
	''' where ..." from either the key placeholder or the criteria text, and returns the number of
	''' rows removed.
	''' </summary>
	Public Shared Function Delete(ByVal b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim dbcmd As DbCommand
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sbSqlQuery As New StringBuilder()
		sbSqlQuery.AppendFormat("delete from b_DailyAgentDepositAccountDetail")

		If String.IsNullOrEmpty(criteria) Then
			sbSqlQuery.AppendFormat(" where DailyAgentDepositAccountDetailId =  {0}", db.BuildParameterName("DailyAgentDepositAccountDetailId"))

		Else
			' criteria is inserted as raw SQL, so it must be a valid condition on this table's
			' columns, e.g. "DailyAgentClientAccountid = 12"; no parameters are bound for it.
			sbSqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbcmd = db.GetSqlStringCommand(sbSqlQuery.ToString())

		' This repeats the test used to choose the WHERE clause, so the key parameter exists
		' exactly when its placeholder does.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbcmd, db.BuildParameterName("DailyAgentDepositAccountDetailId"), DbType.Int32, b_dailyagentdepositaccountdetail.DailyAgentDepositAccountDetailId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbcmd)
			Else
				Return db.ExecuteNonQuery(dbcmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
					dbcmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "Retrieve Method"


	''' <summary>
	''' Returns every row matching criteria, or all rows when criteria is empty, mapped to model
	''' objects by BuildList. An empty result gives an empty list, not Nothing.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)


		Dim sbSqlQuery As New StringBuilder()
		sbSqlQuery.Append("select * from b_DailyAgentDepositAccountDetail")

		If Not String.IsNullOrEmpty(criteria) Then
			' criteria is concatenated as raw SQL text, and this path binds no parameters.
			sbSqlQuery.Append(" where " & criteria)
		End If

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim dbDataReader As DbDataReader = Nothing
		Try
			' BuildList reads the reader to the end before the Finally closes it, so the returned
			' list is complete before the reader goes away.
			dbDataReader = CType(db.ExecuteReader(CommandType.Text, sbSqlQuery.ToString()), DbDataReader)
			Return BuildList(dbDataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dbDataReader IsNot Nothing AndAlso Not dbDataReader.IsClosed Then
				dbDataReader.Close()
			End If
		End Try

	End Function



	''' <summary>
	''' Loads every row of the table through the default connection string.
	''' </summary>
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)

		Return Retrieve(String.Empty, String.Empty)

	End Function


	''' <summary>
	''' Filters with raw criteria text on the default connection string.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)

		Return Retrieve(criteria, String.Empty)

	End Function



	''' <summary>
	''' Formats the integer key into a criteria string; for example, 42 gives
	''' "DailyAgentDepositAccountDetailId = 42". Returns the first matching row, or Nothing when
	''' none exists.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal dailyagentdepositaccountdetailid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail

		Dim listB_DailyAgentDepositAccountDetail As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)
		listB_DailyAgentDepositAccountDetail = Retrieve(String.Format("DailyAgentDepositAccountDetailId = {0}", dailyagentdepositaccountdetailid), connectionStringName)

		If listB_DailyAgentDepositAccountDetail.Count = 0 Then
			Return Nothing
		End If

		' Index 0 is taken because the key is expected to match a single row; if it matched
		' several, only the first in reader order would come back.
		Return listB_DailyAgentDepositAccountDetail(0)

	End Function


	Public Shared Function RetrieveByKey(ByVal dailyagentdepositaccountdetailid As Integer) As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail
		Return RetrieveByKey(dailyagentdepositaccountdetailid, String.Empty)
	End Function


#End Region

#Region "Build List Method"

	''' <summary>
	''' Maps each reader row to a new model object by column name, so the select * result must
	''' contain all twelve named columns. A DBNull column is skipped, and that property keeps
	''' whatever a freshly constructed object holds.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)

		Dim listB_DailyAgentDepositAccountDetail As New List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)
		Dim b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail

		While dataReader.Read()

			b_dailyagentdepositaccountdetail = New Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail()

			If Not IsDBNull(dataReader("DailyAgentDepositAccountDetailId")) Then
				b_dailyagentdepositaccountdetail.DailyAgentDepositAccountDetailId = CType(dataReader("DailyAgentDepositAccountDetailId"), Integer)
			End If

			If Not IsDBNull(dataReader("DailyAgentClientAccountid")) Then
				b_dailyagentdepositaccountdetail.DailyAgentClientAccountid = CType(dataReader("DailyAgentClientAccountid"), Integer)
			End If

			If Not IsDBNull(dataReader("DepositDate")) Then
				b_dailyagentdepositaccountdetail.DepositDate = CType(dataReader("DepositDate"), DateTime)
			End If

			If Not IsDBNull(dataReader("DepositUnit")) Then
				b_dailyagentdepositaccountdetail.DepositUnit = CType(dataReader("DepositUnit"), Integer)
			End If

			If Not IsDBNull(dataReader("InstallmentAmount")) Then
				b_dailyagentdepositaccountdetail.InstallmentAmount = CType(dataReader("InstallmentAmount"), Decimal)
			End If

			If Not IsDBNull(dataReader("DepositPeriod")) Then
				b_dailyagentdepositaccountdetail.DepositPeriod = CType(dataReader("DepositPeriod"), Integer)
			End If

			If Not IsDBNull(dataReader("MaturityDate")) Then
				b_dailyagentdepositaccountdetail.MaturityDate = CType(dataReader("MaturityDate"), DateTime)
			End If

			If Not IsDBNull(dataReader("MaturityAmount")) Then
				b_dailyagentdepositaccountdetail.MaturityAmount = CType(dataReader("MaturityAmount"), Decimal)
			End If

			If Not IsDBNull(dataReader("CreatedBy")) Then
				b_dailyagentdepositaccountdetail.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			End If

			If Not IsDBNull(dataReader("CreatedOn")) Then
				b_dailyagentdepositaccountdetail.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			End If

			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				b_dailyagentdepositaccountdetail.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			End If

			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				b_dailyagentdepositaccountdetail.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If

			' Objects are added in reader order; the query has no ORDER BY, so the order is
			' whatever the database returns.
			listB_DailyAgentDepositAccountDetail.Add(b_dailyagentdepositaccountdetail)

		End While

		Return listB_DailyAgentDepositAccountDetail

	End Function

#End Region

#Region "Helper Methods"

	''' <summary>
	''' Converts a DataTable to model objects by reflection: for each row, every public property of
	''' the model is set from the column of the same name. Returns Nothing, not an empty list, when
	''' the table has no rows.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim listB_DailyAgentDepositAccountDetail As New List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)
		Dim dr As DataRow
		Dim b_dailyagentdepositaccountdetail As New Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail
		' The property list is read once from a throwaway instance and reused for every row.
		Dim pis As Reflection.PropertyInfo() = b_dailyagentdepositaccountdetail.GetType.GetProperties
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			b_dailyagentdepositaccountdetail = New Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail
			For Each pi As Reflection.PropertyInfo In pis

				' Every property needs a same-named column, since dr.Item throws for an unknown
				' column name. DBNull becomes Nothing, and other values go to SetValue
				' unconverted, so each column's type must be assignable to its property's type.
				If dr.Item(pi.Name) Is DBNull.Value Then
					pi.SetValue(b_dailyagentdepositaccountdetail, Nothing, Nothing)
				Else
					pi.SetValue(b_dailyagentdepositaccountdetail, dr.Item(pi.Name), Nothing)
				End If
			Next
			listB_DailyAgentDepositAccountDetail.Add(b_dailyagentdepositaccountdetail)
		Next
		b_dailyagentdepositaccountdetail = Nothing
		pis = Nothing
		ToListOfObjects = listB_DailyAgentDepositAccountDetail
	End Function

	''' <summary>
	''' Reverse of ToListOfObjects: builds one column per public property of the first item's type
	''' and one row per list item. An empty list gives Nothing rather than an empty table.
	''' </summary>
	Public Shared Function ToDataTable(ByVal b_dailyagentdepositaccountdetailList As List(Of Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail)) As DataTable
		If b_dailyagentdepositaccountdetailList.Count = 0 Then
			Return Nothing
		End If

		Dim pis As Reflection.PropertyInfo() = b_dailyagentdepositaccountdetailList.Item(0).GetType.GetProperties
		Dim dt As New DataTable
		For i As Integer = 0 To pis.Length - 1
			Dim pi As Reflection.PropertyInfo = pis(i)
			' DataColumn cannot use a Nullable type, so the underlying type name is cut out of the
			' type's text. For example, "System.Nullable`1[System.Int32]" becomes "System.Int32",
			' which Type.GetType then resolves without throwing and ignoring case.
			If pi.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
		Next
		Dim dr As DataRow
		For i As Integer = 0 To b_dailyagentdepositaccountdetailList.Count - 1
			Dim b_dailyagentdepositaccountdetail As Pelravia.Bank.Model.b_DailyAgentDepositAccountDetail = b_dailyagentdepositaccountdetailList.Item(i)
			dr = dt.NewRow
			For Each pi As Reflection.PropertyInfo In pis

				' A property value of Nothing is stored as DBNull, which marks a missing value in
				' a DataRow and is what ToListOfObjects turns back into Nothing.
				If pi.GetValue(b_dailyagentdepositaccountdetail, Nothing) Is Nothing Then
					dr.Item(pi.Name) = DBNull.Value
				Else
					dr.Item(pi.Name) = pi.GetValue(b_dailyagentdepositaccountdetail, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next
		pis = Nothing
		dr = Nothing
		ToDataTable = dt
	End Function


#End Region
End Class
End Namespace
