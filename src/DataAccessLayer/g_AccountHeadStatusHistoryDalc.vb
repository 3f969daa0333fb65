#Region "NameSpace"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
#Region "g_AccountHeadStatusHistoryDalc"

	''' <summary>
	''' A data access class for the "g_AccountHeadStatusHistory" table
	''' </summary>
	Public Class g_AccountHeadStatusHistoryDalc


#Region "Insert"

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory)
			Insert(g_accountheadstatushistory, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal connectionStringName As String)
			Insert(g_accountheadstatushistory, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="AccountHeadStatusHistoryId">AccountHeadStatusHistoryId</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByRef AccountHeadStatusHistoryId As Integer)
			Insert(g_accountheadstatushistory, Nothing, String.Empty, AccountHeadStatusHistoryId)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		''' <param name="AccountHeadStatusHistoryId">AccountHeadStatusHistoryId</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal connectionStringName As String, ByRef AccountHeadStatusHistoryId As Integer)
			Insert(g_accountheadstatushistory, Nothing, connectionStringName, AccountHeadStatusHistoryId)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="AccountHeadStatusHistoryId">AccountHeadStatusHistoryId</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction, ByRef AccountHeadStatusHistoryId As Integer)
			Insert(g_accountheadstatushistory, transaction, String.Empty, AccountHeadStatusHistoryId)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(g_accountheadstatushistory, transaction, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction)
			Insert(g_accountheadstatushistory, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts a record into the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		''' <param name="AccountHeadStatusHistoryId">AccountHeadStatusHistoryId</param>
		Public Shared Sub Insert(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AccountHeadStatusHistoryId As Integer)
			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim paramValue As Object
			Dim sqlCommand As New StringBuilder()

			sqlCommand.Append("insert into g_AccountHeadStatusHistory(")
			sqlCommand.Append("[AccountHeadId], [IsActive], [StatusChangeDate]")
			sqlCommand.Append(") values( ")

			sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StatusChangeDate"))
			sqlCommand.Append(")")

			sqlCommand.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			If g_accountheadstatushistory.AccountHeadId.HasValue Then
				paramValue = g_accountheadstatushistory.AccountHeadId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)
			If g_accountheadstatushistory.IsActive.HasValue Then
				paramValue = g_accountheadstatushistory.IsActive
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, paramValue)
			If g_accountheadstatushistory.StatusChangeDate.HasValue AndAlso g_accountheadstatushistory.StatusChangeDate.Value <> DateTime.MinValue Then
				paramValue = g_accountheadstatushistory.StatusChangeDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("StatusChangeDate"), DbType.DateTime, paramValue)


			Try
				If transaction Is Nothing Then
					AccountHeadStatusHistoryId = CInt(db.ExecuteScalar(dbCommand))
				Else
					AccountHeadStatusHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update"

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory) As Int32
			Return Update(g_accountheadstatushistory, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction) As Int32
			Return Update(g_accountheadstatushistory, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(g_accountheadstatushistory, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="criteria">Where Condition of update query</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal criteria As String) As Int32
			Return Update(g_accountheadstatushistory, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="criteria">Where Condition of update query</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(g_accountheadstatushistory, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="criteria">Where Condition of update query</param>
		''' <param name="transaction">The transaction object</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(g_accountheadstatushistory, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="criteria">Where Condition of update query</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Overloads Shared Function Update(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()

			If g_accountheadstatushistory.AccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If g_accountheadstatushistory.IsActive.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
			End If
			If g_accountheadstatushistory.StatusChangeDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("StatusChangeDate = {0}", db.BuildParameterName("StatusChangeDate"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  AccountHeadStatusHistoryId = {0}", db.BuildParameterName("AccountHeadStatusHistoryId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand.Insert(0, "update g_AccountHeadStatusHistory set ")
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

			If g_accountheadstatushistory.AccountHeadId.HasValue Then
				If g_accountheadstatushistory.AccountHeadId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_accountheadstatushistory.AccountHeadId)
				End If
			End If
			If g_accountheadstatushistory.IsActive.HasValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, g_accountheadstatushistory.IsActive)
			End If
			If g_accountheadstatushistory.StatusChangeDate.HasValue Then
				If g_accountheadstatushistory.StatusChangeDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("StatusChangeDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("StatusChangeDate"), DbType.DateTime, g_accountheadstatushistory.StatusChangeDate)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadStatusHistoryId"), DbType.Int32, g_accountheadstatushistory.AccountHeadStatusHistoryId)
			End If

			Dim rowsAffected As Integer = 0
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try

			Return rowsAffected
		End Function

#End Region

#Region "Delete"

		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		Public Overloads Shared Function Delete(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory) As Int32
			Return Delete(g_accountheadstatushistory, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		Public Overloads Shared Function Delete(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction) As Int32
			Return Delete(g_accountheadstatushistory, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Overloads Shared Function Delete(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(g_accountheadstatushistory, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="criteria">Where Condition For g_AccountHeadStatusHistory table</param>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="criteria">Where Condition For g_AccountHeadStatusHistory table</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="criteria">Where Condition For g_AccountHeadStatusHistory table</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Delete a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="g_accountheadstatushistory">The g_AccountHeadStatusHistory object</param>
		''' <param name="criteria">Where Condition For g_AccountHeadStatusHistory table</param>
		''' <param name="transaction">The transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Overloads Shared Function Delete(ByVal g_accountheadstatushistory As g_AccountHeadStatusHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from g_AccountHeadStatusHistory")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where AccountHeadStatusHistoryId =  {0}", db.BuildParameterName("AccountHeadStatusHistoryId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadStatusHistoryId"), DbType.Int32, g_accountheadstatushistory.AccountHeadStatusHistoryId)
			End If

			Dim rowsAffected As Integer = 0
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
			Return rowsAffected
		End Function

#End Region

#Region "Retrieve"

		''' <summary>
		''' Retrives a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="criteria">Where Condition For g_AccountHeadStatusHistory table</param>
		''' <param name="connectionStringName">Connection String Name</param>
		''' <returns>List of g_AccountHeadStatusHistory object</returns>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_AccountHeadStatusHistory)
			Dim sql As String = "select * from g_AccountHeadStatusHistory"
			If Not String.IsNullOrEmpty(criteria) Then
				sql &= " where " & criteria
			End If
			Dim db As Database = Nothing
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrives a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <returns>List of g_AccountHeadStatusHistory object</returns>
		Public Overloads Shared Function Retrieve() As List(Of g_AccountHeadStatusHistory)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrives a record from the "g_AccountHeadStatusHistory" table.
		''' </summary>
		''' <param name="criteria">Where Condition For g_AccountHeadStatusHistory table</param>
		''' <returns>List of g_AccountHeadStatusHistory object</returns>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of g_AccountHeadStatusHistory)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' retrives the records by its identity column
		''' </summary>
		''' <param name="accountheadstatushistoryid">accountheadstatushistoryid</param>
		''' <param name="connectionStringName">Connection String Name</param>
		''' <returns>g_AccountHeadStatusHistory object</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal accountheadstatushistoryid As Int32, ByVal connectionStringName As String) As g_AccountHeadStatusHistory
			Dim objectList As List(Of g_AccountHeadStatusHistory) = Retrieve(String.Format("AccountHeadStatusHistoryId = {0}", accountheadstatushistoryid), connectionStringName)
			If objectList.Count = 0 Then
				Return Nothing
			End If

			Return objectList(0)
		End Function

		''' <summary>
		''' retrives the records by its identity column
		''' </summary>
		''' <param name="accountheadstatushistoryid">accountheadstatushistoryid</param>
		''' <returns>g_AccountHeadStatusHistory object</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal accountheadstatushistoryid As Int32) As g_AccountHeadStatusHistory
			Return RetrieveByKey(accountheadstatushistoryid, String.Empty)
		End Function

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_AccountHeadStatusHistory)
			Dim objectList As New List(Of g_AccountHeadStatusHistory)()
			Dim obj As g_AccountHeadStatusHistory
			While dataReader.Read()
				obj = New g_AccountHeadStatusHistory()
				If (Not IsDBNull(dataReader("AccountHeadStatusHistoryId"))) Then
					obj.AccountHeadStatusHistoryId = CInt(dataReader("AccountHeadStatusHistoryId"))
				End If
				If (Not IsDBNull(dataReader("AccountHeadId"))) Then
					obj.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If (Not IsDBNull(dataReader("IsActive"))) Then
					obj.IsActive = CBool(dataReader("IsActive"))
				End If
				If (Not IsDBNull(dataReader("StatusChangeDate"))) Then
					obj.StatusChangeDate = CDate(dataReader("StatusChangeDate"))
				End If
				objectList.Add(obj)
			End While

			Return objectList
		End Function

		''' <summary>
		''' Converts to list of objects.
		''' </summary>
		''' <param name="dt">The dt.</param>
		''' <returns></returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_AccountHeadStatusHistory)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim objectList As New List(Of g_AccountHeadStatusHistory)()
			Dim obj As New g_AccountHeadStatusHistory()
			Dim properties() As System.Reflection.PropertyInfo = obj.GetType().GetProperties()
			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)
				obj = New g_AccountHeadStatusHistory()
				For Each pi As System.Reflection.PropertyInfo In properties
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(obj, Nothing, Nothing)
					Else
						pi.SetValue(obj, dr(pi.Name), Nothing)
					End If
				Next
				objectList.Add(obj)
			Next
			obj = Nothing
			properties = Nothing
			Return objectList
		End Function

		''' <summary>
		''' Converts to datatable.
		''' </summary>
		''' <param name="g_accountheadstatushistoryList">The g_AccountHeadStatusHistory list.</param>
		''' <returns></returns>
		Public Shared Function ToDataTable(ByVal g_accountheadstatushistoryList As List(Of g_AccountHeadStatusHistory)) As DataTable
			If g_accountheadstatushistoryList.Count = 0 Then
				Return Nothing
			End If
			Dim dr As DataRow
			Dim properties() As System.Reflection.PropertyInfo = g_accountheadstatushistoryList(0).GetType().GetProperties()
			Dim result As New DataTable()
			Dim i As Integer = 0
			While i < properties.Length
				Dim pi As System.Reflection.PropertyInfo = properties(i)
				If pi.PropertyType.IsGenericType Then
					result.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					result.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
				i += 1
			End While
			i = 0
			While i < g_accountheadstatushistoryList.Count
				Dim obj As g_AccountHeadStatusHistory = g_accountheadstatushistoryList(i)
				dr = result.NewRow()
				For Each pi As System.Reflection.PropertyInfo In properties
					If pi.GetValue(obj, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(obj, Nothing)
					End If
				Next
				result.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			properties = Nothing
			Return result
		End Function

#End Region

	End Class

#End Region

End Namespace
