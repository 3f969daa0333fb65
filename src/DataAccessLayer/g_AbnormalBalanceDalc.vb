#Region " Namespace Imports "
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
#End Region

Namespace DataAccessLayer
Public Class g_AbnormalBalanceDalc

#Region "Create Method"

	''' <summary>
	''' Overloads that take no ByRef id pass a throwaway local to the four-argument Insert, so the
	''' new key is still read back but discarded. An empty connection name selects the configured
	''' default, and a Nothing transaction runs the command on its own connection.
	''' </summary>
	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance)
		Dim AbnormalBalanceId As Integer = 0
		Insert(g_abnormalbalance, Nothing, String.Empty, AbnormalBalanceId)
	End Sub

	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal connectionStringName As String)
		Dim AbnormalBalanceId As Integer = 0
		Insert(g_abnormalbalance, Nothing, connectionStringName, AbnormalBalanceId)
	End Sub

	''' <summary>
	''' Pass a variable ByRef here to receive the identity value of the inserted row once the call
	''' returns.
	''' </summary>
	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByRef AbnormalBalanceId As Integer)
		Insert(g_abnormalbalance, Nothing, String.Empty, AbnormalBalanceId)
	End Sub

	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal connectionStringName As String, ByRef AbnormalBalanceId As Integer)
		Insert(g_abnormalbalance, Nothing, connectionStringName, AbnormalBalanceId)
	End Sub

	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction, ByRef AbnormalBalanceId As Integer)
		Insert(g_abnormalbalance, transaction, String.Empty, AbnormalBalanceId)
	End Sub

	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim AbnormalBalanceId As Integer = 0
		Insert(g_abnormalbalance, transaction, connectionStringName, AbnormalBalanceId)
	End Sub

	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction)
		Dim AbnormalBalanceId As Integer = 0
		Insert(g_abnormalbalance, transaction, String.Empty, AbnormalBalanceId)
	End Sub

	''' <summary>
	''' Builds one parameterised INSERT for the eight data columns, binds a value or DBNull for
	''' each, and runs it with ExecuteScalar so the same round trip returns the generated key into
	''' AbnormalBalanceId. The other Insert overloads all end up here.
	''' </summary>
	Public Shared Sub Insert(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AbnormalBalanceId As Integer)

		Dim db As Database
		' Nothing or an empty name falls back to ConfigManager.ConnectionStringName. Update,
		' Delete and Retrieve choose their database the same way.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder()

		sqlQuery.Append("insert into g_AbnormalBalance(")
		' AbnormalBalanceId is left out of the column list because the database generates it. The
		' trailing scope_identity select reads it back.
		sqlQuery.Append("[OrgElementId], [AccountHeadId], [AsOnDate], [AbnormalBalance], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		' Placeholders come from BuildParameterName, so they carry the provider's prefix. The
		' names used later in AddInParameter must produce exactly the same text, or the command
		' has unbound placeholders.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AsOnDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AbnormalBalance"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

		sqlQuery.Append(")")
		' scope_identity() in the same batch returns the identity created by this insert in this
		' scope. ExecuteScalar then hands back the first column of the first row, which is that
		' value.
		sqlQuery.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		' tmpObject is reassigned in both branches before every AddInParameter, so no earlier
		' column's value carries over into the next parameter.
		Dim tmpObject As Object

		' Nothing is stored as NULL. For the integer and decimal columns, Integer.MinValue or
		' Decimal.MinValue is written as an ordinary value here, whereas Update turns those
		' sentinels into NULL.
		If g_abnormalbalance.OrgElementId IsNot Nothing Then
			tmpObject = g_abnormalbalance.OrgElementId
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, tmpObject)


		If g_abnormalbalance.AccountHeadId IsNot Nothing Then
			tmpObject = g_abnormalbalance.AccountHeadId
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, tmpObject)


		' For dates, both Nothing and DateTime.MinValue become NULL. An AsOnDate left at
		' DateTime.MinValue is therefore stored as NULL rather than as a year-1 date.
		If g_abnormalbalance.AsOnDate IsNot Nothing AndAlso g_abnormalbalance.AsOnDate.Value <> DateTime.MinValue Then
			tmpObject = g_abnormalbalance.AsOnDate
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, tmpObject)


		If g_abnormalbalance.AbnormalBalance IsNot Nothing Then
			tmpObject = g_abnormalbalance.AbnormalBalance
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AbnormalBalance"), DbType.Decimal, tmpObject)

		If g_abnormalbalance.CreatedBy IsNot Nothing Then
			tmpObject = g_abnormalbalance.CreatedBy
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObject)


		If g_abnormalbalance.CreatedOn IsNot Nothing AndAlso g_abnormalbalance.CreatedOn.Value <> DateTime.MinValue Then
			tmpObject = g_abnormalbalance.CreatedOn
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObject)


		If g_abnormalbalance.LastModifyBy IsNot Nothing Then
			tmpObject = g_abnormalbalance.LastModifyBy
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, tmpObject)


		If g_abnormalbalance.LastModifiedOn IsNot Nothing AndAlso g_abnormalbalance.LastModifiedOn.Value <> DateTime.MinValue Then
			tmpObject = g_abnormalbalance.LastModifiedOn
		Else
			tmpObject = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObject)

		Try
			If transaction Is Nothing Then
				' scope_identity() yields a numeric value, and CType narrows it to Integer. A
				' returned 1057 becomes the Integer 1057 in AbnormalBalanceId.
				AbnormalBalanceId = CType(db.ExecuteScalar(dbCommand), Integer)
			Else
				AbnormalBalanceId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when no transaction was supplied. A caller's
			' transaction still needs its connection open for later commands and for commit or
			' rollback, so the caller owns closing it.
			If transaction Is Nothing Then
				If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Sub

#End Region

#Region "Update Method"

	''' <summary>
	''' These overloads pass Nothing as criteria, which makes the core Update match the row by the
	''' entity's AbnormalBalanceId.
	''' </summary>
	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance) As Integer
		Dim affectedRows As Integer = Update(g_abnormalbalance, Nothing, Nothing, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Update(g_abnormalbalance, Nothing, transaction, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim affectedRows As Integer = Update(g_abnormalbalance, Nothing, transaction, connectionStringName)
		Return affectedRows
	End Function

	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal criteria As String) As Integer
		Dim affectedRows As Integer = Update(g_abnormalbalance, criteria, Nothing, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim affectedRows As Integer = Update(g_abnormalbalance, criteria, Nothing, connectionStringName)
		Return affectedRows
	End Function

	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Update(g_abnormalbalance, criteria, transaction, String.Empty)
		Return affectedRows
	End Function

	''' <summary>
	''' Builds an UPDATE whose SET list holds only the properties that are not Nothing. Nothing
	''' means "leave the column unchanged", a MinValue sentinel means "set it to NULL", and any
	''' other value is written. The result is the affected row count, or 0 without touching the
	''' database when nothing is set.
	''' </summary>
	Public Shared Function Update(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand

		Dim sqlQuery As StringBuilder = New StringBuilder()
		' At this stage the builder holds only the SET list, so an empty builder marks the first
		' assignment and each later one is prefixed with a comma.
		If g_abnormalbalance.OrgElementId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If
		If g_abnormalbalance.AccountHeadId IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If
		' Unlike Insert, a DateTime.MinValue date is still included in the SET list here. Its
		' parameter is bound to NULL below.
		If g_abnormalbalance.AsOnDate IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AsOnDate = {0}", db.BuildParameterName("AsOnDate"))
		End If
		If g_abnormalbalance.AbnormalBalance IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AbnormalBalance = {0}", db.BuildParameterName("AbnormalBalance"))
		End If
		If g_abnormalbalance.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If g_abnormalbalance.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If g_abnormalbalance.LastModifyBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
		End If
		If g_abnormalbalance.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' When all eight properties are Nothing, no statement is sent and 0 is returned.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' Non-empty criteria is appended verbatim as raw SQL in place of the key condition. In
		' that case the AbnormalBalanceId parameter is not bound, and the statement can change
		' many rows.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  AbnormalBalanceId = {0}", db.BuildParameterName("AbnormalBalanceId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		' The "update ... set" prefix is inserted only now, because the comma logic and the empty
		' check above depend on the builder starting empty.
		sqlQuery.Insert(0, "update g_AbnormalBalance set ")
		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		' Parameters are added under the same IsNot Nothing tests and with the same names as the
		' SET clauses, so each placeholder gets exactly one value. Adding a column means changing
		' both blocks.
		If g_abnormalbalance.OrgElementId IsNot Nothing Then
			' Integer.MinValue is the sentinel for NULL. OrgElementId = Integer.MinValue yields
			' "OrgElementId = <param>" bound to DBNull, which clears the column, while
			' OrgElementId = 7 binds 7.
			If g_abnormalbalance.OrgElementId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_abnormalbalance.OrgElementId)
			End If
		End If

		If g_abnormalbalance.AccountHeadId IsNot Nothing Then
			If g_abnormalbalance.AccountHeadId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_abnormalbalance.AccountHeadId)
			End If
		End If

		If g_abnormalbalance.AsOnDate IsNot Nothing Then
			If g_abnormalbalance.AsOnDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AsOnDate"), DbType.DateTime, g_abnormalbalance.AsOnDate)
			End If
		End If

		If g_abnormalbalance.AbnormalBalance IsNot Nothing Then
			' Decimal.MinValue plays the same role for AbnormalBalance: it is written as NULL, and
			' any other amount, such as 12.50, is written as given.
			If g_abnormalbalance.AbnormalBalance.Value = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AbnormalBalance"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AbnormalBalance"), DbType.Decimal, g_abnormalbalance.AbnormalBalance)
			End If
		End If

		If g_abnormalbalance.CreatedBy IsNot Nothing Then
			If g_abnormalbalance.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_abnormalbalance.CreatedBy)
			End If
		End If

		If g_abnormalbalance.CreatedOn IsNot Nothing Then
			If g_abnormalbalance.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_abnormalbalance.CreatedOn)
			End If
		End If

		If g_abnormalbalance.LastModifyBy IsNot Nothing Then
			If g_abnormalbalance.LastModifyBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, g_abnormalbalance.LastModifyBy)
			End If
		End If

		If g_abnormalbalance.LastModifiedOn IsNot Nothing Then
			If g_abnormalbalance.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_abnormalbalance.LastModifiedOn)
			End If
		End If

		' The key is bound only on the key path, matching the WHERE clause that was chosen when
		' criteria was empty.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("AbnormalBalanceId"), DbType.Int32, g_abnormalbalance.AbnormalBalanceId)
		End If
		Dim affectedRows As Integer

		Try
			' ExecuteNonQuery reports how many rows the UPDATE touched. It is 0 when no row has
			' the given key or none matches the criteria.
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(dbCommand)
			Else
				affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
		Return affectedRows

	End Function

#End Region

#Region "Delete Method"

	''' <summary>
	''' Entity overloads delete by the entity's AbnormalBalanceId. The criteria overloads below pass
	''' Nothing for the entity and rely on the criteria text instead.
	''' </summary>
	Public Shared Function Delete(ByVal g_abnormalbalance As g_AbnormalBalance) As Integer
		Dim affectedRows As Integer = Delete(g_abnormalbalance, Nothing, Nothing, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Delete(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Delete(g_abnormalbalance, Nothing, transaction, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Delete(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim affectedRows As Integer = Delete(g_abnormalbalance, Nothing, transaction, connectionStringName)
		Return affectedRows
	End Function

	Public Shared Function Delete(ByVal criteria As String) As Integer
		Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return affectedRows
	End Function

	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return affectedRows
	End Function

	''' <summary>
	''' Builds a DELETE filtered either by the entity's key or by raw criteria text appended
	''' verbatim. With empty criteria the key is read from g_abnormalbalance, so that argument must
	''' not be Nothing on that path.
	''' </summary>
	Public Shared Function Delete(ByVal g_abnormalbalance As g_AbnormalBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand

		Dim sqlQuery As StringBuilder = New StringBuilder()
		sqlQuery.AppendFormat("delete from g_AbnormalBalance")

		' With empty criteria and an entity whose id is 15, the command is "delete from
		' g_AbnormalBalance where AbnormalBalanceId =  <param>" with the parameter bound to 15.
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where AbnormalBalanceId =  {0}", db.BuildParameterName("AbnormalBalanceId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("AbnormalBalanceId"), DbType.Int32, g_abnormalbalance.AbnormalBalanceId)
		End If
		Dim affectedRows As Integer

		Try
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(dbCommand)
			Else
				affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
		Return affectedRows

	End Function

#End Region

#Region "Retrieve Method"

	''' <summary>
	''' Selects every column of g_AbnormalBalance, adding " where " plus the criteria text unchanged
	''' when criteria is given. Empty criteria returns all rows, and no match gives an empty list
	''' rather than Nothing.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_AbnormalBalance)
		Dim sqlQuery As String = "select * from g_AbnormalBalance"

		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
			' BuildList runs inside the Try, so the reader is fully consumed before Finally closes
			' it. The returned list holds finished objects and no longer depends on the reader.
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' The reader is closed even when reading or mapping throws, as long as ExecuteReader
			' itself returned one.
			If dataReader IsNot Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try

	End Function

	Public Shared Function Retrieve() As List(Of g_AbnormalBalance)
		Dim g_abnormalbalanceList As List(Of g_AbnormalBalance) = Retrieve(String.Empty, String.Empty)
		Return g_abnormalbalanceList
	End Function

	Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_AbnormalBalance)
		Dim g_abnormalbalanceList As List(Of g_AbnormalBalance) = Retrieve(criteria, String.Empty)
		Return g_abnormalbalanceList
	End Function

#End Region

#Region "RetrieveByKey Method"

	''' <summary>
	''' Formats the integer key into a criteria string and reuses Retrieve. Key 42 gives "select *
	''' from g_AbnormalBalance where AbnormalBalanceId = 42". Returns Nothing when no row matches
	''' and the first row when several do.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal abnormalbalanceid As Integer, ByVal connectionStringName As String) As g_AbnormalBalance
		Dim g_abnormalbalanceList As List(Of g_AbnormalBalance) = Retrieve(String.Format("AbnormalBalanceId = {0}", abnormalbalanceid), connectionStringName)
		If g_abnormalbalanceList.Count = 0 Then
			Return Nothing
		End If
		Return g_abnormalbalanceList(0)

	End Function

	Public Shared Function RetrieveByKey(ByVal abnormalbalanceid As Integer) As g_AbnormalBalance
		Dim g_abnormalbalance As g_AbnormalBalance = RetrieveByKey(abnormalbalanceid, String.Empty)
		Return g_abnormalbalance
	End Function

#End Region

#Region "BuildList Method"

	''' <summary>
	''' Maps each reader row to a new g_AbnormalBalance by column name, so the result set must
	''' contain all nine named columns. A DBNull column leaves that property as the new instance has
	''' it. Each row yields a new instance.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_AbnormalBalance)
		Dim g_abnormalbalanceList As New List(Of g_AbnormalBalance)
		Dim g_abnormalbalance As g_AbnormalBalance
		While dataReader.Read()
			g_abnormalbalance = New g_AbnormalBalance()
			If Not IsDBNull(dataReader("AbnormalBalanceId")) Then
				g_abnormalbalance.AbnormalBalanceId = CType(dataReader("AbnormalBalanceId"), Integer)
			End If
			If Not IsDBNull(dataReader("OrgElementId")) Then
				g_abnormalbalance.OrgElementId = CType(dataReader("OrgElementId"), Integer)
			End If
			If Not IsDBNull(dataReader("AccountHeadId")) Then
				g_abnormalbalance.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
			End If
			If Not IsDBNull(dataReader("AsOnDate")) Then
				g_abnormalbalance.AsOnDate = CType(dataReader("AsOnDate"), DateTime)
			End If
			If Not IsDBNull(dataReader("AbnormalBalance")) Then
				g_abnormalbalance.AbnormalBalance = CType(dataReader("AbnormalBalance"), Decimal)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				g_abnormalbalance.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				g_abnormalbalance.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			End If
			If Not IsDBNull(dataReader("LastModifyBy")) Then
				g_abnormalbalance.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				g_abnormalbalance.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If
			g_abnormalbalanceList.Add(g_abnormalbalance)
		End While
		Return g_abnormalbalanceList
	End Function

#End Region

#Region "ToListOfObjects"
	''' <summary>
	''' Copies each DataTable row into a new g_AbnormalBalance by reflection, matching every public
	''' property to the column of the same name. A table with zero rows returns Nothing rather than
	''' an empty list, so callers must check for it.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_AbnormalBalance)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim objg_AbnormalBalances As List(Of g_AbnormalBalance) = New List(Of g_AbnormalBalance)()
		' This first instance only supplies the property list; each row below gets its own new
		' instance.
		Dim objg_AbnormalBalance As g_AbnormalBalance = New g_AbnormalBalance()
		Dim objProps As System.Reflection.PropertyInfo() = objg_AbnormalBalance.[GetType]().GetProperties()
		Dim dataRow As DataRow

		For i As Integer = 0 To dt.Rows.Count - 1
			dataRow = dt.Rows(i)
			objg_AbnormalBalance = New g_AbnormalBalance()
			' Every property needs a column of that name in the table, and the column's value must
			' be assignable to the property type. SetValue does no conversion.
			For Each pi As System.Reflection.PropertyInfo In objProps
				' DBNull becomes Nothing, which leaves a Nullable property without a value.
				If dataRow(pi.Name) Is DBNull.Value Then
					pi.SetValue(objg_AbnormalBalance, Nothing, Nothing)
				Else
					pi.SetValue(objg_AbnormalBalance, dataRow(pi.Name), Nothing)
				End If
			Next
			objg_AbnormalBalances.Add(objg_AbnormalBalance)
		Next
		objg_AbnormalBalance = Nothing
		objProps = Nothing
		Return objg_AbnormalBalances
	End Function

	''' <summary>
	''' Builds a DataTable with one column per public property of the first element's runtime type,
	''' then one row per list element. An empty list returns Nothing.
	''' </summary>
	Public Shared Function ToDataTable(ByVal g_abnormalbalanceList As List(Of g_AbnormalBalance)) As DataTable
		If g_abnormalbalanceList.Count = 0 Then
			Return Nothing
		End If
		Dim objProps As System.Reflection.PropertyInfo() = g_abnormalbalanceList(0).[GetType]().GetProperties()
		Dim myDataTable As DataTable = New DataTable()
		For Each pi As System.Reflection.PropertyInfo In objProps
			' DataColumn cannot take Nullable(Of T), so a generic property type is unwrapped
			' through its type name. For example, "System.Nullable`1[System.Int32]" is cut from
			' "[" to give "[System.Int32]", the brackets are stripped to give "System.Int32", and
			' Type.GetType resolves it without throwing and ignoring case.
			If (pi.PropertyType.IsGenericType) Then
				myDataTable.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				myDataTable.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
		Next
		Dim dataRow As DataRow
		Dim g_abnormalbalance As g_AbnormalBalance
		For Each g_abnormalbalance In g_abnormalbalanceList
			dataRow = myDataTable.NewRow()
			For Each pi As System.Reflection.PropertyInfo In objProps
				' A property value of Nothing, including a Nullable with no value, is stored as
				' DBNull so the column accepts it.
				If pi.GetValue(g_abnormalbalance, Nothing) Is Nothing Then
					dataRow(pi.Name) = DBNull.Value
				Else
					dataRow(pi.Name) = pi.GetValue(g_abnormalbalance, Nothing)
				End If
			Next
			myDataTable.Rows.Add(dataRow)
		Next
		dataRow = Nothing
		objProps = Nothing
		Return myDataTable
	End Function
#End Region

End Class
End Namespace
