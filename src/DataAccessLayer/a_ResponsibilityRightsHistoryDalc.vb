Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Every member is Shared, so the class holds no state between calls. Each operation (Insert,
''' Update, Delete, Retrieve) has thin overloads that fill in defaults and forward to one full
''' method. That method picks the Database, builds SQL text, binds parameters and runs the command,
''' either alone or inside the caller's transaction.
''' </summary>
Public Class a_ResponsibilityRightsHistoryDalc


#Region "Insert Overloads"
	''' <summary>
	''' The new identity value is written to a local and thrown away. An empty connection name makes
	''' the full Insert use ConfigManager.ConnectionStringName.
	''' </summary>
	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
		Dim responsibilityrightshistoryId As Integer = 0
		Insert(a_responsibilityrightshistory, Nothing, String.Empty, responsibilityrightshistoryId)
	End Sub


	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal connectionStringName As String)
		Dim responsibilityrightshistoryId As Integer = 0
		Insert(a_responsibilityrightshistory, Nothing, connectionStringName, responsibilityrightshistoryId)
	End Sub


	''' <summary>
	''' The ByRef argument receives the identity value generated by the database for the inserted
	''' row.
	''' </summary>
	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByRef ResponsibilityRightsHistoryId As Integer)
		Insert(a_responsibilityrightshistory, Nothing, String.Empty, responsibilityrightshistoryId)
	End Sub


	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal connectionStringName As String, ByRef ResponsibilityRightsHistoryId As Integer)
		Insert(a_responsibilityrightshistory, Nothing, connectionStringName, responsibilityrightshistoryId)
	End Sub


	''' <summary>
	''' Passing a transaction makes the insert run on that transaction's connection, and the
	''' connection is left open for the caller.
	''' </summary>
	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction, ByRef ResponsibilityRightsHistoryId As Integer)
		Insert(a_responsibilityrightshistory, transaction, String.Empty, responsibilityrightshistoryId)
	End Sub


	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim responsibilityrightshistoryId As Integer = 0
		Insert(a_responsibilityrightshistory, transaction, connectionStringName, responsibilityrightshistoryId)
	End Sub


	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction)
		Dim responsibilityrightshistoryId As Integer = 0
		Insert(a_responsibilityrightshistory, transaction, String.Empty, responsibilityrightshistoryId)
	End Sub
#End Region

#Region "Insert"
	'Insert Method
	Public Shared Sub Insert(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ResponsibilityRightsHistoryId As Integer)
		'connectionStringName provided?
		Dim db As Database
		' A null or empty name falls back to the configured default name. Any other name is handed
		' to DatabaseFactory as it is, so it must match a configured connection string.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim value As Object
		' Seven columns are listed and ResponsibilityRightsHistoryId is not one of them, so the
		' database assigns the key itself.
		Dim sql As New StringBuilder()
		sql.Append("insert into a_ResponsibilityRightsHistory(")
		sql.Append("[ResponsibilityId], [MenuId], [IsRevoked], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
		sql.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix. For SQL Server,
		' "ResponsibilityId" becomes "@ResponsibilityId". The same call is used again when
		' binding, so each placeholder and its parameter carry the same name.
		sql.AppendFormat("{0}", db.BuildParameterName("ResponsibilityId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("MenuId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("IsRevoked"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sql.Append(")")
		' The trailing select runs in the same batch, so ExecuteScalar gets back the identity
		' created by this insert. scope_identity ignores identities created by triggers in other
		' scopes.
		sql.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(sql.ToString())

		' A Nullable with no value is sent as DBNull, so the column is stored as NULL rather than
		' skipped. The single Object variable is reused for every column.
		If a_responsibilityrightshistory.ResponsibilityId.HasValue Then
			value = a_responsibilityrightshistory.ResponsibilityId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityId"), DbType.Int32, value)

		If a_responsibilityrightshistory.MenuId.HasValue Then
			value = a_responsibilityrightshistory.MenuId
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Int32, value)

		If a_responsibilityrightshistory.IsRevoked.HasValue Then
			value = a_responsibilityrightshistory.IsRevoked
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsRevoked"), DbType.Boolean, value)

		If a_responsibilityrightshistory.CreatedBy.HasValue Then
			value = a_responsibilityrightshistory.CreatedBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

		' DateTime.MinValue is treated the same as a missing value and stored as NULL. An unset,
		' non-null date therefore never reaches the database as year 1.
		If a_responsibilityrightshistory.CreatedOn.HasValue AndAlso a_responsibilityrightshistory.CreatedOn.Value <> DateTime.MinValue Then
			value = a_responsibilityrightshistory.CreatedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

		If a_responsibilityrightshistory.LastModifyBy.HasValue Then
			value = a_responsibilityrightshistory.LastModifyBy
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, value)

		' Same rule as CreatedOn: no value, or DateTime.MinValue, is written as NULL.
		If a_responsibilityrightshistory.LastModifiedOn.HasValue AndAlso a_responsibilityrightshistory.LastModifiedOn.Value <> DateTime.MinValue Then
			value = a_responsibilityrightshistory.LastModifiedOn
		Else
			value = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

		' With no transaction, the Database object opens and uses its own connection. With a
		' transaction, the command joins that transaction's connection.
		Try
			If transaction Is Nothing Then
				' scope_identity returns a numeric value, and CInt narrows it to Integer. For
				' example, a result of 42 becomes the Integer 42 in the ByRef argument.
				ResponsibilityRightsHistoryId = CInt(db.ExecuteScalar(cmd))
			Else
				ResponsibilityRightsHistoryId = CInt(db.ExecuteScalar(cmd, transaction))
			End If
			Return
		Catch ex As Exception
			Throw ex
		Finally
			'Ensure we close the connection
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller, who must still commit or roll back on it.
				cmd.Connection.Close()
			End If
		End Try
	End Sub
	'End Insert Method
#End Region


#Region "Update Overloads"
	''' <summary>
	''' Nothing as criteria makes the full Update match the row by ResponsibilityRightsHistoryId
	''' taken from the entity.
	''' </summary>
	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory) As Integer
		Dim returnValue = Update(a_responsibilityrightshistory, Nothing, Nothing, String.Empty)
		Return returnValue
	End Function


	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction) As Integer
		Dim returnValue = Update(a_responsibilityrightshistory, Nothing, transaction, String.Empty)
		Return returnValue
	End Function


	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue = Update(a_responsibilityrightshistory, Nothing, transaction, connectionStringName)
		Return returnValue
	End Function


	''' <summary>
	''' The criteria string is placed as-is after "where", so every row it matches receives the same
	''' set of assigned columns.
	''' </summary>
	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal criteria As String) As Integer
		Dim returnValue = Update(a_responsibilityrightshistory, criteria, Nothing, String.Empty)
		Return returnValue
	End Function


	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim returnValue = Update(a_responsibilityrightshistory, criteria, Nothing, connectionStringName)
		Return returnValue
	End Function


	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim returnValue = Update(a_responsibilityrightshistory, criteria, transaction, String.Empty)
		Return returnValue
	End Function
#End Region

#Region "Update"
	'Update Method
	Public Shared Function Update(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		'connectionStringName provided?
		Dim db As Database
		' Same connection choice as in Insert: an empty name means the configured default.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		' The SET list is built only from fields that have a value. A Nullable left without a
		' value leaves its column unchanged, unlike Insert, which writes NULL for it.
		Dim sql As New StringBuilder()

		If a_responsibilityrightshistory.ResponsibilityId.HasValue Then
			' A comma goes in only once something has already been appended, so the first
			' assignment has no leading separator.
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("ResponsibilityId = {0}", db.BuildParameterName("ResponsibilityId"))
		End If
		If a_responsibilityrightshistory.MenuId.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("MenuId = {0}", db.BuildParameterName("MenuId"))
		End If
		If a_responsibilityrightshistory.IsRevoked.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("IsRevoked = {0}", db.BuildParameterName("IsRevoked"))
		End If
		If a_responsibilityrightshistory.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If a_responsibilityrightshistory.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If a_responsibilityrightshistory.LastModifyBy.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If
		If a_responsibilityrightshistory.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' When no field has a value there is nothing to set. The method returns 0 rows without
		' contacting the database.
		If sql.Length = 0 Then
			Return 0
		End If

		' With empty criteria the update targets one row by key. Otherwise the caller's condition
		' text decides which rows change.
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat("  where  ResponsibilityRightsHistoryId = {0}", db.BuildParameterName("ResponsibilityRightsHistoryId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		' The "update ... set" prefix is inserted at position 0 only after the clause is built, so
		' the emptiness check above sees just the assignments. Example: MenuId=5 and
		' IsRevoked=True with no criteria gives "update a_ResponsibilityRightsHistory set MenuId =
		' @MenuId, IsRevoked = @IsRevoked  where  ResponsibilityRightsHistoryId =
		' @ResponsibilityRightsHistoryId".
		sql.Insert(0, "update a_ResponsibilityRightsHistory set ")

		cmd = db.GetSqlStringCommand(sql.ToString())

		' Parameters are added under the same HasValue tests as the SET list, so each placeholder
		' gets exactly one parameter. Integer.MinValue works as a marker meaning "write NULL",
		' because a Nullable with no value already means "leave unchanged".
		If a_responsibilityrightshistory.ResponsibilityId.HasValue Then
			If a_responsibilityrightshistory.ResponsibilityId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityId"), DbType.Int32, a_responsibilityrightshistory.ResponsibilityId)
			End If
		End If
		If a_responsibilityrightshistory.MenuId.HasValue Then
			If a_responsibilityrightshistory.MenuId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("MenuId"), DbType.Int32, a_responsibilityrightshistory.MenuId)
			End If
		End If
		' IsRevoked has no marker value, so this method can set it to True or False but never back
		' to NULL.
		If a_responsibilityrightshistory.IsRevoked.HasValue Then
			db.AddInParameter(cmd, db.BuildParameterName("IsRevoked"), DbType.Boolean, a_responsibilityrightshistory.IsRevoked)
		End If
		If a_responsibilityrightshistory.CreatedBy.HasValue Then
			If a_responsibilityrightshistory.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, a_responsibilityrightshistory.CreatedBy)
			End If
		End If
		If a_responsibilityrightshistory.CreatedOn.HasValue Then
			' DateTime.MinValue is the marker for writing NULL to the date column, matching how
			' Insert treats that value.
			If DateTime.Compare(a_responsibilityrightshistory.CreatedOn.Value, DateTime.MinValue) = 0 Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_responsibilityrightshistory.CreatedOn)
			End If
		End If
		If a_responsibilityrightshistory.LastModifyBy.HasValue Then
			If a_responsibilityrightshistory.LastModifyBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_responsibilityrightshistory.LastModifyBy)
			End If
		End If
		If a_responsibilityrightshistory.LastModifiedOn.HasValue Then
			If DateTime.Compare(a_responsibilityrightshistory.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_responsibilityrightshistory.LastModifiedOn)
			End If
		End If

		' The key parameter is bound only on the key path, where the where-clause contains its
		' placeholder. Its value comes from the entity's ResponsibilityRightsHistoryId.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityRightsHistoryId"), DbType.Int32, a_responsibilityrightshistory.ResponsibilityRightsHistoryId)
		End If

		Dim rowsAffected As Integer
		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the number of rows changed, which is 0 when the key or
				' criteria match nothing.
				rowsAffected = db.ExecuteNonQuery(cmd)
			Else
				rowsAffected = db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			'Ensure we close the connection
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				' As in Insert, the connection stays open when it belongs to the caller's
				' transaction.
				cmd.Connection.Close()
			End If
		End Try
		' The count is returned after Finally has run, so a caller can check for 0 to detect that
		' no row matched.
		Return rowsAffected
	End Function
	'End Update Method
#End Region


#Region "Delete Overloads"
	''' <summary>
	''' Entity overloads pass Nothing as criteria, so the row is deleted by the entity's
	''' ResponsibilityRightsHistoryId.
	''' </summary>
	Public Shared Function Delete(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory) As Integer
		Dim returnValue = Delete(a_responsibilityrightshistory, Nothing, Nothing, String.Empty)
		Return returnValue
	End Function


	Public Shared Function Delete(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction) As Integer
		Dim returnValue = Delete(a_responsibilityrightshistory, Nothing, transaction, String.Empty)
		Return returnValue
	End Function


	Public Shared Function Delete(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim returnValue = Delete(a_responsibilityrightshistory, Nothing, transaction, connectionStringName)
		Return returnValue
	End Function


	''' <summary>
	''' The entity passed on is Nothing. The criteria must therefore be non-empty, because the key
	''' path reads the key from the entity.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Dim returnValue = Delete(Nothing, criteria, Nothing, String.Empty)
		Return returnValue
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim returnValue = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return returnValue
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim returnValue = Delete(Nothing, criteria, transaction, String.Empty)
		Return returnValue
	End Function

#End Region

#Region "Delete"
	'Delete Method
	Public Shared Function Delete(ByVal a_responsibilityrightshistory As Pelravia.Bank.Model.a_ResponsibilityRightsHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		'connectionStringName provided?
		Dim db As Database
		' Same connection choice as Insert and Update.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim rowsAffected As Integer
		Dim sql As New StringBuilder()
		sql.AppendFormat("delete from a_ResponsibilityRightsHistory")
		' Empty criteria deletes a single row by key. Otherwise every row matching the caller's
		' condition text is removed.
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where ResponsibilityRightsHistoryId =  {0}", db.BuildParameterName("ResponsibilityRightsHistoryId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			' The key is bound only when the key placeholder was written into the statement.
			db.AddInParameter(cmd, db.BuildParameterName("ResponsibilityRightsHistoryId"), DbType.Int32, a_responsibilityrightshistory.ResponsibilityRightsHistoryId)
		End If

		Try
			If transaction Is Nothing Then
				' The result is the number of rows deleted. It is 0 when nothing matched.
				rowsAffected = db.ExecuteNonQuery(cmd)
			Else
				rowsAffected = db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			'Ensure we close the connection
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				' Closed only outside a transaction, so the caller can still commit or roll back
				' the delete.
				cmd.Connection.Close()
			End If
		End Try
		Return rowsAffected
	End Function
	'End Delete Method
#End Region


#Region "Retrieve Overloads"
	''' <summary>
	''' Returns every column of the matching rows. Criteria text, when given, is added after "where"
	''' as it is; when empty, the whole table is read.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
		Dim sql As String = "select * from a_ResponsibilityRightsHistory"
		If Not String.IsNullOrEmpty(criteria) Then
			sql = sql + " where " + criteria
		End If

		'connectionStringName provided?

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dr As DbDataReader = Nothing

		Try
			' The command runs without a transaction and is executed directly from the text, so
			' there are no parameters.
			dr = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
			' Returning from inside Try still runs Finally, but only after BuildList has read
			' every row, so the list is complete before the reader closes.
			Return BuildList(dr)
		Catch ex As Exception
			Throw ex
		Finally
			'Ensure we close the connection
			If Not dr Is Nothing Then
				' The reader is closed even when BuildList throws partway through the rows.
				If Not dr.IsClosed Then dr.Close()
			End If
		End Try
	End Function


	''' <summary>
	''' Reads every row using the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
		Dim returnValue = Retrieve(String.Empty, String.Empty)
		Return returnValue
	End Function


	Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
		Dim returnValue = Retrieve(criteria, String.Empty)
		Return returnValue
	End Function


	''' <summary>
	''' The Integer key is formatted straight into the criteria: 17 becomes
	''' "ResponsibilityRightsHistoryId = 17". The method returns Nothing when no row matches, or the
	''' first row otherwise.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal responsibilityrightshistoryid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.a_ResponsibilityRightsHistory
		Dim returnValue = Retrieve(String.Format("ResponsibilityRightsHistoryId = {0}", responsibilityrightshistoryid), connectionStringName)
		If returnValue.Count = 0 Then
			Return Nothing
		Else
			Return returnValue.Item(0)
		End If
	End Function

	Public Shared Function RetrieveByKey(ByVal responsibilityrightshistoryid As Integer) As Pelravia.Bank.Model.a_ResponsibilityRightsHistory
		Dim returnValue = RetrieveByKey(responsibilityrightshistoryid, String.Empty)
		Return returnValue
	End Function

#End Region


#Region "Helper Functions"
   'Populate Collection
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
        ' Each row becomes a new entity, and columns are read by name. All eight named columns
        ' must exist in the result set, or the reader's indexer throws.
        Dim a_responsibilityrightshistoryList As New List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)

        While (dataReader.Read())
            Dim a_responsibilityrightshistory As New Pelravia.Bank.Model.a_ResponsibilityRightsHistory

			' A NULL column skips its assignment, so that property keeps the default of a newly
			' created entity. Non-null values are converted with CInt, CBool or CDate.
			If Not IsDBNull(dataReader("ResponsibilityRightsHistoryId")) Then a_responsibilityrightshistory.ResponsibilityRightsHistoryId = CInt(dataReader("ResponsibilityRightsHistoryId"))
			If Not IsDBNull(dataReader("ResponsibilityId")) Then a_responsibilityrightshistory.ResponsibilityId = CInt(dataReader("ResponsibilityId"))
			If Not IsDBNull(dataReader("MenuId")) Then a_responsibilityrightshistory.MenuId = CInt(dataReader("MenuId"))
			If Not IsDBNull(dataReader("IsRevoked")) Then a_responsibilityrightshistory.IsRevoked = CBool(dataReader("IsRevoked"))
			If Not IsDBNull(dataReader("CreatedBy")) Then a_responsibilityrightshistory.CreatedBy = CInt(dataReader("CreatedBy"))
			If Not IsDBNull(dataReader("CreatedOn")) Then a_responsibilityrightshistory.CreatedOn = CDate(dataReader("CreatedOn"))
			If Not IsDBNull(dataReader("LastModifyBy")) Then a_responsibilityrightshistory.LastModifyBy = CInt(dataReader("LastModifyBy"))
			If Not IsDBNull(dataReader("LastModifiedOn")) Then a_responsibilityrightshistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

            a_responsibilityrightshistoryList.Add(a_responsibilityrightshistory)
        End While

        Return a_responsibilityrightshistoryList
    End Function

   ' Converts DataTable to List
   Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
      ' An empty table returns Nothing, not an empty list, so callers must test for Nothing.
      If (dt.Rows.Count = 0) Then
         Return Nothing
      End If
      Dim enumerable As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory) = New List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)
      
      Dim a_responsibilityrightshistory As New Pelravia.Bank.Model.a_ResponsibilityRightsHistory
      ' The property list is fetched once and reused for every row. Every public property needs a
      ' column of the same name in the table, or dr(pr.Name) throws.
      Dim props() As PropertyInfo = a_responsibilityrightshistory.GetType().GetProperties()
      For Each dr As DataRow In dt.Rows
         ' A fresh entity is made for each row. The instance created above is used only to obtain
         ' the type.
         a_responsibilityrightshistory = new Pelravia.Bank.Model.a_ResponsibilityRightsHistory()
         
         For Each pr As PropertyInfo In props
            ' DBNull becomes Nothing, which leaves a Nullable property without a value.
            If dr(pr.Name) Is DBNull.Value Then
               pr.SetValue(a_responsibilityrightshistory, Nothing, Nothing)
            Else
               ' The cell value is assigned directly through reflection, so its runtime type must
               ' be assignable to the property.
               pr.SetValue(a_responsibilityrightshistory, dr(pr.Name), Nothing)
            End If

         Next
         enumerable.Add(a_responsibilityrightshistory)
      Next
      a_responsibilityrightshistory = Nothing
      props = Nothing
      Return enumerable
   End Function
   ' Converts List to DataTable
   Public Shared Function ToDataTable(ByVal a_responsibilityrightshistoryList As List(Of Pelravia.Bank.Model.a_ResponsibilityRightsHistory)) As DataTable
      ' An empty list returns Nothing instead of an empty table.
      If (a_responsibilityrightshistoryList.Count = 0) Then
         Return Nothing
      End If
      ' Columns are derived from the runtime type of the first item, so every later item must
      ' expose the same properties.
      Dim props() As PropertyInfo = a_responsibilityrightshistoryList.Item(0).GetType().GetProperties()
      Dim table As DataTable = New DataTable

		Dim i As Integer=0
		While (i < props.Length)
			Dim [property] As PropertyInfo = props(i)
			' if type is nullable 
			If [property].PropertyType.IsGenericType Then
				' A generic property type such as Nullable is reduced to its inner type name.
				' "System.Nullable`1[System.Int32]" is cut at "[", the brackets are removed,
				' leaving "System.Int32", and that is resolved with Type.GetType without throwing
				' and ignoring case.
				table.Columns.Add(New DataColumn([property].Name, Type.[GetType](([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
			Else
				' A non-generic property type is used directly as the column type.
				table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
			End If
			i += 1
		End While

      Dim a_responsibilityrightshistory as Pelravia.Bank.Model.a_ResponsibilityRightsHistory
      Dim dr As DataRow
      For i = 0 To a_responsibilityrightshistoryList.Count - 1
         a_responsibilityrightshistory = a_responsibilityrightshistoryList.Item(i)
         dr = table.NewRow()
         For j As Integer = 0 To props.Length - 1
            Dim [property] As PropertyInfo = props(j)
            ' A property that is Nothing is stored as DBNull, so the cell reads as a database
            ' null.
            If [property].GetValue(a_responsibilityrightshistory, Nothing) Is Nothing Then
               dr([property].Name) = DBNull.Value
            Else
               ' The property is read a second time here to store the value itself.
               dr([property].Name) = [property].GetValue(a_responsibilityrightshistory, Nothing)
            End If
         Next
         ' One row is added per list item, in list order, so row i corresponds to item i.
         table.Rows.Add(dr)
      Next
      a_responsibilityrightshistory = Nothing
      dr = Nothing

      props = Nothing
      Return table
   End Function
#End Region

End Class
End Namespace
