#Region "Namespace"
Option Strict On
Option Explicit On
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer


	''' <summary>
	''' This class is used for inserting, updating, deleting and retrieving the data from the database table
	''' </summary>
	Public Class rp_GroupMappwithCalculateBalanceDalc
#Region "Methods"

#Region "Insert Overloads"
		''' <summary>
		''' Maps rp_GroupMappwithCalculateBalance objects to and from the
		''' rp_GroupMappwithCalculateBalance table. It uses parameterized insert, update and delete
		''' commands and text select queries, run through Enterprise Library Database objects. Each
		''' public overload passes its arguments to one full-signature Insert, Update, Delete or
		''' Retrieve, which resolves the connection name and falls back to
		''' ConfigManager.ConnectionStringName when that name is empty. When a DbTransaction is
		''' passed, commands run inside it and the caller keeps the connection; otherwise an open
		''' connection left on the command is closed afterwards. Retrieve feeds its reader into
		''' BuildList, while ToListOfObjects and ToDataTable convert between lists and DataTables by
		''' reflecting over the entity's public properties.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance)
			' This overload discards the generated key; use an overload with a ByRef GroupMapbalId
			' to get it back.
			Dim GroupMapbalId As Integer = 0
			' An empty connection name makes the full Insert use the default name from
			' ConfigManager.
			Insert(rp_groupmappwithcalculatebalance, Nothing, String.Empty, GroupMapbalId)
		End Sub
		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal connectionStringName As String)
			Dim GroupMapbalId As Integer = 0
			Insert(rp_groupmappwithcalculatebalance, Nothing, connectionStringName, GroupMapbalId)
		End Sub
		''' <summary>
		''' After the call, GroupMapbalId holds the identity value generated for the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByRef GroupMapbalId As Integer)
			Insert(rp_groupmappwithcalculatebalance, Nothing, String.Empty, GroupMapbalId)
		End Sub

		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal connectionStringName As String, ByRef GroupMapbalId As Integer)
			Insert(rp_groupmappwithcalculatebalance, Nothing, connectionStringName, GroupMapbalId)
		End Sub

		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction, ByRef GroupMapbalId As Integer)
			Insert(rp_groupmappwithcalculatebalance, transaction, String.Empty, GroupMapbalId)
		End Sub
		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim GroupMapbalId As Integer = 0
			Insert(rp_groupmappwithcalculatebalance, transaction, connectionStringName, GroupMapbalId)
		End Sub
		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction)
			Dim GroupMapbalId As Integer = 0
			Insert(rp_groupmappwithcalculatebalance, transaction, String.Empty, GroupMapbalId)
		End Sub


		''' <summary>
		''' This method is used to insert the records into the table rp_GroupMappwithCalculateBalance
		''' </summary>
		Public Shared Sub Insert(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GroupMapbalId As Integer)
			Dim db As Database
			' Each call creates its own Database from the factory, and this class keeps no
			' Database between calls.
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim objectValue As Object
			Dim sql As New StringBuilder

			' All seven data columns are always inserted. GroupMapbalId is left out because the
			' database generates it, and the scope_identity query below depends on that.
			sql.Append("insert into rp_GroupMappwithCalculateBalance(")
			sql.Append("[GroupId], [CalBalId], [IsAbsolute], [CreatedOn], [CreatedBy], [LastModifiedOn], [LastModifiedBy]")
			sql.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same name must be used
			' here and in AddInParameter so that each placeholder matches its value.
			sql.AppendFormat("{0}", db.BuildParameterName("GroupId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CalBalId"))
			sql.AppendFormat(", {0}", db.BuildParameterName("IsAbsolute"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sql.Append(")")
			' Running select scope_identity() in the same batch after the insert makes
			' ExecuteScalar return the identity created in this scope. For example, it returns 42
			' if the new row got key 42.
			sql.Append(" select scope_identity()")
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

			' Insert maps only Nothing to DBNull. Unlike Update, it writes marker values such as
			' Integer.MinValue or an empty DateTime as they are.
			If rp_groupmappwithcalculatebalance.GroupId IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.GroupId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, objectValue)

			If rp_groupmappwithcalculatebalance.CalBalId IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.CalBalId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CalBalId"), DbType.Int32, objectValue)

			If rp_groupmappwithcalculatebalance.IsAbsolute IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.IsAbsolute
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsAbsolute"), DbType.Boolean, objectValue)

			If rp_groupmappwithcalculatebalance.CreatedOn IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.CreatedOn
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

			If rp_groupmappwithcalculatebalance.CreatedBy IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.CreatedBy
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

			If rp_groupmappwithcalculatebalance.LastModifiedOn IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.LastModifiedOn
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

			If rp_groupmappwithcalculatebalance.LastModifiedBy IsNot Nothing Then
				objectValue = rp_groupmappwithcalculatebalance.LastModifiedBy
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

			' SQL Server returns scope_identity() as a numeric value, and CInt narrows it to
			' Integer for the ByRef key.
			Try
				' Without a transaction, the library opens and manages the connection; with one,
				' the command runs on the transaction's own connection.
				If transaction Is Nothing Then
					GroupMapbalId = CInt(db.ExecuteScalar(dbCommand))
				Else
					GroupMapbalId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given, because a caller's
				' transaction needs its connection to stay open until it commits or rolls back.
				If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub
#End Region

#Region "Update Overloads"
		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance) As Integer
			' Overloads without criteria update by key, and overloads without a connection name
			' use the configured default.
			Update = Update(rp_groupmappwithcalculatebalance, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction) As Integer
			Update = Update(rp_groupmappwithcalculatebalance, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Update = Update(rp_groupmappwithcalculatebalance, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal criteria As String) As Integer
			Update = Update(rp_groupmappwithcalculatebalance, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Update = Update(rp_groupmappwithcalculatebalance, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Update = Update(rp_groupmappwithcalculatebalance, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method is used to update the records in the table rp_GroupMappwithCalculateBalance
		''' </summary>
		Public Shared Function Update(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			' The SET list is built first and the "update ... set" prefix is inserted at the front
			' later. As a result, an empty buffer still means no column was chosen, and a comma is
			' added only between entries.
			Dim sql As New StringBuilder
			' A property left as Nothing is not part of the update, so its column keeps its
			' current value.
			If rp_groupmappwithcalculatebalance.GroupId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
			End If
			If rp_groupmappwithcalculatebalance.CalBalId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CalBalId = {0}", db.BuildParameterName("CalBalId"))
			End If
			If rp_groupmappwithcalculatebalance.IsAbsolute IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("IsAbsolute = {0}", db.BuildParameterName("IsAbsolute"))
			End If
			If rp_groupmappwithcalculatebalance.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If rp_groupmappwithcalculatebalance.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If rp_groupmappwithcalculatebalance.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If rp_groupmappwithcalculatebalance.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			' With nothing to set there is no valid command, so the method returns 0 rows affected
			' without touching the database.
			If sql.Length = 0 Then
				Return 0
			End If

			' Empty criteria targets the single row whose key equals the entity's GroupMapbalId.
			' Otherwise the criteria text is appended verbatim as the WHERE clause and may match
			' many rows or none.
			If [String].IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  GroupMapbalId = {0}", db.BuildParameterName("GroupMapbalId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' Example: GroupId = 5 and LastModifiedBy = Integer.MinValue, with all other
			' properties Nothing and no criteria, gives "update rp_GroupMappwithCalculateBalance
			' set GroupId = p, LastModifiedBy = p  where  GroupMapbalId = p", where each p is the
			' prefixed parameter name. It then binds 5, DBNull and the key.
			sql.Insert(0, "update rp_GroupMappwithCalculateBalance set ")
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

			' Parameters are added under the same conditions as the SET entries above, so each
			' placeholder gets exactly one value. Changing one condition without the other leaves
			' a placeholder unbound or a value unused.
			If rp_groupmappwithcalculatebalance.GroupId IsNot Nothing Then
				' Integer.MinValue is the marker for writing NULL, because Nothing already means
				' "leave this column unchanged".
				If rp_groupmappwithcalculatebalance.GroupId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_groupmappwithcalculatebalance.GroupId)
				End If
			End If

			If rp_groupmappwithcalculatebalance.CalBalId IsNot Nothing Then
				If rp_groupmappwithcalculatebalance.CalBalId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CalBalId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CalBalId"), DbType.Int32, rp_groupmappwithcalculatebalance.CalBalId)
				End If
			End If

			' IsAbsolute has no NULL marker, so Update can set it to True or False but never back
			' to NULL.
			If rp_groupmappwithcalculatebalance.IsAbsolute IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("IsAbsolute"), DbType.Boolean, rp_groupmappwithcalculatebalance.IsAbsolute)
			End If

			If rp_groupmappwithcalculatebalance.CreatedOn IsNot Nothing Then
				' For dates, the marker is the default DateTime value (DateTime.MinValue), which
				' is written as NULL.
				If rp_groupmappwithcalculatebalance.CreatedOn.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_groupmappwithcalculatebalance.CreatedOn)
				End If
			End If

			If rp_groupmappwithcalculatebalance.CreatedBy IsNot Nothing Then
				If rp_groupmappwithcalculatebalance.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_groupmappwithcalculatebalance.CreatedBy)
				End If
			End If

			If rp_groupmappwithcalculatebalance.LastModifiedOn IsNot Nothing Then
				If rp_groupmappwithcalculatebalance.LastModifiedOn.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_groupmappwithcalculatebalance.LastModifiedOn)
				End If
			End If

			If rp_groupmappwithcalculatebalance.LastModifiedBy IsNot Nothing Then
				If rp_groupmappwithcalculatebalance.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_groupmappwithcalculatebalance.LastModifiedBy)
				End If
			End If

			' The key parameter is bound only when the key WHERE clause was used. With criteria,
			' the entity's GroupMapbalId is ignored.
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("GroupMapbalId"), DbType.Int32, rp_groupmappwithcalculatebalance.GroupMapbalId)
			End If

			Try
				' The result is the row count that ExecuteNonQuery reports, or 0 when the WHERE
				' clause matched nothing.
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, only a connection the library opened is closed; a transaction's
				' connection stays open.
				If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "Delete Overloads"
		Public Shared Function Delete(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance) As Integer
			' Overloads that take an entity delete by its key, while overloads that take only
			' criteria pass Nothing for the entity.
			Delete = Delete(rp_groupmappwithcalculatebalance, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction) As Integer
			Delete = Delete(rp_groupmappwithcalculatebalance, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Delete = Delete(rp_groupmappwithcalculatebalance, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Delete = Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method is used to delete the records from the table rp_GroupMappwithCalculateBalance
		''' </summary>
		Public Shared Function Delete(ByVal rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sql As New StringBuilder
			' The table name is fixed and only the WHERE clause varies, so every delete is
			' filtered either by key or by the given criteria.
			sql.AppendFormat("delete from rp_GroupMappwithCalculateBalance")
			' When criteria is empty, the entity must be supplied, because its GroupMapbalId is
			' read below for the key parameter.
			If [String].IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where GroupMapbalId =  {0}", db.BuildParameterName("GroupMapbalId"))
			Else
				' Criteria is raw SQL text placed after WHERE. For example, "GroupId = 3" deletes
				' every mapping row for group 3.
				sql.AppendFormat(" where {0}", criteria)
			End If
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

			' The key parameter exists only for the key form of the WHERE clause, so it is added
			' under the same test as above.
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("GroupMapbalId"), DbType.Int32, rp_groupmappwithcalculatebalance.GroupMapbalId)
			End If

			Try
				If transaction Is Nothing Then
					' Returns the number of rows deleted, which is 0 when nothing matched.
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "Retrieve Overloads"
		''' <summary>
		''' This method is used to retrieve the records from the database
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_GroupMappwithCalculateBalance)
			' select * returns every column, which BuildList needs because it reads each column by
			' name.
			Dim sql As String = "select * from rp_GroupMappwithCalculateBalance"
			If (Not String.IsNullOrEmpty(criteria)) Then
				' Criteria is concatenated as-is; empty or Nothing criteria returns every row in
				' the table.
				sql += " where " & criteria
			End If
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try

				' The reader is read fully into a list before returning, so it can be closed in
				' Finally without losing data.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				' When no rows match, the result is an empty list rather than Nothing.
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function
		Public Shared Function Retrieve() As List(Of rp_GroupMappwithCalculateBalance)
			' Empty criteria and connection name mean all rows from the default connection.
			Dim rp_groupmappwithcalculatebalanceList As List(Of rp_GroupMappwithCalculateBalance) = Retrieve(String.Empty, String.Empty)
			Return rp_groupmappwithcalculatebalanceList
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_GroupMappwithCalculateBalance)
			Dim rp_groupmappwithcalculatebalanceList As List(Of rp_GroupMappwithCalculateBalance) = Retrieve(criteria, String.Empty)
			Return rp_groupmappwithcalculatebalanceList
		End Function


		''' <summary>
		''' This method is used to retrieve a record from the database by its key
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal groupmapbalid As Integer, ByVal connectionStringName As String) As rp_GroupMappwithCalculateBalance
			' The integer key is formatted into criteria text; for example, 12 gives
			' "GroupMapbalId = 12". The method returns only the first row, or Nothing when none
			' match.
			Dim rp_groupmappwithcalculatebalanceList As List(Of rp_GroupMappwithCalculateBalance) = Retrieve(String.Format("GroupMapbalId = {0}", groupmapbalid), connectionStringName)
			If rp_groupmappwithcalculatebalanceList.Count() = 0 Then
				Return Nothing
			Else
				Return rp_groupmappwithcalculatebalanceList(0)
			End If
		End Function
		Public Shared Function RetrieveByKey(ByVal groupmapbalid As Integer) As rp_GroupMappwithCalculateBalance
			RetrieveByKey = RetrieveByKey(groupmapbalid, String.Empty)
		End Function


#End Region

#Region "Private Methods"
		''' <summary>
		''' This method is used to build the list from the dataReader
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of rp_GroupMappwithCalculateBalance)
			' Builds one new entity per row, in the order the reader returns them.
			Dim rp_groupmappwithcalculatebalanceList As New List(Of rp_GroupMappwithCalculateBalance)
			Dim rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance
			While dataReader.Read()
				rp_groupmappwithcalculatebalance = New rp_GroupMappwithCalculateBalance()
				' A NULL column is skipped, so the property keeps the value that a freshly
				' constructed entity starts with.
				If Not IsDBNull(dataReader("GroupMapbalId")) Then
					rp_groupmappwithcalculatebalance.GroupMapbalId = CInt(dataReader("GroupMapbalId"))
				End If
				If Not IsDBNull(dataReader("GroupId")) Then
					rp_groupmappwithcalculatebalance.GroupId = CInt(dataReader("GroupId"))
				End If
				If Not IsDBNull(dataReader("CalBalId")) Then
					rp_groupmappwithcalculatebalance.CalBalId = CInt(dataReader("CalBalId"))
				End If
				If Not IsDBNull(dataReader("IsAbsolute")) Then
					' CBool and CDate convert the provider's boxed bit and datetime values to the
					' entity's property types.
					rp_groupmappwithcalculatebalance.IsAbsolute = CBool(dataReader("IsAbsolute"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					rp_groupmappwithcalculatebalance.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					rp_groupmappwithcalculatebalance.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					rp_groupmappwithcalculatebalance.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					rp_groupmappwithcalculatebalance.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				' Each entity is added only after all of its columns are copied, so a conversion
				' error stops the whole read before a partial entity reaches the list.
				rp_groupmappwithcalculatebalanceList.Add(rp_groupmappwithcalculatebalance)
			End While
			Return rp_groupmappwithcalculatebalanceList
		End Function
#End Region

		''' <summary>
		''' Get a List of rp_GroupMappwithCalculateBalance from a datatable
		''' </summary>

		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_GroupMappwithCalculateBalance)
			' Unlike Retrieve, an empty table yields Nothing rather than an empty list, so callers
			' must check for Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim dataRow As DataRow
			Dim rowIndex As Integer = 0
			Dim rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance
			Dim rp_groupmappwithcalculatebalanceList As New List(Of rp_GroupMappwithCalculateBalance)
			rp_groupmappwithcalculatebalance = New rp_GroupMappwithCalculateBalance
			' Property metadata is read once from a throwaway instance and reused for every row.
			Dim propertyInfos As PropertyInfo() = rp_groupmappwithcalculatebalance.[GetType]().GetProperties()
			While (rowIndex < dt.Rows.Count)
				dataRow = dt.Rows(rowIndex)
				rp_groupmappwithcalculatebalance = New rp_GroupMappwithCalculateBalance
				For Each info As PropertyInfo In propertyInfos
					' Every public property of the entity must have a column of the same name in
					' the table, or the DataRow indexer throws. Extra columns in the table are
					' ignored.
					If dataRow(info.Name) Is DBNull.Value Then
						info.SetValue(rp_groupmappwithcalculatebalance, Nothing, Nothing)
					Else
						' The cell value is assigned without conversion, so each column's type
						' must be assignable to its property's type.
						info.SetValue(rp_groupmappwithcalculatebalance, dataRow(info.Name), Nothing)
					End If
				Next
				rp_groupmappwithcalculatebalanceList.Add(rp_groupmappwithcalculatebalance)
				rowIndex = (rowIndex + 1)
			End While
			rp_groupmappwithcalculatebalance = Nothing
			propertyInfos = Nothing
			Return rp_groupmappwithcalculatebalanceList
		End Function

		''' <summary>
		''' Method to Convert an rp_groupmappwithcalculatebalanceList to a DataTable
		''' </summary>
		Public Shared Function ToDataTable(ByVal rp_groupmappwithcalculatebalanceList As List(Of rp_GroupMappwithCalculateBalance)) As DataTable
			' An empty list yields Nothing, and the list itself must not be Nothing because Count
			' is read at once.
			If (rp_groupmappwithcalculatebalanceList.Count = 0) Then
				Return Nothing
			End If
			Dim dataRow As DataRow
			' The column layout comes from the properties of the first item's runtime type and is
			' then used for every item.
			Dim propertyInfos As PropertyInfo() = rp_groupmappwithcalculatebalanceList(0).[GetType]().GetProperties()
			Dim dataTable As New DataTable
			Dim rowIndex As Integer = 0
			' In this loop rowIndex counts properties, that is columns; it is reset afterwards to
			' count list items.
			While (rowIndex < propertyInfos.Length)
				Dim info As PropertyInfo = propertyInfos(rowIndex)
				' A DataColumn cannot use a Nullable type, so the type argument is taken from the
				' type name. For example, "System.Nullable`1[System.Int32]" becomes
				' "[System.Int32]" after Substring, then "System.Int32" once the brackets are
				' removed. Type.GetType then resolves that name case-insensitively and returns
				' Nothing instead of throwing.
				If info.PropertyType.IsGenericType Then
					dataTable.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dataTable.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
				rowIndex = (rowIndex + 1)
			End While
			rowIndex = 0
			While (rowIndex < rp_groupmappwithcalculatebalanceList.Count)
				Dim rp_groupmappwithcalculatebalance As rp_GroupMappwithCalculateBalance = rp_groupmappwithcalculatebalanceList(rowIndex)
				dataRow = dataTable.NewRow()
				For Each info As PropertyInfo In propertyInfos
					' A Nothing property value becomes DBNull, so unset nullable fields appear as
					' empty cells.
					If info.GetValue(rp_groupmappwithcalculatebalance, Nothing) Is Nothing Then
						dataRow(info.Name) = DBNull.Value
					Else
						dataRow(info.Name) = info.GetValue(rp_groupmappwithcalculatebalance, Nothing)
					End If
				Next
				dataTable.Rows.Add(dataRow)
				rowIndex = (rowIndex + 1)
			End While
			dataRow = Nothing
			propertyInfos = Nothing
			Return dataTable
		End Function

#End Region

	End Class


End Namespace
