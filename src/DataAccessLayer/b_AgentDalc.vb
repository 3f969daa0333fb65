Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Namespace DataAccessLayer

''' <summary>
''' Maps b_Agent objects to rows of the b_Agent table and back, using the Enterprise Library
''' Database class to insert, update, delete and select. Each group of overloads passes its call to
''' one full method that takes a transaction and a connection string name. In that method, Nothing
''' means no transaction, and an empty name means the name held by ConfigManager. SQL text is built
''' on every call: field values go in as named parameters, while criteria strings are appended as
''' raw SQL after "where". Reads pass through BuildList, which fills one b_Agent per reader row, and
''' two reflection helpers convert between a DataTable and a list of b_Agent.
''' </summary>
Public Class b_AgentDalc

''' <summary>
''' Inserts on the default connection outside any transaction. The generated AgentId goes into a
''' local and is dropped, so callers who need the new key must use an overload that takes AgentId
''' ByRef.
''' </summary>
Public Shared Sub Insert(ByVal b_agent As b_Agent)


		Dim AgentId As Int32 = 0
		Insert(b_agent, Nothing, String.Empty, AgentId)

End Sub


''' <summary>
''' Same as above but against the named connection string; an empty name still falls back to the
''' ConfigManager name.
''' </summary>
Public Shared Sub Insert(ByVal b_agent As b_Agent, ByVal connectionStringName As String)

		Dim AgentId As Int32 = 0
		Insert(b_agent, Nothing, connectionStringName, AgentId)

End Sub


''' <summary>
''' Hands the generated key back through AgentId, using the default connection and no transaction.
''' </summary>
Public Shared Sub Insert(ByVal b_agent As b_Agent, ByRef AgentId As Int32)

		Insert(b_agent, Nothing, String.Empty, AgentId)

End Sub


Public Shared Sub Insert(ByVal b_agent As b_Agent, ByVal connectionStringName As String, ByRef AgentId As Int32)

		Insert(b_agent, Nothing, connectionStringName, AgentId)

End Sub


''' <summary>
''' Runs the insert inside the caller's transaction and returns the new key through AgentId.
''' </summary>
Public Shared Sub Insert(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction, ByRef AgentId As Int32)

		Insert(b_agent, transaction, String.Empty, AgentId)

End Sub


Public Shared Sub Insert(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Dim AgentId As Int32 = 0
		Insert(b_agent, transaction, connectionStringName, AgentId)

End Sub


Public Shared Sub Insert(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction)

		Dim AgentId As Int32 = 0
		Insert(b_agent, transaction, String.Empty, AgentId)

End Sub


''' <summary>
''' Lists every column except AgentId, so the database supplies the key. The result of the trailing
''' select is what ends up in AgentId.
''' </summary>
Public Shared Sub Insert(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AgentId As Int32)

		Dim genericDatabase As Database = Nothing
		' Every full method in this class resolves its Database this way, so Nothing and "" behave
		' the same as a connection string name.
		If String.IsNullOrEmpty(connectionStringName) = True Then
			genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim genericSqlQuery As New StringBuilder
		genericSqlQuery.Append("insert into b_Agent(")

		genericSqlQuery.Append("[AccountId], [SecurityAccountId], [DepositAccountId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		genericSqlQuery.Append(") values( ")

		genericSqlQuery.AppendFormat("{0}", genericDatabase.BuildParameterName("AccountId"))
		genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("SecurityAccountId"))
		genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("DepositAccountId"))
		genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedBy"))
		genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
		genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
		genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
		genericSqlQuery.Append(")")

		' The appended select scope_identity() makes ExecuteScalar return the identity generated
		' by this insert in the same batch, rather than one from another session.
		genericSqlQuery.Append(" select scope_identity()")
		Dim genericDbCommand As DbCommand = genericDatabase.GetSqlStringCommand(genericSqlQuery.ToString())

		' A Nullable with no value is sent as DBNull, giving NULL in the column. paramValue is
		' reused for each parameter but is set in both branches every time, so no earlier value
		' carries over.
		Dim paramValue As Object
		If b_agent.AccountId.HasValue Then
			paramValue = b_agent.AccountId
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, paramValue)
		If b_agent.SecurityAccountId.HasValue Then
			paramValue = b_agent.SecurityAccountId
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("SecurityAccountId"), DbType.Int32, paramValue)
		If b_agent.DepositAccountId.HasValue Then
			paramValue = b_agent.DepositAccountId
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("DepositAccountId"), DbType.Int32, paramValue)
		If b_agent.CreatedBy.HasValue Then
			paramValue = b_agent.CreatedBy
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
		' For the two dates, DateTime.MinValue is also stored as NULL. The integer fields have no
		' such sentinel here, so Int32.MinValue is inserted as a number, unlike in Update.
		If b_agent.CreatedOn.HasValue AndAlso b_agent.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = b_agent.CreatedOn
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
		If b_agent.LastModifiedBy.HasValue Then
			paramValue = b_agent.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
		If b_agent.LastModifiedOn.HasValue AndAlso b_agent.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = b_agent.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If

		genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
		Try
			If transaction Is Nothing Then
				' ExecuteScalar returns the first column of the first row, the identity value from
				' the appended select, and CType converts it to Int32.
				AgentId = CType(genericDatabase.ExecuteScalar(genericDbCommand), Int32)
			Else
				AgentId = CType(genericDatabase.ExecuteScalar(genericDbCommand, transaction), Int32)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' With a transaction, the connection belongs to the caller and stays open for its
			' later commands. Without one, any connection still attached to the command and open
			' is closed here, whether the insert succeeded or threw.
			If transaction Is Nothing Then
				If Not genericDbCommand.Connection Is Nothing AndAlso genericDbCommand.Connection.State = ConnectionState.Open Then
					genericDbCommand.Connection.Close()
				End If
			End If
		End Try
End Sub


''' <summary>
''' Updates the row whose AgentId matches b_agent.AgentId, on the default connection without a
''' transaction, and returns the count of rows affected.
''' </summary>
Public Shared Function Update(ByVal b_agent As b_Agent) As Int32


		Dim rowsAffected As Int32 = Update(b_agent, Nothing, Nothing, String.Empty)
		Return rowsAffected

End Function


Public Shared Function Update(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction) As Int32

		Dim rowsAffected As Int32 = Update(b_agent, Nothing, transaction, String.Empty)
		Return rowsAffected

End Function


Public Shared Function Update(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim rowsAffected As Int32 = Update(b_agent, Nothing, transaction, connectionStringName)
		Return rowsAffected

End Function


''' <summary>
''' A non-empty criteria replaces the key match and is appended verbatim after "where". It can
''' therefore change many rows, and b_agent.AgentId is not read.
''' </summary>
Public Shared Function Update(ByVal b_agent As b_Agent, ByVal criteria As String) As Int32

		Dim rowsAffected As Int32 = Update(b_agent, criteria, Nothing, String.Empty)
		Return rowsAffected

End Function

Public Shared Function Update(ByVal b_agent As b_Agent, ByVal criteria As String, ByVal connectionStringName As String) As Int32

		Dim rowsAffected As Int32 = Update(b_agent, criteria, Nothing, connectionStringName)
		Return rowsAffected

End Function


Public Shared Function Update(ByVal b_agent As b_Agent, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

		Dim rowsAffected As Int32 = Update(b_agent, criteria, transaction, String.Empty)
		Return rowsAffected

End Function


''' <summary>
''' Writes only the properties that have a value: Nothing leaves a column unchanged, while
''' Int32.MinValue or DateTime.MinValue sets it to NULL. Example: AccountId = 5, LastModifiedOn =
''' DateTime.MinValue and the rest Nothing give "update b_Agent set AccountId = p1, LastModifiedOn =
''' p2 where AgentId = p3", where the p names are whatever BuildParameterName returns. In that
''' example p2 is bound to DBNull.
''' </summary>
Public Shared Function Update(ByVal b_agent As b_Agent, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim genericDatabase As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) = True Then
			genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim genericSqlQuery As New StringBuilder
		' A comma is added only once the builder already holds an assignment, so the first
		' assignment has no leading separator.
		If b_agent.AccountId.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("AccountId = {0}", genericDatabase.BuildParameterName("AccountId"))
		End If
		If b_agent.SecurityAccountId.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("SecurityAccountId = {0}", genericDatabase.BuildParameterName("SecurityAccountId"))
		End If
		If b_agent.DepositAccountId.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("DepositAccountId = {0}", genericDatabase.BuildParameterName("DepositAccountId"))
		End If
		If b_agent.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))
		End If
		' Dates use the same rule: any value, including DateTime.MinValue, adds an assignment
		' here, and the parameter block below decides whether it becomes NULL.
		If b_agent.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
		End If
		If b_agent.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
		End If
		If b_agent.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(genericSqlQuery.ToString()) Then
				genericSqlQuery.Append(", ")
			End If
			genericSqlQuery.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
		End If
		' With no property set, there is nothing to write, so 0 comes back before any database
		' call. A caller cannot tell this apart from a key that matched no row.
		If genericSqlQuery.Length = 0 Then
			Return 0
		End If
		If String.IsNullOrEmpty(criteria) Then
			genericSqlQuery.AppendFormat("  where  AgentId = {0}", genericDatabase.BuildParameterName("AgentId"))
		Else
			genericSqlQuery.AppendFormat(" where {0}", criteria)
		End If
		' The "update ... set" prefix is inserted last because the emptiness checks above rely on
		' the builder holding only the set list.
		genericSqlQuery.Insert(0, "update b_Agent set ")
		Dim genericDbCommand As DbCommand = genericDatabase.GetSqlStringCommand(genericSqlQuery.ToString())
		' Parameters are added for exactly the properties that produced an assignment above, so
		' the two blocks must change together or the SQL will name a parameter that was never
		' bound.
		If b_agent.AccountId.HasValue Then
			If b_agent.AccountId.Value = Int32.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, b_agent.AccountId)
			End If
		End If
		If b_agent.SecurityAccountId.HasValue Then
			If b_agent.SecurityAccountId.Value = Int32.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("SecurityAccountId"), DbType.Int32, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("SecurityAccountId"), DbType.Int32, b_agent.SecurityAccountId)
			End If
		End If
		If b_agent.DepositAccountId.HasValue Then
			If b_agent.DepositAccountId.Value = Int32.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("DepositAccountId"), DbType.Int32, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("DepositAccountId"), DbType.Int32, b_agent.DepositAccountId)
			End If
		End If
		If b_agent.CreatedBy.HasValue Then
			If b_agent.CreatedBy.Value = Int32.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, b_agent.CreatedBy)
			End If
		End If
		If b_agent.CreatedOn.HasValue Then
			If b_agent.CreatedOn.Value = DateTime.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, b_agent.CreatedOn)
			End If
		End If
		If b_agent.LastModifiedBy.HasValue Then
			If b_agent.LastModifiedBy.Value = Int32.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, b_agent.LastModifiedBy)
			End If
		End If
		If b_agent.LastModifiedOn.HasValue Then
			If b_agent.LastModifiedOn.Value = DateTime.MinValue Then
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_agent.LastModifiedOn)
			End If
		End If
		' The key parameter is bound only when the where clause refers to it. With criteria, no
		' other parameter is added, so the criteria must be complete SQL text.
		If String.IsNullOrEmpty(criteria) Then
			genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AgentId"), DbType.Int32, b_agent.AgentId)
		End If
		Dim rowsAffected As Integer = 0
		Try
			If transaction Is Nothing Then
				rowsAffected = genericDatabase.ExecuteNonQuery(genericDbCommand)
			Else
				rowsAffected = genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			' Same rule as in Insert: the connection is closed here only when no transaction was
			' given.
			If transaction Is Nothing Then
				If Not genericDbCommand.Connection Is Nothing AndAlso genericDbCommand.Connection.State = ConnectionState.Open Then
					genericDbCommand.Connection.Close()
				End If
			End If
		End Try
		Return rowsAffected
End Function


''' <summary>
''' Deletes the row keyed by b_agent.AgentId on the default connection and returns the count of rows
''' removed.
''' </summary>
Public Shared Function Delete(ByVal b_agent As b_Agent) As Int32

		Dim rowsAffected As Int32 = Delete(b_agent, Nothing, Nothing, String.Empty)
		Return rowsAffected

End Function

Public Shared Function Delete(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction) As Int32

		Dim rowsAffected As Int32 = Delete(b_agent, Nothing, transaction, String.Empty)
		Return rowsAffected

End Function

Public Shared Function Delete(ByVal b_agent As b_Agent, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim rowsAffected As Int32 = Delete(b_agent, Nothing, transaction, connectionStringName)
		Return rowsAffected

End Function

''' <summary>
''' Deletes every row matching the raw criteria. No b_Agent is needed, so Nothing is passed for it.
''' </summary>
Public Shared Function Delete(ByVal criteria As String) As Int32

		Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
		Return rowsAffected

End Function

Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

		Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return rowsAffected

End Function


Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

		Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
		Return rowsAffected

End Function


''' <summary>
''' With empty criteria the key comes from b_agent.AgentId, so b_agent must not be Nothing in that
''' case or the key lookup throws. With criteria, b_agent is never read.
''' </summary>
Public Shared Function Delete(ByVal b_agent As b_Agent, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim genericDatabase As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) = True Then
			genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim genericSqlQuery As New StringBuilder
		genericSqlQuery.AppendFormat("delete from b_Agent")
		If String.IsNullOrEmpty(criteria) Then
			genericSqlQuery.AppendFormat(" where AgentId =  {0}", genericDatabase.BuildParameterName("AgentId"))
		Else
			genericSqlQuery.AppendFormat(" where {0}", criteria)
		End If
		' Only the text command is built here; the key parameter must be added before execution,
		' because the where clause already names it.
		Dim genericDbCommand As DbCommand = genericDatabase.GetSqlStringCommand(genericSqlQuery.ToString())
		If String.IsNullOrEmpty(criteria) Then
			genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AgentId"), DbType.Int32, b_agent.AgentId)
		End If
		Dim rowsAffected As Integer = 0
		Try
			If transaction Is Nothing Then
				rowsAffected = genericDatabase.ExecuteNonQuery(genericDbCommand)
			Else
				rowsAffected = genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not genericDbCommand.Connection Is Nothing AndAlso genericDbCommand.Connection.State = ConnectionState.Open Then
					genericDbCommand.Connection.Close()
				End If
			End If
		End Try
		Return rowsAffected
End Function


''' <summary>
''' Selects every column so BuildList can read all of its named columns. Empty criteria returns the
''' whole table; otherwise the criteria is joined after "where" as raw SQL.
''' </summary>
Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Agent)

		Dim genericSqlQuery As String = "select * from b_Agent"
		If Not String.IsNullOrEmpty(criteria) Then
			genericSqlQuery = genericSqlQuery & " where " & criteria
		End If
		Dim genericDatabase As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) = True Then
			genericDatabase = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = genericDatabase.ExecuteReader(CommandType.Text, genericSqlQuery)
			' Finally runs only after BuildList has read every row, so the list is complete before
			' the reader is closed. The reader is also closed if reading throws.
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If Not dataReader Is Nothing AndAlso dataReader.IsClosed = False Then
				dataReader.Close()
			End If
		End Try
End Function


''' <summary>
''' Returns every row of the table through the default connection.
''' </summary>
Public Shared Function Retrieve() As List(Of b_Agent)

		Dim b_agentList As List(Of b_Agent) = Retrieve(String.Empty, String.Empty)
		Return b_agentList

End Function


''' <summary>
''' Filters by raw SQL criteria on the default connection.
''' </summary>
Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Agent)

		Dim b_agentList As List(Of b_Agent) = Retrieve(criteria, String.Empty)
		Return b_agentList

End Function

''' <summary>
''' The key is formatted into criteria text, so 42 gives "AgentId = 42". Only the first row is
''' returned, and Nothing when no row matches.
''' </summary>
Public Shared Function RetrieveByKey(ByVal agentid As Int32, ByVal connectionStringName As String) As b_Agent

		Dim b_agentList As List(Of b_Agent) = Retrieve(String.Format("AgentId = {0}", agentid), connectionStringName)
		If b_agentList.Count = 0 Then
			Return Nothing
		End If
		Return b_agentList(0)
End Function


''' <summary>
''' Key lookup on the default connection.
''' </summary>
Public Shared Function RetrieveByKey(ByVal agentid As Int32) As b_Agent

		Dim b_agent As b_Agent = RetrieveByKey(agentid, String.Empty)
		Return b_agent

End Function


''' <summary>
''' Creates one b_Agent per row and reads columns by name, so each named column must be in the
''' result or the reader throws. A DBNull column leaves that property as the new object set it.
''' </summary>
Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_Agent)

		Dim b_agentList As New List(Of b_Agent)()
		Dim b_agent As b_Agent
		While dataReader.Read()
			b_agent = New b_Agent()
			If Not IsDBNull(dataReader("AgentId")) Then
				b_agent.AgentId = CType(dataReader("AgentId"), Int32)
			End If
			If Not IsDBNull(dataReader("AccountId")) Then
				b_agent.AccountId = CType(dataReader("AccountId"), Int32)
			End If
			If Not IsDBNull(dataReader("SecurityAccountId")) Then
				b_agent.SecurityAccountId = CType(dataReader("SecurityAccountId"), Int32)
			End If
			If Not IsDBNull(dataReader("DepositAccountId")) Then
				b_agent.DepositAccountId = CType(dataReader("DepositAccountId"), Int32)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				b_agent.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				b_agent.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				b_agent.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				b_agent.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If
			b_agentList.Add(b_agent)
		End While
		Return b_agentList
End Function


Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Agent)

		' An empty table yields Nothing rather than an empty list, so callers must check for
		' Nothing before using the result.
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim b_agentList As New List(Of b_Agent)()
			Dim b_agent As New b_Agent()
			' Properties are read once from a throwaway instance. Every public property of b_Agent
			' needs a column of the same name in the table, and its value must be assignable to
			' the property's type.
			Dim properties() As Reflection.PropertyInfo = b_agent.GetType().GetProperties()
			Dim dr As DataRow
			For rowCounter As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(rowCounter)
				b_agent = New b_Agent()

				For Each aPropert As Reflection.PropertyInfo In properties
					' DBNull becomes Nothing, which leaves a Nullable property without a value.
					If dr(aPropert.Name) Is DBNull.Value Then
						aPropert.SetValue(b_agent, Nothing, Nothing)
					Else
						aPropert.SetValue(b_agent, dr(aPropert.Name), Nothing)
					End If
				Next aPropert
				b_agentList.Add(b_agent)
			Next rowCounter
			' Clearing these locals has no effect on the returned list, which holds the instances
			' made in the loop.
			b_agent = Nothing
			properties = Nothing
			Return b_agentList
		End If



End Function

Public Shared Function ToDataTable(ByVal b_agentList As List(Of b_Agent)) As DataTable

		' An empty list yields Nothing rather than an empty table, and a list that is Nothing
		' throws here.
		If b_agentList.Count = 0 Then
			Return Nothing
		Else
			' Columns follow the public properties of the first item's runtime type, and every
			' later item is read through those same properties.
			Dim properties() As Reflection.PropertyInfo = b_agentList.Item(0).GetType().GetProperties()
			Dim dt As New DataTable()
			For colCount As Integer = 0 To properties.Length - 1
				Dim aProperty As Reflection.PropertyInfo = properties(colCount)
				If aProperty.PropertyType.IsGenericType Then
					' For Nullable(Of Int32), ToString gives "System.Nullable`1[System.Int32]".
					' Cutting from the first "[" and removing the brackets leaves "System.Int32",
					' which Type.GetType resolves ignoring case and without throwing, so the
					' column takes the underlying type.
					dt.Columns.Add(New DataColumn(aProperty.Name, Type.GetType(aProperty.PropertyType.ToString().Substring(aProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(aProperty.Name, aProperty.PropertyType))
				End If
			Next colCount
			Dim dr As DataRow
			Dim b_agent As b_Agent
			For rowCount As Integer = 0 To b_agentList.Count - 1
				b_agent = b_agentList.Item(rowCount)
				dr = dt.NewRow()
				For colCount As Integer = 0 To properties.Length - 1
					Dim aProperty As Reflection.PropertyInfo = properties(colCount)
					' A property returning Nothing, such as a Nullable without a value, is stored
					' as DBNull, the DataTable form of a missing value.
					If aProperty.GetValue(b_agent, Nothing) Is Nothing Then
						dr(aProperty.Name) = DBNull.Value
					Else
						dr(aProperty.Name) = aProperty.GetValue(b_agent, Nothing)
					End If
				Next colCount
				' Each row is added only after all its columns are set, so the table never holds a
				' half-filled row.
				dt.Rows.Add(dr)
			Next rowCount
			dr = Nothing
			properties = Nothing
			Return dt
		End If


End Function
End Class
End Namespace
