Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Data access for the c_DisbursementSchedule table. Every member is Shared and no state is
	''' kept between calls. Each operation creates its own Database from a connection string name,
	''' builds parameterized SQL text and runs it, either alone or inside a DbTransaction the caller
	''' supplies. The short overloads only fill in defaults and forward to one full overload per
	''' operation.
	''' </summary>
	Public Class c_DisbursementScheduleDalc

		''' <summary>
		''' Overloads without a ByRef id pass a local zero. The full overload sets it to the new
		''' key, and the value is then discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule)
			Dim DisbursementScheduleId As Integer = 0
			Insert(c_disbursementschedule, Nothing, String.Empty, DisbursementScheduleId)
		End Sub

		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal connectionStringName As String)
			Dim DisbursementScheduleId As Integer = 0
			Insert(c_disbursementschedule, Nothing, connectionStringName, DisbursementScheduleId)
		End Sub

		''' <summary>
		''' The caller's variable is handed through ByRef, so after the call it holds the identity
		''' value generated for the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByRef DisbursementScheduleId As Integer)
			Insert(c_disbursementschedule, Nothing, String.Empty, DisbursementScheduleId)
		End Sub

		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal connectionStringName As String, ByRef DisbursementScheduleId As Integer)
			Insert(c_disbursementschedule, Nothing, connectionStringName, DisbursementScheduleId)
		End Sub

		''' <summary>
		''' With a transaction the insert runs on that transaction's connection, and committing or
		''' rolling back stays the caller's job.
		''' </summary>
		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction, ByRef DisbursementScheduleId As Integer)
			Insert(c_disbursementschedule, transaction, String.Empty, DisbursementScheduleId)
		End Sub

		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim DisbursementScheduleId As Integer = 0
			Insert(c_disbursementschedule, transaction, connectionStringName, DisbursementScheduleId)
		End Sub

		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction)
			Dim DisbursementScheduleId As Integer = 0
			Insert(c_disbursementschedule, transaction, String.Empty, DisbursementScheduleId)
		End Sub

		''' <summary>
		''' Full insert: writes every listed column except the key and returns the generated key
		''' through DisbursementScheduleId.
		''' </summary>
		Public Shared Sub Insert(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DisbursementScheduleId As Integer)
			Dim db As Database
			' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Any other
			' value must name a connection string the library can resolve.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			' The column list and the values list must stay in the same order. Each placeholder
			' comes from BuildParameterName, the same call used when the parameters are added
			' below, so the text and the parameters agree on whatever prefix the provider uses.
			Dim sql As New StringBuilder()
			sql.Append("insert into c_DisbursementSchedule(")
			sql.Append("[AccountId], [DisbursementType], [FromDate], [ToDate], [Amount], [TODSanctionedBy], [IsDisbursed], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Remarks]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("DisbursementType"))
			sql.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
			sql.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
			sql.AppendFormat(", {0}", db.BuildParameterName("TODSanctionedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("IsDisbursed"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sql.Append(")")
			' Appending select scope_identity() makes the batch return the identity generated by
			' this insert in this scope. SQL Server returns it as a decimal, and CInt below
			' converts it, throwing OverflowException if it exceeds the Integer range.
			sql.Append(" select scope_identity()")

			cmd = db.GetSqlStringCommand(sql.ToString())

			Dim paramValue As Object

			' The properties are nullable, and Nothing is sent as DBNull so the column is stored
			' as NULL.
			If c_disbursementschedule.AccountId IsNot Nothing Then
				paramValue = c_disbursementschedule.AccountId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

			If c_disbursementschedule.DisbursementType IsNot Nothing Then
				paramValue = c_disbursementschedule.DisbursementType
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("DisbursementType"), DbType.Boolean, paramValue)

			' Date columns also treat DateTime.MinValue as no value: a FromDate of
			' DateTime.MinValue is stored as NULL, just like Nothing. The integer, decimal and
			' boolean columns have no such sentinel in Insert. For example, an Amount of
			' Decimal.MinValue is written as that number.
			If c_disbursementschedule.FromDate IsNot Nothing AndAlso c_disbursementschedule.FromDate.Value <> DateTime.MinValue Then
				paramValue = c_disbursementschedule.FromDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, paramValue)

			If c_disbursementschedule.ToDate IsNot Nothing AndAlso c_disbursementschedule.ToDate.Value <> DateTime.MinValue Then
				paramValue = c_disbursementschedule.ToDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, paramValue)

			If c_disbursementschedule.Amount IsNot Nothing Then
				paramValue = c_disbursementschedule.Amount
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

			If c_disbursementschedule.TODSanctionedBy IsNot Nothing Then
				paramValue = c_disbursementschedule.TODSanctionedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("TODSanctionedBy"), DbType.Int32, paramValue)

			If c_disbursementschedule.IsDisbursed IsNot Nothing Then
				paramValue = c_disbursementschedule.IsDisbursed
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("IsDisbursed"), DbType.Boolean, paramValue)

			If c_disbursementschedule.CreatedBy IsNot Nothing Then
				paramValue = c_disbursementschedule.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If c_disbursementschedule.CreatedOn IsNot Nothing AndAlso c_disbursementschedule.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = c_disbursementschedule.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If c_disbursementschedule.LastModifiedBy IsNot Nothing Then
				paramValue = c_disbursementschedule.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If c_disbursementschedule.LastModifiedOn IsNot Nothing AndAlso c_disbursementschedule.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = c_disbursementschedule.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			If c_disbursementschedule.Remarks IsNot Nothing Then
				paramValue = c_disbursementschedule.Remarks
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, paramValue)

			' ExecuteScalar returns the first column of the first result, which here is the
			' scope_identity value selected after the insert.
			Try
				If transaction Is Nothing Then
					DisbursementScheduleId = CInt(db.ExecuteScalar(cmd))
				Else
					DisbursementScheduleId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller and must stay open for later commands and the
				' commit. The Nothing and Open checks keep this step from throwing if the
				' connection is absent or already closed.
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

		''' <summary>
		''' Overloads without criteria target the single row whose key equals the passed object's
		''' DisbursementScheduleId.
		''' </summary>
		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule) As Integer
			Return Update(c_disbursementschedule, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction) As Integer
			Return Update(c_disbursementschedule, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(c_disbursementschedule, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal criteria As String) As Integer
			Return Update(c_disbursementschedule, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(c_disbursementschedule, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(c_disbursementschedule, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Partial update: only properties that are not Nothing become assignments in the SET list,
		''' so a property left Nothing leaves its column unchanged. Returns the number of rows
		''' affected, or 0 without touching the database when no property is set.
		''' </summary>
		Public Shared Function Update(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			' This builder first collects the SET assignments; then the WHERE clause is appended
			' and the update prefix is inserted at the front. Example: with only Amount set and no
			' criteria, the text ends as update c_DisbursementSchedule set Amount = (Amount
			' parameter) where DisbursementScheduleId = (key parameter).
			Dim whereSql As New StringBuilder()

			If c_disbursementschedule.AccountId IsNot Nothing Then
				' A comma is added only after an earlier assignment, so the first assignment gets
				' none.
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If c_disbursementschedule.DisbursementType IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("DisbursementType = {0}", db.BuildParameterName("DisbursementType"))
			End If

			If c_disbursementschedule.FromDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
			End If

			If c_disbursementschedule.ToDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
			End If

			If c_disbursementschedule.Amount IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
			End If

			If c_disbursementschedule.TODSanctionedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("TODSanctionedBy = {0}", db.BuildParameterName("TODSanctionedBy"))
			End If

			If c_disbursementschedule.IsDisbursed IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("IsDisbursed = {0}", db.BuildParameterName("IsDisbursed"))
			End If

			If c_disbursementschedule.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If c_disbursementschedule.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If c_disbursementschedule.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If c_disbursementschedule.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If c_disbursementschedule.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If

			' No assignments means there is nothing to update. Returning here also avoids sending
			' an update with an empty SET list.
			If whereSql.Length = 0 Then
				Return 0
			End If

			' Without criteria, the key parameter limits the update to one row. With criteria, the
			' text is appended verbatim as the WHERE predicate and may match any number of rows;
			' the object's DisbursementScheduleId is then not used at all.
			If String.IsNullOrEmpty(criteria) Then
				whereSql.AppendFormat("  where  DisbursementScheduleId = {0}", db.BuildParameterName("DisbursementScheduleId"))
			Else
				whereSql.AppendFormat(" where {0}", criteria)
			End If

			whereSql.Insert(0, "update c_DisbursementSchedule set ")

			cmd = db.GetSqlStringCommand(whereSql.ToString())

			' Each parameter is added under exactly the same IsNot Nothing test as its SET
			' fragment above. When adding a column, change both blocks together, or the command
			' ends up with a placeholder that has no parameter, or the reverse.
			If c_disbursementschedule.AccountId IsNot Nothing Then
				' To set a column to NULL through Update, the caller uses a sentinel.
				' Integer.MinValue for integer columns, Decimal.MinValue for Amount and
				' DateTime.MinValue for dates are all sent as DBNull.
				If Not c_disbursementschedule.AccountId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, c_disbursementschedule.AccountId)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				End If
			End If

			' DisbursementType, IsDisbursed and Remarks have no sentinel and are sent as given, so
			' Update only ever writes non-NULL values to these columns.
			If c_disbursementschedule.DisbursementType IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("DisbursementType"), DbType.Boolean, c_disbursementschedule.DisbursementType)
			End If

			If c_disbursementschedule.FromDate IsNot Nothing Then
				If Not c_disbursementschedule.FromDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, c_disbursementschedule.FromDate)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.ToDate IsNot Nothing Then
				If Not c_disbursementschedule.ToDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, c_disbursementschedule.ToDate)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.Amount IsNot Nothing Then
				If Not c_disbursementschedule.Amount.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, c_disbursementschedule.Amount)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.TODSanctionedBy IsNot Nothing Then
				If Not c_disbursementschedule.TODSanctionedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("TODSanctionedBy"), DbType.Int32, c_disbursementschedule.TODSanctionedBy)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("TODSanctionedBy"), DbType.Int32, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.IsDisbursed IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("IsDisbursed"), DbType.Boolean, c_disbursementschedule.IsDisbursed)
			End If

			If c_disbursementschedule.CreatedBy IsNot Nothing Then
				If Not c_disbursementschedule.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, c_disbursementschedule.CreatedBy)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.CreatedOn IsNot Nothing Then
				If Not c_disbursementschedule.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_disbursementschedule.CreatedOn)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.LastModifiedBy IsNot Nothing Then
				If Not c_disbursementschedule.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_disbursementschedule.LastModifiedBy)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.LastModifiedOn IsNot Nothing Then
				If Not c_disbursementschedule.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_disbursementschedule.LastModifiedOn)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				End If
			End If

			If c_disbursementschedule.Remarks IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, c_disbursementschedule.Remarks)
			End If

			' This mirrors the WHERE choice above: the key parameter is added only when the key
			' placeholder was written.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("DisbursementScheduleId"), DbType.Int32, c_disbursementschedule.DisbursementScheduleId)
			End If

			Dim recordsAffected As Integer
			Try
				If transaction Is Nothing Then
					recordsAffected = db.ExecuteNonQuery(cmd)
				Else
					recordsAffected = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

			Return recordsAffected
		End Function

		''' <summary>
		''' Key-based overloads delete the single row whose DisbursementScheduleId matches the
		''' passed object's.
		''' </summary>
		Public Shared Function Delete(ByVal c_disbursementschedule As c_DisbursementSchedule) As Integer
			Return Delete(c_disbursementschedule, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction) As Integer
			Return Delete(c_disbursementschedule, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(c_disbursementschedule, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria-based overloads pass no object, so criteria must not be empty. With empty
		''' criteria, the full overload reads the key from a Nothing object and throws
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
		''' Returns the number of rows deleted, or 0 when nothing matched.
		''' </summary>
		Public Shared Function Delete(ByVal c_disbursementschedule As c_DisbursementSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			Dim sql As New StringBuilder
			sql.AppendFormat("delete from c_DisbursementSchedule")
			' As in Update, non-empty criteria is inserted verbatim as the WHERE predicate and can
			' delete many rows. An object is needed only when criteria is empty.
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where DisbursementScheduleId =  {0}", db.BuildParameterName("DisbursementScheduleId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			cmd = db.GetSqlStringCommand(sql.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("DisbursementScheduleId"), DbType.Int32, c_disbursementschedule.DisbursementScheduleId)
			End If

			Dim recordsAffected As Integer
			Try
				If transaction Is Nothing Then
					recordsAffected = db.ExecuteNonQuery(cmd)
				Else
					recordsAffected = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try

			Return recordsAffected
		End Function

		''' <summary>
		''' Reads all columns of the matching rows; with empty criteria, every row in the table is
		''' returned. The list is fully built before the Finally block closes the reader, so callers
		''' receive detached objects.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_DisbursementSchedule)
			Dim dataReader As DbDataReader
			Dim sql As String = "select * from c_DisbursementSchedule"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			dataReader = Nothing
			Try
				' DirectCast requires the returned reader to actually be a DbDataReader; any other
				' IDataReader throws InvalidCastException here.
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed whether BuildList succeeds or throws. It is Nothing only
				' when ExecuteReader itself failed.
				If Not dataReader Is Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of c_DisbursementSchedule)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_DisbursementSchedule)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' The integer is formatted straight into the criteria; for example, 42 gives
		''' DisbursementScheduleId = 42. Returns Nothing when no row matches, otherwise the first
		''' object in the list.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal disbursementscheduleid As Integer, ByVal connectionStringName As String) As c_DisbursementSchedule
			Dim DisbursementScheduleList As List(Of c_DisbursementSchedule) = Retrieve(String.Format("DisbursementScheduleId = {0}", disbursementscheduleid), connectionStringName)
			If DisbursementScheduleList.Count = 0 Then
				Return Nothing
			End If
			Return DisbursementScheduleList(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal disbursementscheduleid As Integer) As c_DisbursementSchedule
			Return RetrieveByKey(disbursementscheduleid, String.Empty)
		End Function

		''' <summary>
		''' Turns each reader row into a new object. Columns are read by name, so every column used
		''' here must be present in the result set, which select * provides.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_DisbursementSchedule)
			Dim returnList As New List(Of c_DisbursementSchedule)
			Dim c_disbursementschedule As c_DisbursementSchedule
			While dataReader.Read()
				c_disbursementschedule = New c_DisbursementSchedule()

				' A NULL column leaves the property at its default on the new object. DirectCast
				' needs the exact CLR type from the provider: integer columns must arrive as
				' Integer, the flags as Boolean, the amount as Decimal and dates as DateTime. A
				' column of another type, such as bigint, throws InvalidCastException.
				If Not IsDBNull(dataReader("DisbursementScheduleId")) Then
					c_disbursementschedule.DisbursementScheduleId = (DirectCast(dataReader("DisbursementScheduleId"), Integer))
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					c_disbursementschedule.AccountId = (DirectCast(dataReader("AccountId"), Integer))
				End If
				If Not IsDBNull(dataReader("DisbursementType")) Then
					c_disbursementschedule.DisbursementType = (DirectCast(dataReader("DisbursementType"), Boolean))
				End If
				If Not IsDBNull(dataReader("FromDate")) Then
					c_disbursementschedule.FromDate = (DirectCast(dataReader("FromDate"), DateTime))
				End If
				If Not IsDBNull(dataReader("ToDate")) Then
					c_disbursementschedule.ToDate = (DirectCast(dataReader("ToDate"), DateTime))
				End If
				If Not IsDBNull(dataReader("Amount")) Then
					c_disbursementschedule.Amount = (DirectCast(dataReader("Amount"), Decimal))
				End If
				If Not IsDBNull(dataReader("TODSanctionedBy")) Then
					c_disbursementschedule.TODSanctionedBy = (DirectCast(dataReader("TODSanctionedBy"), Integer))
				End If
				If Not IsDBNull(dataReader("IsDisbursed")) Then
					c_disbursementschedule.IsDisbursed = (DirectCast(dataReader("IsDisbursed"), Boolean))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					c_disbursementschedule.CreatedBy = (DirectCast(dataReader("CreatedBy"), Integer))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					c_disbursementschedule.CreatedOn = (DirectCast(dataReader("CreatedOn"), DateTime))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					c_disbursementschedule.LastModifiedBy = (DirectCast(dataReader("LastModifiedBy"), Integer))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					c_disbursementschedule.LastModifiedOn = (DirectCast(dataReader("LastModifiedOn"), DateTime))
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					c_disbursementschedule.Remarks = (DirectCast(dataReader("Remarks"), String))
				End If

				returnList.Add(c_disbursementschedule)
			End While

			Return returnList
		End Function

		''' <summary>
		''' Converts a DataTable into objects by reflection, matching each public property to the
		''' column of the same name. Returns Nothing, not an empty list, when the table has no rows.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_DisbursementSchedule)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim c_disbursementschedules As New List(Of c_DisbursementSchedule)

			Dim c_disbursementschedule As New c_DisbursementSchedule()
			' The property list is read once from a throwaway instance and reused for every row.
			Dim properties As System.Reflection.PropertyInfo() = c_disbursementschedule.[GetType]().GetProperties()

			Dim i As Integer = 0
			While i < dt.Rows.Count
				Dim row As DataRow = dt.Rows(i)

				c_disbursementschedule = New c_DisbursementSchedule()

				For Each prop As System.Reflection.PropertyInfo In properties

					' row(prop.Name) throws ArgumentException if the table has no column for a
					' property, so the table must contain a column for every public property.
					' DBNull cells set the property to Nothing.
					If row(prop.Name) Is DBNull.Value Then

						prop.SetValue(c_disbursementschedule, Nothing, Nothing)

					Else

						' The cell value is assigned without conversion, so each column's data
						' type must match the property type, or its underlying type for nullable
						' properties. For example, an Int64 column for an Integer property makes
						' SetValue throw ArgumentException.
						prop.SetValue(c_disbursementschedule, row(prop.Name), Nothing)

					End If
				Next
				c_disbursementschedules.Add(c_disbursementschedule)
				i += 1
			End While
			c_disbursementschedule = Nothing
			properties = Nothing

			Return c_disbursementschedules
		End Function

		''' <summary>
		''' The inverse of ToListOfObjects: one column per public property and one row per object.
		''' Returns Nothing for an empty list; a Nothing list throws at Count.
		''' </summary>
		Public Shared Function ToDataTable(ByVal c_disbursementscheduleList As List(Of c_DisbursementSchedule)) As DataTable
			If c_disbursementscheduleList.Count = 0 Then
				Return Nothing
			End If

			' Properties are taken from the first element's runtime type and reused for every
			' element.
			Dim properties As System.Reflection.PropertyInfo() = c_disbursementscheduleList(0).[GetType]().GetProperties()
			Dim returnTable As New DataTable()

			Dim i As Integer = 0
			While i < properties.Length
				Dim [property] As System.Reflection.PropertyInfo = properties(i)
				' DataColumn does not accept Nullable(Of T), so generic property types are
				' unwrapped by name. For example, System.Nullable`1[System.Int32] is cut at the
				' first "[" to give [System.Int32], the brackets are stripped to give
				' System.Int32, and Type.GetType resolves that without throwing and ignoring case.
				If [property].PropertyType.IsGenericType Then
					returnTable.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					returnTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i += 1
			End While

			Dim newRow As DataRow
			Dim p As Integer = 0
			While p < c_disbursementscheduleList.Count
				Dim c_disbursementschedule As c_DisbursementSchedule = c_disbursementscheduleList(p)
				newRow = returnTable.NewRow()

				Dim j As Integer = 0
				While j < properties.Length
					Dim [property] As System.Reflection.PropertyInfo = properties(j)
					' Nothing becomes DBNull so the row accepts it in value-type columns. Other
					' values are stored as the property getter returns them.
					If [property].GetValue(c_disbursementschedule, Nothing) Is Nothing Then
						newRow([property].Name) = DBNull.Value
					Else
						newRow([property].Name) = [property].GetValue(c_disbursementschedule, Nothing)
					End If
					j += 1
				End While
				' Each row is added only after all its cells are filled, so the table never holds
				' a partly filled object.
				returnTable.Rows.Add(newRow)
				p += 1
			End While
			newRow = Nothing
			properties = Nothing

			Return returnTable
		End Function

	End Class
End Namespace
