Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Data access methods for the 'hd_lc_Enclosure' table.
	''' </summary>
	Public Class hd_lc_EnclosureDalc

#Region "Insert Methods"
		''' <summary>
		''' Inserts a record into the 'hd_lc_Enclosure' table.
		''' </summary>
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure)
			Insert(hd_lc_enclosure, Nothing, String.Empty, 0)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal connectionStringName As String)
			Insert(hd_lc_enclosure, Nothing, connectionStringName, 0)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="LCEnclosureId"> LCEnclosureId (out parameter). This will be set to the value of column 'LCEnclosureId' in the inserted record.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByRef LCEnclosureId As Integer)
			Insert(hd_lc_enclosure, Nothing, String.Empty, LCEnclosureId)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		''' <param name="LCEnclosureId"> LCEnclosureId (out parameter). This will be set to the value of column 'LCEnclosureId' in the inserted record.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal connectionStringName As String, ByRef LCEnclosureId As Integer)
			Insert(hd_lc_enclosure, Nothing, connectionStringName, LCEnclosureId)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="LCEnclosureId"> LCEnclosureId (out parameter). This will be set to the value of column 'LCEnclosureId' in the inserted record.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction, ByRef LCEnclosureId As Integer)
			Insert(hd_lc_enclosure, transaction, String.Empty, LCEnclosureId)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(hd_lc_enclosure, transaction, connectionStringName, Nothing)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction)
			Insert(hd_lc_enclosure, transaction, String.Empty, Nothing)
		End Sub
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be inserted.</param>		
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		''' <param name="LCEnclosureId"> LCEnclosureId (out parameter). This will be set to the value of column 'LCEnclosureId' in the inserted record.</param>		
		''' <remarks>The member   {LCEnclosureId} does not participate in the insert operation because its identity column in database and automatically generated.</remarks>
		Overloads Public Shared Sub Insert(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCEnclosureId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As String
			Dim value As Object

			Dim strSQL As New StringBuilder

			strSQL.Append("insert into hd_lc_Enclosure(")

			strSQL.Append("[LCApplicationId], [EnclosureDoc], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

			strSQL.Append(") values( ")

			strSQL.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
			strSQL.AppendFormat(",{0}", db.BuildParameterName("EnclosureDoc"))
			strSQL.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			strSQL.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			strSQL.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			strSQL.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			strSQL.Append(")")
			strSQL.Append(" select scope_identity()")

			sqlCommand = strSQL.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			If hd_lc_enclosure.LCApplicationId.HasValue Then
				value = hd_lc_enclosure.LCApplicationId
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, value)

			If Not hd_lc_enclosure.EnclosureDoc Is Nothing Then
				value = hd_lc_enclosure.EnclosureDoc
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EnclosureDoc"), DbType.[String], value)

			If hd_lc_enclosure.CreatedBy.HasValue Then
				value = hd_lc_enclosure.CreatedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

			If hd_lc_enclosure.CreatedOn.HasValue AndAlso hd_lc_enclosure.CreatedOn.Value <> DateTime.MinValue Then
				value = hd_lc_enclosure.CreatedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

			If hd_lc_enclosure.LastModifiedBy.HasValue Then
				value = hd_lc_enclosure.LastModifiedBy
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

			If hd_lc_enclosure.LastModifiedOn.HasValue AndAlso hd_lc_enclosure.LastModifiedOn.Value <> DateTime.MinValue Then
				value = hd_lc_enclosure.LastModifiedOn
			Else
				value = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)


			Try
				If transaction Is Nothing Then
					LCEnclosureId = CInt(db.ExecuteScalar(dbCommand))
				Else
					LCEnclosureId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		'''	Updates a record in the 'hd_lc_Enclosure' table.
		''' </summary>
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure) As Integer
			Return Update(hd_lc_enclosure, Nothing, Nothing, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction) As Integer
			Return Update(hd_lc_enclosure, Nothing, transaction, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(hd_lc_enclosure, Nothing, transaction, connectionStringName)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		''' <param name="criteria">Extra criteria for update operation.</param>
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal criteria As String) As Integer
			Return Update(hd_lc_enclosure, criteria, Nothing, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		''' <param name="criteria">Extra criteria for update operation.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(hd_lc_enclosure, criteria, Nothing, connectionStringName)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		''' <param name="criteria">Extra criteria for update operation.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(hd_lc_enclosure, criteria, transaction, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that contains the column values to be updated.</param>
		''' <param name="criteria">Extra criteria for update operation.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		Overloads Public Shared Function Update(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim strSQL As New StringBuilder

			If hd_lc_enclosure.LCApplicationId.HasValue Then
				If Not String.IsNullOrEmpty(strSQL.ToString()) Then
					strSQL.Append(", ")
				End If
				strSQL.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
			End If
			If Not hd_lc_enclosure.EnclosureDoc Is Nothing Then
				If Not String.IsNullOrEmpty(strSQL.ToString()) Then
					strSQL.Append(", ")
				End If
				strSQL.AppendFormat("EnclosureDoc = {0}", db.BuildParameterName("EnclosureDoc"))
			End If
			If hd_lc_enclosure.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(strSQL.ToString()) Then
					strSQL.Append(", ")
				End If
				strSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If hd_lc_enclosure.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(strSQL.ToString()) Then
					strSQL.Append(", ")
				End If
				strSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If hd_lc_enclosure.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(strSQL.ToString()) Then
					strSQL.Append(", ")
				End If
				strSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If hd_lc_enclosure.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(strSQL.ToString()) Then
					strSQL.Append(", ")
				End If
				strSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If strSQL.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				strSQL.AppendFormat("  where  LCEnclosureId = {0}", db.BuildParameterName("LCEnclosureId"))
			Else
				strSQL.AppendFormat(" where {0}", criteria)
			End If

			strSQL.Insert(0, "update hd_lc_Enclosure set ")

			sqlCommand = strSQL.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			If hd_lc_enclosure.LCApplicationId.HasValue Then
				If (hd_lc_enclosure.LCApplicationId.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LCApplicationId"), DbType.Int32, hd_lc_enclosure.LCApplicationId)
				End If
			End If
			If Not hd_lc_enclosure.EnclosureDoc Is Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EnclosureDoc"), DbType.[String], hd_lc_enclosure.EnclosureDoc)
			End If
			If hd_lc_enclosure.CreatedBy.HasValue Then
				If (hd_lc_enclosure.CreatedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, hd_lc_enclosure.CreatedBy)
				End If
			End If
			If hd_lc_enclosure.CreatedOn.HasValue Then
				If (hd_lc_enclosure.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, hd_lc_enclosure.CreatedOn)
				End If
			End If
			If hd_lc_enclosure.LastModifiedBy.HasValue Then
				If (hd_lc_enclosure.LastModifiedBy.Value = Integer.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, hd_lc_enclosure.LastModifiedBy)
				End If
			End If
			If hd_lc_enclosure.LastModifiedOn.HasValue Then
				If (hd_lc_enclosure.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, hd_lc_enclosure.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LCEnclosureId"), DbType.Int32, hd_lc_enclosure.LCEnclosureId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Deletes a record from the 'hd_lc_Enclosure' table by its primary key.
		''' </summary>
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that must contain the Primary Key members.</param>
		Overloads Public Shared Function Delete(ByVal hd_lc_enclosure As hd_lc_Enclosure) As Integer
			Return Delete(hd_lc_enclosure, Nothing, Nothing, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that must contain the Primary Key members.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		Overloads Public Shared Function Delete(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction) As Integer
			Return Delete(hd_lc_enclosure, Nothing, transaction, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that must contain the Primary Key members.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		Overloads Public Shared Function Delete(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(hd_lc_enclosure, Nothing, transaction, connectionStringName)
		End Function
		''' <param name="criteria">Extra criteria for delete operation.</param>
		Overloads Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		''' <param name="criteria">Extra criteria for delete operation.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		Overloads Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		''' <param name="criteria">Extra criteria for delete operation.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		Overloads Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		''' <param name="hd_lc_Enclosure">An instance of <see cref="hd_lc_Enclosure"/> class that must contain the Primary Key members.</param>
		''' <param name="criteria">Extra criteria for delete operation.</param>
		''' <param name="transaction">Database transaction to which this command should participate.</param>		
		''' <param name="connectionStringName">ConnectionStringName to be used for connection from the connection strings configured.</param>		
		Overloads Public Shared Function Delete(ByVal hd_lc_enclosure As hd_lc_Enclosure, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As String

			Dim strSQL As New StringBuilder

			strSQL.AppendFormat("delete from hd_lc_Enclosure")
			If String.IsNullOrEmpty(criteria) Then
				strSQL.AppendFormat(" where LCEnclosureId =  {0}", db.BuildParameterName("LCEnclosureId"))
			Else
				strSQL.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = strSQL.ToString()

			dbCommand = db.GetSqlStringCommand(sqlCommand)

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LCEnclosureId"), DbType.Int32, hd_lc_enclosure.LCEnclosureId)
			End If

			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As System.Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function


#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Retrives a list of 'hd_lc_Enclosure' table records.
		''' </summary>
		''' <returns>A collection of <see cref="hd_lc_Enclosure"/> objects.</returns>		
		Overloads Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of hd_lc_Enclosure)
			Dim sqlCommand As String = "select * from hd_lc_Enclosure"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing

			Try
				dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try

		End Function

		Overloads Public Shared Function Retrieve() As List(Of hd_lc_Enclosure)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Overloads Public Shared Function Retrieve(ByVal criteria As String) As List(Of hd_lc_Enclosure)
			Return Retrieve(criteria, String.Empty)
		End Function

		Overloads Public Shared Function RetrieveByKey(ByVal lcenclosureid As Integer, ByVal connectionStringName As String) As hd_lc_Enclosure
			Dim hd_lc_enclosureList As List(Of hd_lc_Enclosure) = Retrieve(String.Format("LCEnclosureId = {0}", lcenclosureid), connectionStringName)
			If (hd_lc_enclosureList.Count = 0) Then
				Return Nothing
			End If
			Return hd_lc_enclosureList(0)
		End Function

		Overloads Public Shared Function RetrieveByKey(ByVal lcenclosureid As Integer) As hd_lc_Enclosure
			Return RetrieveByKey(lcenclosureid, String.Empty)
		End Function

		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of hd_lc_Enclosure)
			Dim hd_lc_enclosureList As List(Of hd_lc_Enclosure) = New List(Of hd_lc_Enclosure)
			Dim hd_lc_enclosure As hd_lc_Enclosure

			While dataReader.Read()
				hd_lc_enclosure = New hd_lc_Enclosure()

				If Not IsDBNull(dataReader("LCEnclosureId")) Then hd_lc_enclosure.LCEnclosureId = CType(dataReader("LCEnclosureId"), Int32)
				If Not IsDBNull(dataReader("LCApplicationId")) Then hd_lc_enclosure.LCApplicationId = CType(dataReader("LCApplicationId"), Int32)
				If Not IsDBNull(dataReader("EnclosureDoc")) Then hd_lc_enclosure.EnclosureDoc = CType(dataReader("EnclosureDoc"), String)
				If Not IsDBNull(dataReader("CreatedBy")) Then hd_lc_enclosure.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				If Not IsDBNull(dataReader("CreatedOn")) Then hd_lc_enclosure.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then hd_lc_enclosure.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then hd_lc_enclosure.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

				hd_lc_enclosureList.Add(hd_lc_enclosure)
			End While

			Return hd_lc_enclosureList
		End Function

#End Region

#Region "Helper Methods"
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of hd_lc_Enclosure)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim listOfObjects As List(Of hd_lc_Enclosure) = New List(Of hd_lc_Enclosure)
			Dim row As DataRow
			Dim hd_lc_enclosure As New hd_lc_Enclosure()
			Dim properties() As PropertyInfo = hd_lc_enclosure.GetType().GetProperties()
			Dim iIndex As Integer
			Dim iPropIndex As Integer
			For iIndex = 0 To dt.Rows.Count - 1
				row = dt.Rows(iIndex)
				hd_lc_enclosure = New hd_lc_Enclosure()
				For iPropIndex = 0 To properties.Length - 1
					Dim prop As PropertyInfo = properties(iPropIndex)
					If row.Item(prop.Name) Is DBNull.Value Then
						prop.SetValue(hd_lc_enclosure, Nothing, Nothing)
					Else
						prop.SetValue(hd_lc_enclosure, row.Item(prop.Name), Nothing)
					End If
				Next
				listOfObjects.Add(hd_lc_enclosure)
			Next
			hd_lc_enclosure = Nothing
			properties = Nothing
			Return listOfObjects
		End Function

		Public Shared Function ToDataTable(ByVal hd_lc_enclosureList As List(Of hd_lc_Enclosure)) As DataTable
			If hd_lc_enclosureList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As PropertyInfo = hd_lc_enclosureList(0).GetType().GetProperties()
			Dim table As New DataTable()
			Dim tableRow As DataRow
			For indexCounter As Integer = 0 To properties.Length - 1
				Dim prop As PropertyInfo = properties(indexCounter)
				If (prop.PropertyType.IsGenericType) Then
					table.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
			Next
			For index As Integer = 0 To hd_lc_enclosureList.Count - 1
				Dim hd_lc_enclosure As hd_lc_Enclosure = hd_lc_enclosureList(index)
				tableRow = table.NewRow()
				For inIndex As Integer = 0 To properties.Length - 1
					Dim prop As PropertyInfo = properties(inIndex)
					If (prop.GetValue(hd_lc_enclosure, Nothing) Is Nothing) Then
						tableRow(prop.Name) = DBNull.Value
					Else
						tableRow(prop.Name) = prop.GetValue(hd_lc_enclosure, Nothing)
					End If
				Next
				table.Rows.Add(tableRow)
			Next
			tableRow = Nothing
			properties = Nothing
			Return table
		End Function


#End Region

	End Class

End Namespace
