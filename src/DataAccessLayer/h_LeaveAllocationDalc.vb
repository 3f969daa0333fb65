Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Data Access Class for h_LeaveAllocation
	''' </summary>
	Public Class h_LeaveAllocationDalc
		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>		
		''' <param name="h_leaveallocation">Model object to be inserted</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation)
			Insert(h_leaveallocation, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be inserted.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByVal connectionStringName As String)
			Insert(h_leaveallocation, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>		
		''' <param name="h_leaveallocation">Model object to be inserted</param>
		''' <param name="LeaveAllocationId">Receives the LeaveAllocationId of the new h_LeaveAllocation record</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByRef LeaveAllocationId As Integer)
			Insert(h_leaveallocation, Nothing, String.Empty, LeaveAllocationId)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be inserted.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		''' <param name="LeaveAllocationId">Receives the LeaveAllocationId of the new h_LeaveAllocation record</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByVal connectionStringName As String, ByRef LeaveAllocationId As Integer)
			Insert(h_leaveallocation, Nothing, connectionStringName, LeaveAllocationId)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>		
		''' <param name="h_leaveallocation">Model object to be inserted</param>
		''' <param name="transaction">The transaction that this insert command runs under.</param>
		''' <param name="LeaveAllocationId">Receives the LeaveAllocationId of the new h_LeaveAllocation record</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction, ByRef LeaveAllocationId As Integer)
			Insert(h_leaveallocation, transaction, String.Empty, LeaveAllocationId)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be inserted.</param>
		''' <param name="transaction">The transaction that this insert command runs under.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(h_leaveallocation, transaction, connectionStringName, 0)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be inserted.</param>
		''' <param name="transaction">The transaction that this insert command runs under.</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction)
			Insert(h_leaveallocation, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' Inserts a h_LeaveAllocation record into the database. If an open transaction
		''' is passed into this method, then this insert command will run on that
		''' transaction. Otherwise, it will create a new connection and run on that connection.
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be inserted.</param>
		''' <param name="transaction">The transaction object for the insert command to run under. This can be null.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		''' <param name="LeaveAllocationId">The primary key of the table.</param>
		Public Overloads Shared Sub Insert(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LeaveAllocationId As Integer)
			Dim db As Database	' The database object
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim command As DbCommand	' The insert command object.
			Dim sqlCommand As StringBuilder = New StringBuilder
			Dim paramValue As Object

			sqlCommand.Append("insert into h_LeaveAllocation(")
			sqlCommand.Append("[DesignationId], [FinancialYearId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("DesignationId"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FinancialYearId"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")

			command = db.GetSqlStringCommand(sqlCommand.ToString())

			If h_leaveallocation.DesignationId IsNot Nothing Then
				paramValue = h_leaveallocation.DesignationId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("DesignationId"), DbType.Int32, paramValue)

			If h_leaveallocation.FinancialYearId IsNot Nothing Then
				paramValue = h_leaveallocation.FinancialYearId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("FinancialYearId"), DbType.Int32, paramValue)

			If h_leaveallocation.CreatedBy IsNot Nothing Then
				paramValue = h_leaveallocation.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If h_leaveallocation.CreatedOn IsNot Nothing AndAlso h_leaveallocation.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = h_leaveallocation.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If h_leaveallocation.LastModifiedBy IsNot Nothing Then
				paramValue = h_leaveallocation.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If h_leaveallocation.LastModifiedOn IsNot Nothing AndAlso h_leaveallocation.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = h_leaveallocation.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			Try
				If transaction Is Nothing Then
					 LeaveAllocationId = CInt(db.ExecuteScalar(command))
				Else
					 LeaveAllocationId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As Exception

				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation) As Integer
			Update = Update(h_leaveallocation, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' <param name="transaction">The transaction object this command runs under.</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction) As Integer
			Update = Update(h_leaveallocation, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' <param name="transaction">The transaction object this command runs under.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Update = Update(h_leaveallocation, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' <param name="criteria">The filter expression that decides the rows getting updated.</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation, ByVal criteria As String) As Integer
			Update = Update(h_leaveallocation, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' <param name="criteria">The filter expression that decides the rows getting updated.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Update = Update(h_leaveallocation, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' <param name="criteria">The filter expression that decides the rows getting updated.</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		''' <param name="transaction">The transaction object this command runs under.</param>
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Update = Update(h_leaveallocation, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the h_LeaveAllocation table. 
		''' </summary>
		''' <param name="h_leaveallocation">The model object to be updated.</param>
		''' <param name="criteria">The filter expression that decides the rows getting updated.</param>
		''' <param name="transaction">The transaction object this command runs under.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Update(ByVal h_leaveallocation As h_LeaveAllocation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim command As DbCommand
			Dim sqlQuery As StringBuilder = New StringBuilder
			
			If h_leaveallocation.DesignationId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId"))
			End If
			If h_leaveallocation.FinancialYearId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
			End If
			If h_leaveallocation.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If h_leaveallocation.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If h_leaveallocation.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If h_leaveallocation.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' if no filter criteria is passed in, we update only by primary key here.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  LeaveAllocationId = {0}", db.BuildParameterName("LeaveAllocationId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			sqlQuery.Insert(0, "update h_LeaveAllocation set ")
			command = db.GetSqlStringCommand(sqlQuery.ToString())
			
			If h_leaveallocation.DesignationId IsNot Nothing Then
 				If h_leaveallocation.DesignationId.Value = Integer.MinValue Then
 					db.AddInParameter(command, db.BuildParameterName("DesignationId"), DbType.Int32, DBNull.Value)
 				Else
 					db.AddInParameter(command, db.BuildParameterName("DesignationId"), DbType.Int32, h_leaveallocation.DesignationId)
 				End If
			End If
			If h_leaveallocation.FinancialYearId IsNot Nothing Then
 				If h_leaveallocation.FinancialYearId.Value = Integer.MinValue Then
 					db.AddInParameter(command, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
 				Else
 					db.AddInParameter(command, db.BuildParameterName("FinancialYearId"), DbType.Int32, h_leaveallocation.FinancialYearId)
 				End If
			End If
			If h_leaveallocation.CreatedBy IsNot Nothing Then
 				If h_leaveallocation.CreatedBy.Value = Integer.MinValue Then
 					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
 				Else
 					db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, h_leaveallocation.CreatedBy)
 				End If
			End If
			If h_leaveallocation.CreatedOn IsNot Nothing Then
 				If h_leaveallocation.CreatedOn.Value = DateTime.MinValue Then
 					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
 				Else
 					db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_leaveallocation.CreatedOn)
 				End If
			End If
			If h_leaveallocation.LastModifiedBy IsNot Nothing Then
 				If h_leaveallocation.LastModifiedBy.Value = Integer.MinValue Then
 					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
 				Else
 					db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_leaveallocation.LastModifiedBy)
 				End If
			End If
			If h_leaveallocation.LastModifiedOn IsNot Nothing Then
 				If h_leaveallocation.LastModifiedOn.Value = DateTime.MinValue Then
 					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
 				Else
 					db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_leaveallocation.LastModifiedOn)
 				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
 				db.AddInParameter(command, db.BuildParameterName("LeaveAllocationId"), DbType.Int32, h_leaveallocation.LeaveAllocationId)
			End If
			Try
				If transaction Is Nothing Then
					Update = db.ExecuteNonQuery(command)
				Else
					Update = db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Deletes a record from the h_LeaveAllocation table by its primary key.
		''' </summary>
		''' <param name="h_leaveallocation">model object to delete</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Function Delete(ByVal h_leaveallocation As h_LeaveAllocation) As Integer
			Return Delete(h_leaveallocation, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the h_LeaveAllocation table by its primary key.
		''' </summary>
		''' <param name="h_leaveallocation">model object to delete</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		''' <param name="transaction">The transaction object this command runs under.</param>
		Public Overloads Shared Function Delete(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction) As Integer
			Return Delete(h_leaveallocation, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the h_LeaveAllocation table by its primary key.
		''' </summary>
		''' <param name="h_leaveallocation">model object to delete</param>
		''' <param name="transaction">The transaction object this command runs under.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Delete(ByVal h_leaveallocation As h_LeaveAllocation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(h_leaveallocation, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the h_LeaveAllocation table by the filter criteria.
		''' </summary>
		''' <param name="criteria">filter expression that determines the rows getting deleted.</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the h_LeaveAllocation table by the filter criteria.
		''' </summary>
		''' <param name="criteria">filter expression that determines the rows getting deleted.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the h_LeaveAllocation table by the filter criteria.
		''' </summary>
		''' <param name="criteria">filter expression that determines the rows getting deleted.</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		''' <param name="transaction">The transaction object this command runs under.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the h_LeaveAllocation table by primary key or by the filter criteria.
		''' </summary>
		''' <param name="h_leaveallocation">model object to delete</param>
		''' <param name="criteria">filter expression that determines the rows getting deleted.</param>
		''' <param name="transaction">The transaction object this command runs under.</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Delete(ByVal h_leaveallocation As h_LeaveAllocation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim command As DbCommand

			Dim sqlQuery As StringBuilder = New StringBuilder
			sqlQuery.AppendFormat("delete from h_LeaveAllocation")

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where LeaveAllocationId =  {0}", db.BuildParameterName("LeaveAllocationId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			command = db.GetSqlStringCommand(sqlQuery.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("LeaveAllocationId"), DbType.Int32, h_leaveallocation.LeaveAllocationId)
			End If

			Try
				If transaction Is Nothing Then
					Delete = db.ExecuteNonQuery(command)
				Else
					Delete = db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves records of h_LeaveAllocation from the database by the filter criteria.
		''' </summary>
		''' <param name="criteria">criteria expression</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_LeaveAllocation)
			Dim query As String = "select * from h_LeaveAllocation"
			If Not String.IsNullOrEmpty(criteria) Then
				query += " where " + criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim reader As IDataReader = Nothing
			Try
				reader = db.ExecuteReader(CommandType.Text, query)
				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				If reader IsNot Nothing AndAlso (Not reader.IsClosed) Then
					reader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves all the records of h_LeaveAllocation
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of h_LeaveAllocation)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records of h_LeaveAllocation from the database by the filter criteria
		''' </summary>
		''' <param name="criteria">string giving the filter criteria.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of h_LeaveAllocation)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a h_LeaveAllocation record by its primary key.
		''' </summary>
		''' <param name="leaveallocationid">The current value of LeaveAllocationId</param>
		''' <param name="connectionStringName">Connection String to be used.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal leaveallocationid As Integer, ByVal connectionStringName As String) As h_LeaveAllocation
			Dim h_leaveallocationList As List(Of h_LeaveAllocation) = Retrieve(String.Format("LeaveAllocationId = {0}", leaveallocationid), connectionStringName)
			If h_leaveallocationList.Count = 0 Then
				Return Nothing
			Else
				Return h_leaveallocationList(0)
			End If
		End Function

		''' <summary>
		''' Retrieves a h_LeaveAllocation record by its primary key.
		''' </summary>
		''' <param name="leaveallocationid">The current value of LeaveAllocationId</param>
		''' Uses ConfigManager.ConnectionStringName to get config here.
		Public Overloads Shared Function RetrieveByKey(ByVal leaveallocationid As Integer) As h_LeaveAllocation
			Return RetrieveByKey(leaveallocationid, String.Empty)
		End Function

		''' <summary>
		''' Creates a list of h_LeaveAllocation using the data in an IDataReader.
		''' </summary>
		''' <param name="dataReader">IDataReader containing h_LeaveAllocation records.</param>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of h_LeaveAllocation)
			Dim h_leaveallocationList As List(Of h_LeaveAllocation) = New List(Of h_LeaveAllocation)
			Dim h_leaveallocation As h_LeaveAllocation
			While dataReader.Read()
				h_leaveallocation = New h_LeaveAllocation()
				If (DBNull.Value IsNot dataReader("LeaveAllocationId")) Then
					h_leaveallocation.LeaveAllocationId = CInt(dataReader("LeaveAllocationId"))
				End If
				If (DBNull.Value IsNot dataReader("DesignationId")) Then
					h_leaveallocation.DesignationId = CInt(dataReader("DesignationId"))
				End If
				If (DBNull.Value IsNot dataReader("FinancialYearId")) Then
					h_leaveallocation.FinancialYearId = CInt(dataReader("FinancialYearId"))
				End If
				If (DBNull.Value IsNot dataReader("CreatedBy")) Then
					h_leaveallocation.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If (DBNull.Value IsNot dataReader("CreatedOn")) Then
					h_leaveallocation.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If (DBNull.Value IsNot dataReader("LastModifiedBy")) Then
					h_leaveallocation.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If (DBNull.Value IsNot dataReader("LastModifiedOn")) Then
					h_leaveallocation.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				h_leaveallocationList.Add(h_leaveallocation)
			End While
			Return h_leaveallocationList
		End Function

		''' <summary>
		''' Populates a List of h_LeaveAllocation from a DataTable.
		''' </summary>
		''' <param name="dt">DataTable containing h_LeaveAllocation records.</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_LeaveAllocation)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim h_leaveallocationList As List(Of h_LeaveAllocation) = New List(Of h_LeaveAllocation)
			Dim objh_LeaveAllocation As h_LeaveAllocation = New h_LeaveAllocation
			Dim objType As System.Type = objh_LeaveAllocation.GetType
			Dim objProperties As System.Reflection.PropertyInfo() = objType.GetProperties
			Dim dr As DataRow
			For i As Integer = 0 To dt.Rows.Count - 1 Step 1
				dr = dt.Rows(i)
				objh_LeaveAllocation = New h_LeaveAllocation
				For Each p As Reflection.PropertyInfo In objProperties
					If dr(p.Name) Is DBNull.Value Then
						p.SetValue(objh_LeaveAllocation, Nothing, Nothing)
					Else
						p.SetValue(objh_LeaveAllocation, dr(p.Name), Nothing)
					End If
				Next
				h_leaveallocationList.Add(objh_LeaveAllocation)
			Next
			objh_LeaveAllocation = Nothing
			objProperties = Nothing
			Return h_leaveallocationList
		End Function

		''' <summary>
		''' Populates a datatable from a List of h_LeaveAllocation.
		''' </summary>
		''' <param name="h_leaveallocationList">List of h_LeaveAllocation.</param>
		Public Shared Function ToDataTable(ByVal h_leaveallocationList As List(Of h_LeaveAllocation)) As DataTable
			If h_leaveallocationList.Count = 0 Then
				Return Nothing
			End If
			Dim dt As DataTable
			Dim dr As DataRow
			Dim objh_LeaveAllocation As h_LeaveAllocation
			Dim objType As System.Type = h_leaveallocationList(0).GetType
			Dim objProperties As System.Reflection.PropertyInfo() = objType.GetProperties
			dt = New DataTable()
			Dim i As Integer
			For i = 0 To objProperties.Length - 1
				Dim p As Reflection.PropertyInfo = objProperties(i)
				If p.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
			Next
			For i = 0 To h_leaveallocationList.Count - 1
				objh_LeaveAllocation = h_leaveallocationList(i)
				dr = dt.NewRow()
				For j As Integer = 0 To objProperties.Length - 1
					Dim p As Reflection.PropertyInfo = objProperties(j)
					If p.GetValue(objh_LeaveAllocation, Nothing) Is Nothing Then
						dr(p.Name) = DBNull.Value
					Else
						dr(p.Name) = p.GetValue(objh_LeaveAllocation, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			objProperties = Nothing
			Return dt
		End Function

	End Class
End Namespace
