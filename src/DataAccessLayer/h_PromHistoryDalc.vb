Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This object represents the properties and methods of a h_PromHistory.
	''' </summary>
Public Class h_PromHistoryDalc

#Region "Insert Methods"

	''' <summary>
	''' Inserts a new record into the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory)
		Dim PromHistoryId As Integer = 0
		Insert(h_promhistory, Nothing, String.Empty, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByVal connectionStringName As String)
		Dim PromHistoryId As Integer = 0
		Insert(h_promhistory, Nothing, connectionStringName, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="PromHistoryId">The h_PromHistory is stored in this object.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByRef PromHistoryId As Integer)
		Insert(h_promhistory, Nothing, String.Empty, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	''' <param name="PromHistoryId">The h_PromHistory is stored in this object.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByVal connectionStringName As String, ByRef PromHistoryId As Integer)
		Insert(h_promhistory, Nothing, connectionStringName, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="PromHistoryId">The h_PromHistory is stored in this object.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction, ByRef PromHistoryId As Integer)
		Insert(h_promhistory, transaction, String.Empty, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim PromHistoryId As Integer = 0
		Insert(h_promhistory, transaction, connectionStringName, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction)
		Dim PromHistoryId As Integer = 0
		Insert(h_promhistory, transaction, String.Empty, PromHistoryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	''' <param name="PromHistoryId">The h_PromHistory is stored in this object.</param>
	Public Overloads Shared Sub Insert(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction,  ByVal connectionStringName As String, ByRef PromHistoryId As Integer )
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder

		sqlQuery.Append("insert into h_PromHistory(")

		sqlQuery.Append("[EmployeeId], [PromDate], [DesignationId], [StepId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

		sqlQuery.Append(") values( ")
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PromDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DesignationId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("StepId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")

		sqlQuery.Append(" select scope_identity()" )

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


		Dim objectValue As Object

		If h_promhistory.EmployeeId.HasValue Then
						objectValue = h_promhistory.EmployeeId
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, objectValue)

		If h_promhistory.PromDate.HasValue AndAlso h_promhistory.PromDate.Value <> DateTime.MinValue Then
						objectValue = h_promhistory.PromDate
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("PromDate"), DbType.DateTime, objectValue)

		If h_promhistory.DesignationId.HasValue Then
						objectValue = h_promhistory.DesignationId
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, objectValue)

		If h_promhistory.StepId.HasValue Then
						objectValue = h_promhistory.StepId
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, objectValue)

		If h_promhistory.CreatedBy.HasValue Then
						objectValue = h_promhistory.CreatedBy
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

		If h_promhistory.CreatedOn.HasValue AndAlso h_promhistory.CreatedOn.Value <> DateTime.MinValue Then
						objectValue = h_promhistory.CreatedOn
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

		If h_promhistory.LastModifiedBy.HasValue Then
						objectValue = h_promhistory.LastModifiedBy
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

		If h_promhistory.LastModifiedOn.HasValue AndAlso h_promhistory.LastModifiedOn.Value <> DateTime.MinValue Then
						objectValue = h_promhistory.LastModifiedOn
		Else
			objectValue = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

		Try
			If transaction Is Nothing Then
				 PromHistoryId = CInt(db.ExecuteScalar(dbCommand))
			Else
				 PromHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Updates a record in the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory) As Integer
		Return Update(h_promhistory, Nothing, Nothing, string.Empty)
	End Function

	''' <summary>
	''' Updates a record in the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction) As Integer
		Return Update(h_promhistory, Nothing, transaction, string.Empty)
	End Function

	''' <summary>
	''' Updates a record in the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(h_promhistory, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="criteria">The criteria to update on.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory, ByVal criteria As String) As Integer
		Return Update(h_promhistory, criteria, Nothing, string.Empty)
	End Function

	''' <summary>
	''' Updates a record in the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="criteria">The criteria to update on.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(h_promhistory, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="criteria">The criteria to update on.</param>
	''' <param name="transaction">A Transaction object.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(h_promhistory, criteria, transaction, string.Empty)
	End Function

	''' <summary>
	''' Updates a record in the h_PromHistory table within a transaction.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="criteria">The criteria to update on.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Update(ByVal h_promhistory As h_PromHistory, ByVal criteria As String, ByVal transaction As DbTransaction,  ByVal connectionStringName As String ) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder

		If h_promhistory.EmployeeId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
		End If
		If h_promhistory.PromDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("PromDate = {0}", db.BuildParameterName("PromDate"))
		End If
		If h_promhistory.DesignationId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId"))
		End If
		If h_promhistory.StepId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("StepId = {0}", db.BuildParameterName("StepId"))
		End If
		If h_promhistory.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If h_promhistory.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If h_promhistory.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If h_promhistory.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If sqlQuery.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  PromHistoryId = {0}", db.BuildParameterName("PromHistoryId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		sqlQuery.Insert(0, "update h_PromHistory set ")

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


		If h_promhistory.EmployeeId.HasValue Then
			If h_promhistory.EmployeeId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_promhistory.EmployeeId)
			End If
		End If
		If h_promhistory.PromDate.HasValue Then
			If h_promhistory.PromDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PromDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("PromDate"), DbType.DateTime, h_promhistory.PromDate)
			End If
		End If
		If h_promhistory.DesignationId.HasValue Then
			If h_promhistory.DesignationId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("DesignationId"), DbType.Int32, h_promhistory.DesignationId)
			End If
		End If
		If h_promhistory.StepId.HasValue Then
			If h_promhistory.StepId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, h_promhistory.StepId)
			End If
		End If
		If h_promhistory.CreatedBy.HasValue Then
			If h_promhistory.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_promhistory.CreatedBy)
			End If
		End If
		If h_promhistory.CreatedOn.HasValue Then
			If h_promhistory.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_promhistory.CreatedOn)
			End If
		End If
		If h_promhistory.LastModifiedBy.HasValue Then
			If h_promhistory.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_promhistory.LastModifiedBy)
			End If
		End If
		If h_promhistory.LastModifiedOn.HasValue Then
			If h_promhistory.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_promhistory.LastModifiedOn)
			End If
		End If

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("PromHistoryId"), DbType.Int32, h_promhistory.PromHistoryId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region "Delete Methods"

	''' <summary>
	''' Deletes a record from the h_PromHistory table by its primary key.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	Public Overloads Shared Function Delete(ByVal h_promhistory As h_PromHistory) As Integer
		Return Delete(h_promhistory, Nothing, Nothing, string.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the h_PromHistory table by its primary key.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	Public Overloads Shared Function Delete(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction) As Integer
		Return Delete(h_promhistory, Nothing, transaction, string.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the h_PromHistory table by its primary key.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Delete(ByVal h_promhistory As h_PromHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(h_promhistory, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes records from the h_PromHistory table.
	''' </summary>
	''' <param name="criteria">The criteria to delete on.</param>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, string.Empty)
	End Function

	''' <summary>
	''' Deletes records from the h_PromHistory table.
	''' </summary>
	''' <param name="criteria">The criteria to delete on.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Deletes records from the h_PromHistory table.
	''' </summary>
	''' <param name="criteria">The criteria to delete on.</param>
	''' <param name="transaction">A Transaction object.</param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, string.Empty)
	End Function

	''' <summary>
	''' Deletes records from the h_PromHistory table.
	''' </summary>
	''' <param name="h_promhistory">A h_PromHistory object.</param>
	''' <param name="criteria">The criteria to delete on.</param>
	''' <param name="transaction">A Transaction object.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Delete(ByVal h_promhistory As h_PromHistory, ByVal criteria As String, ByVal transaction As DbTransaction,  ByVal connectionStringName As String ) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = New StringBuilder

		sqlQuery.AppendFormat("delete from h_PromHistory")

		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where PromHistoryId =  {0}", db.BuildParameterName("PromHistoryId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("PromHistoryId"), DbType.Int32, h_promhistory.PromHistoryId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region "RetrieveFromDataReader Method"

	''' <summary>
	''' Retrieves one or more h_PromHistory objects.
	''' </summary>
	''' <param name="criteria">The criteria to retrieve on.</param>
	''' <param name="connectionStringName">Name of the connection string.</param>
	Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_PromHistory)
		Dim sqlQuery As String = "select * from h_PromHistory"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery &= " where " & criteria
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlQuery), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If (Not dataReader Is Nothing) Then
				If (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves all h_PromHistory objects.
	''' </summary>
	Public Overloads Shared Function Retrieve() As List(Of h_PromHistory)
		Dim h_promhistoryObjects As List(Of h_PromHistory) = Retrieve(String.Empty, String.Empty)
		Return h_promhistoryObjects
	End Function

	''' <summary>
	''' Retrieves one or more h_PromHistory objects.
	''' </summary>
	''' <param name="criteria">The criteria to retrieve on.</param>
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of h_PromHistory)
		Dim h_promhistoryObjects As List(Of h_PromHistory) = Retrieve(criteria, String.Empty)
		Return h_promhistoryObjects
	End Function

#End Region

#Region "RetrieveByKey Methods"

	''' <summary>
	''' Selects a single record from the h_PromHistory table.
	''' </summary>
	''' <returns>A h_PromHistory object.</returns>
	Public Overloads Shared Function RetrieveByKey(ByVal promhistoryid As Integer, ByVal connectionStringName As String) As h_PromHistory
		Dim h_promhistoryList As List(Of h_PromHistory) = Retrieve(String.Format("PromHistoryId = {0}", promhistoryid), connectionStringName)
		If h_promhistoryList.Count = 0 Then
			Return Nothing
		Else
			Return h_promhistoryList(0)
		End If
	End Function

	''' <summary>
	''' Selects a single record from the h_PromHistory table.
	''' </summary>
	''' <returns>A h_PromHistory object.</returns>
	Public Overloads Shared Function RetrieveByKey(ByVal promhistoryid As Integer) As h_PromHistory
		Return RetrieveByKey(promhistoryid, String.Empty)
	End Function

#End Region

#Region "BuildList Method"

	''' <summary>
	''' Builds a list of h_PromHistory objects.
	''' </summary>
	''' <param name="dataReader">The DbDataReader object.</param>
	''' <returns>A collection of h_PromHistory objects.</returns>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_PromHistory)
		Dim h_promhistoryList As New List(Of h_PromHistory)
		Dim h_promhistory As h_PromHistory

		While dataReader.Read()
			h_promhistory = New h_PromHistory()

			If Not IsDBNull(dataReader("PromHistoryId")) Then
				h_promhistory.PromHistoryId = CInt(dataReader("PromHistoryId"))
			End If
			If Not IsDBNull(dataReader("EmployeeId")) Then
				h_promhistory.EmployeeId = CInt(dataReader("EmployeeId"))
			End If
			If Not IsDBNull(dataReader("PromDate")) Then
				h_promhistory.PromDate = CDate(dataReader("PromDate"))
			End If
			If Not IsDBNull(dataReader("DesignationId")) Then
				h_promhistory.DesignationId = CInt(dataReader("DesignationId"))
			End If
			If Not IsDBNull(dataReader("StepId")) Then
				h_promhistory.StepId = CInt(dataReader("StepId"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				h_promhistory.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				h_promhistory.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				h_promhistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				h_promhistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If

			h_promhistoryList.Add(h_promhistory)
		End While
		Return h_promhistoryList
	End Function

#End Region

#Region "BuildList Method"

	''' <summary>
	''' Builds a list of h_PromHistory objects.
	''' </summary>
	''' <param name="dt">The datatable</param>
	''' <returns>A collection of h_PromHistory objects.</returns>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_PromHistory)
		If (dt.Rows.Count = 0) Then
			Return Nothing
		Else
			Dim h_promhistoryList As New List(Of h_PromHistory)
			Dim h_promhistory As h_PromHistory = New h_PromHistory()
			Dim dr As DataRow
			Dim pis As Reflection.PropertyInfo() = h_promhistory.GetType().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				h_promhistory = New h_PromHistory()

				For Each pi As Reflection.PropertyInfo In pis
					If dr(pi.Name) Is System.DBNull.Value Then
						pi.SetValue(h_promhistory, Nothing, Nothing)
					Else
						pi.SetValue(h_promhistory, dr(pi.Name), Nothing)
					End If
				Next
				h_promhistoryList.Add(h_promhistory)
			Next
			h_promhistory = Nothing
			pis = Nothing
			Return h_promhistoryList
		End If
	End Function

#End Region

#Region "To DataTable Method"

	''' <summary>
	''' Retrieves datatable.
	''' </summary>
	''' <returns>A DataTable of h_PromHistory objects.</returns>
	Public Shared Function ToDataTable(ByVal h_promhistoryList As List(Of h_PromHistory)) As DataTable
		If (h_promhistoryList.Count = 0) Then
			Return Nothing
		Else
			Dim h_promhistory As h_PromHistory
			Dim pis As Reflection.PropertyInfo() = h_promhistoryList.Item(0).GetType().GetProperties()
			Dim dt As New DataTable
			Dim dr As DataRow

			For Each pi As Reflection.PropertyInfo In pis
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
			Next

			For i As Integer = 0 To h_promhistoryList.Count - 1
				h_promhistory = h_promhistoryList.Item(i)

				dr = dt.NewRow()

				For Each pi As Reflection.PropertyInfo In pis
					If pi.GetValue(h_promhistory, Nothing) Is Nothing Then
						dr(pi.Name) = System.DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(h_promhistory, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			pis = Nothing
			h_promhistory = Nothing
			Return dt
		End If
	End Function

#End Region

End Class
End Namespace
