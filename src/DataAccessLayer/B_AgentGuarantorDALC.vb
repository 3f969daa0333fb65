#Region "Using directives"
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
Public Class b_AgentGuarantorDalc

#Region "Insert Method"

	''' <summary>
	''' Insert records into the b_AgentGuarantor table
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor)
		Insert(b_agentguarantor, Nothing, String.Empty, 0)
	End Sub

	''' <summary>
	''' Insert data into b_AgentGuarantor table as a b_AgentGuarantor object with connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByVal connectionStringName As String)
		Insert(b_agentguarantor, Nothing, connectionStringName, 0)
	End Sub

	''' <summary>
	''' Insert data into b_AgentGuarantor table as a b_AgentGuarantor object and returns a inserted primary key
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="AgentGuarantorId">out AgentGuarantorId value</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByRef AgentGuarantorId As Integer)
		Insert(b_agentguarantor, Nothing, String.Empty, AgentGuarantorId)
	End Sub

	''' <summary>
	''' Insert data into b_AgentGuarantor table as a b_AgentGuarantor object with appropriate connection string name and returns inserted Primary key
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="connectionStringName">Connection string name</param>
	''' <param name="AgentGuarantorId">out AgentGuarantorId value</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByVal connectionStringName As String, ByRef AgentGuarantorId As Integer)
		Insert(b_agentguarantor, Nothing, connectionStringName, AgentGuarantorId)
	End Sub

	''' <summary>
	''' Insert records into the b_AgentGuarantor table under a transaction and returns inserted Primary key
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="AgentGuarantorId">out AgentGuarantorId value</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction, ByRef AgentGuarantorId As Integer)
		Insert(b_agentguarantor, transaction, String.Empty, AgentGuarantorId)
	End Sub

	''' <summary>
	''' Insert data into b_AgentGuarantor table as a b_AgentGuarantor object with transaction object and connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">transaction object</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Insert(b_agentguarantor, transaction, connectionStringName, 0)
	End Sub

	''' <summary>
	''' Insert data into b_AgentGuarantor table as a b_AgentGuarantor object under a transaction
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction)
		Insert(b_agentguarantor, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' Insert data into b_AgentGuarantor table as a b_AgentGuarantor object under a transaction and returns inserted Primary key
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="connectionStringName">Connection string name</param>
	''' <param name="AgentGuarantorId">out AgentGuarantorId value</param>
	Public Shared Sub Insert(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AgentGuarantorId As Integer)
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlCmd As New StringBuilder()
		sqlCmd.Append("insert into b_AgentGuarantor(")
		sqlCmd.Append("[AgentId], [GuarantorName], [AddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCmd.Append(") values( ")
		sqlCmd.AppendFormat("{0}", db.BuildParameterName("AgentId"))
		sqlCmd.AppendFormat(", {0}", db.BuildParameterName("GuarantorName"))
		sqlCmd.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
		sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlCmd.Append(")")
		sqlCmd.Append(" select scope_identity()")


		cmd = db.GetSqlStringCommand(sqlCmd.ToString())
		Dim objagentid As Object
		If b_agentguarantor.AgentId IsNot Nothing Then
			objagentid = b_agentguarantor.AgentId
		Else
			objagentid = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AgentId"), DbType.Int32, objagentid)

		Dim objguarantorname As Object
		If b_agentguarantor.GuarantorName IsNot Nothing Then
			objguarantorname = b_agentguarantor.GuarantorName
		Else
			objguarantorname = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("GuarantorName"), DbType.String, objguarantorname)

		Dim objaddressid As Object
		If b_agentguarantor.AddressId IsNot Nothing Then
			objaddressid = b_agentguarantor.AddressId
		Else
			objaddressid = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, objaddressid)

		Dim objcreatedby As Object
		If b_agentguarantor.CreatedBy IsNot Nothing Then
			objcreatedby = b_agentguarantor.CreatedBy
		Else
			objcreatedby = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objcreatedby)

		Dim objcreatedon As Object
		If b_agentguarantor.CreatedOn IsNot Nothing AndAlso b_agentguarantor.CreatedOn.Value <> DateTime.MinValue Then
			objcreatedon = b_agentguarantor.CreatedOn
		Else
			objcreatedon = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objcreatedon)

		Dim objlastmodifiedby As Object
		If b_agentguarantor.LastModifiedBy IsNot Nothing Then
			objlastmodifiedby = b_agentguarantor.LastModifiedBy
		Else
			objlastmodifiedby = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objlastmodifiedby)

		Dim objlastmodifiedon As Object
		If b_agentguarantor.LastModifiedOn IsNot Nothing AndAlso b_agentguarantor.LastModifiedOn.Value <> DateTime.MinValue Then
			objlastmodifiedon = b_agentguarantor.LastModifiedOn
		Else
			objlastmodifiedon = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objlastmodifiedon)

		Try
			If transaction Is Nothing Then
				AgentGuarantorId = CType(db.ExecuteScalar(cmd), Integer)
			Else
				AgentGuarantorId = CType(db.ExecuteScalar(cmd, transaction), Integer)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' close the connection, if it is open
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try

	End Sub

#End Region

#Region "Update Method"

	''' <summary>
	''' update data of b_AgentGuarantor table as a b_AgentGuarantor object using default connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor) As Integer
		Return Update(b_agentguarantor, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Update data of b_AgentGuarantor table as a b_AgentGuarantor object with transaction
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction) As Integer
		Return Update(b_agentguarantor, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Update data of b_AgentGuarantor table as a b_AgentGuarantor object with transaction and connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(b_agentguarantor, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Update data of b_AgentGuarantor table as a b_AgentGuarantor object with criteria
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="criteria">Criteria</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor, ByVal criteria As String) As Integer
		Return Update(b_agentguarantor, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Update data of b_AgentGuarantor table as a b_AgentGuarantor object with criteria and connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="criteria">Criteria</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(b_agentguarantor, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Update data of b_AgentGuarantor table as a b_AgentGuarantor object with criteria and transaction
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="criteria">Criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(b_agentguarantor, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Update data of b_AgentGuarantor table as a b_AgentGuarantor object with criteria, transaction and connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="criteria">Criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Update(ByVal b_agentguarantor As b_AgentGuarantor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlCmd As New StringBuilder()

		If b_agentguarantor.AgentId IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("AgentId = {0}", db.BuildParameterName("AgentId"))
		End If
		If b_agentguarantor.GuarantorName IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("GuarantorName = {0}", db.BuildParameterName("GuarantorName"))
		End If
		If b_agentguarantor.AddressId IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
		End If
		If b_agentguarantor.CreatedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If b_agentguarantor.CreatedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If b_agentguarantor.LastModifiedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If b_agentguarantor.LastModifiedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlCmd.ToString()) Then
				sqlCmd.Append(", ")
			End If

			sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If sqlCmd.Length = 0 Then
			Return 0
		End If

		If [String].IsNullOrEmpty(criteria) Then
			sqlCmd.AppendFormat("  where  AgentGuarantorId = {0}", db.BuildParameterName("AgentGuarantorId"))
		Else
			sqlCmd.AppendFormat(" where {0}", criteria)
		End If

		sqlCmd.Insert(0, "update b_AgentGuarantor set ")

		cmd = db.GetSqlStringCommand(sqlCmd.ToString())
		If b_agentguarantor.AgentId IsNot Nothing Then
			If b_agentguarantor.AgentId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("AgentId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AgentId"), DbType.Int32, b_agentguarantor.AgentId)
			End If
		End If
		If b_agentguarantor.GuarantorName IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("GuarantorName"), DbType.String, b_agentguarantor.GuarantorName)
		End If
		If b_agentguarantor.AddressId IsNot Nothing Then
			If b_agentguarantor.AddressId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, b_agentguarantor.AddressId)
			End If
		End If
		If b_agentguarantor.CreatedBy IsNot Nothing Then
			If b_agentguarantor.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_agentguarantor.CreatedBy)
			End If
		End If
		If b_agentguarantor.CreatedOn IsNot Nothing Then
			If b_agentguarantor.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_agentguarantor.CreatedOn)
			End If
		End If
		If b_agentguarantor.LastModifiedBy IsNot Nothing Then
			If b_agentguarantor.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_agentguarantor.LastModifiedBy)
			End If
		End If
		If b_agentguarantor.LastModifiedOn IsNot Nothing Then
			If b_agentguarantor.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_agentguarantor.LastModifiedOn)
			End If
		End If
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("AgentGuarantorId"), DbType.Int32, b_agentguarantor.AgentGuarantorId)
		End If

		Try
			Dim affectedRows As Integer
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(cmd)
			Else
				affectedRows = db.ExecuteNonQuery(cmd, transaction)
			End If

			Return affectedRows
		Catch ex As Exception
			Throw ex
		Finally
			' close the connection, if it is open
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

#End Region

#Region "Delete Method"

	''' <summary>
	''' delete record from b_AgentGuarantor with b_AgentGuarantor object
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	Public Shared Function Delete(ByVal b_agentguarantor As b_AgentGuarantor) As Integer
		Return Delete(b_agentguarantor, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' delete record from b_AgentGuarantor with a b_AgentGuarantor object under a transaction
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	Public Shared Function Delete(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction) As Integer
		Return Delete(b_agentguarantor, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' delete record from b_AgentGuarantor with a b_AgentGuarantor object under a transaction using appropriate connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Delete(ByVal b_agentguarantor As b_AgentGuarantor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(b_agentguarantor, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Delete records from b_AgentGuarantor where criteria
	''' </summary>
	''' <param name="criteria">Criteria</param>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Delete records from b_AgentGuarantor where criteria with a connection string name
	''' </summary>
	''' <param name="criteria">Criteria</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Delete records from b_AgentGuarantor where criteria under a transaction
	''' </summary>
	''' <param name="criteria">Criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' delete record from b_AgentGuarantor with a b_AgentGuarantor object using appropriate connection string name
	''' </summary>
	''' <param name="b_agentguarantor">b_AgentGuarantor object</param>
	''' <param name="criteria">Criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Delete(ByVal b_agentguarantor As b_AgentGuarantor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sqlCmd As New StringBuilder()
		sqlCmd.AppendFormat("delete from b_AgentGuarantor")

		If [String].IsNullOrEmpty(criteria) Then
			sqlCmd.AppendFormat(" where AgentGuarantorId =  {0}", db.BuildParameterName("AgentGuarantorId"))
		Else
			sqlCmd.AppendFormat(" where {0}", criteria)
		End If


		cmd = db.GetSqlStringCommand(sqlCmd.ToString())

		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("AgentGuarantorId"), DbType.Int32, b_agentguarantor.AgentGuarantorId)
		End If

		Try
			Dim affectedRows As Integer
			If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(cmd)
			Else
				affectedRows = db.ExecuteNonQuery(cmd, transaction)
			End If

			Return affectedRows
		Catch ex As Exception
			Throw ex
		Finally
			' close the connection, if it is open
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region "Retrieve Method"

	''' <summary>
	''' Retrieve records from b_AgentGuarantor as b_AgentGuarantorList object list
	''' </summary>
	''' <param name="criteria">Criteria</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_AgentGuarantor)
		' Get the database object based on the connection string
		Dim db As Database
		Dim strSql As String = "select * from b_AgentGuarantor"
		If Not [String].IsNullOrEmpty(criteria) Then
			strSql += " where " & criteria
		End If
		If [String].IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			dataReader = DirectCast(db.ExecuteReader(CommandType.Text, strSql), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieve records from b_AgentGuarantor as b_AgentGuarantorList object list
	''' </summary>
	Public Shared Function Retrieve() As List(Of b_AgentGuarantor)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieve records from b_AgentGuarantor as b_AgentGuarantorList object with where clause
	''' </summary>
	''' <param name="criteria">Criteria</param>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_AgentGuarantor)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Retrieve a single row from b_AgentGuarantor as a b_AgentGuarantor object
	''' </summary>
	''' <param name="agentguarantorid">AgentGuarantorId value</param>
	''' <param name="connectionStringName">Connection string name</param>
	Public Shared Function RetrieveByKey(ByVal agentguarantorid As Integer, ByVal connectionStringName As String) As B_AgentGuarantor
		Dim b_AgentGuarantorList As List(Of B_AgentGuarantor) = Retrieve(String.Format("AgentGuarantorId = {0}", agentguarantorid), connectionStringName)

		If b_AgentGuarantorList.Count = 0 Then
			Return Nothing
		End If

		Return b_AgentGuarantorList(0)
	End Function

	''' <summary>
	''' Retrieve a single row from b_AgentGuarantor as a b_AgentGuarantor object
	''' </summary>
	''' <param name="agentguarantorid">AgentGuarantorId value</param>
	Public Shared Function RetrieveByKey(ByVal agentguarantorid As Integer) As B_AgentGuarantor
		Return RetrieveByKey(agentguarantorid, String.Empty)
	End Function

	''' <summary>
	''' Build a list of b_AgentGuarantor object
	''' </summary>
	''' <param name="dataReader">An IDataReader object</param>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of B_AgentGuarantor)
		Dim b_AgentGuarantorList As New List(Of B_AgentGuarantor)()

		While dataReader.Read()
			Dim agentGuarantor As New B_AgentGuarantor()

			If Not IsDBNull(dataReader("AgentGuarantorId")) Then
				agentGuarantor.AgentGuarantorId = CInt(dataReader("AgentGuarantorId"))
			End If
			If Not IsDBNull(dataReader("AgentId")) Then
				agentGuarantor.AgentId = CInt(dataReader("AgentId"))
			End If
			If Not IsDBNull(dataReader("GuarantorName")) Then
				agentGuarantor.GuarantorName = CStr(dataReader("GuarantorName"))
			End If
			If Not IsDBNull(dataReader("AddressId")) Then
				agentGuarantor.AddressId = CInt(dataReader("AddressId"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				agentGuarantor.CreatedBy = CInt(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				agentGuarantor.CreatedOn = CDate(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				agentGuarantor.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				agentGuarantor.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			End If

			b_AgentGuarantorList.Add(agentGuarantor)
		End While

		Return b_AgentGuarantorList
	End Function

	''' <summary>
	''' Convert DataTable to List(b_AgentGuarantor)
	''' </summary>
	''' <param name="dt">DataTable</param>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_AgentGuarantor)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim lst As List(Of b_AgentGuarantor) = New List(Of b_AgentGuarantor)()
		Dim obj As b_AgentGuarantor = New b_AgentGuarantor()
		Dim props As PropertyInfo() = obj.[GetType]().GetProperties()
		For Each dr As DataRow In dt.Rows
			obj = New b_AgentGuarantor()
			For Each prop As PropertyInfo In props
				If dr(prop.Name) Is DBNull.Value Then
					prop.SetValue(obj, Nothing, Nothing)
				Else
					prop.SetValue(obj, dr(prop.Name), Nothing)
				End If
			Next

			lst.Add(obj)
		Next
		obj = Nothing
		props = Nothing
		Return lst
	End Function

	''' <summary>
	''' Convert List(b_AgentGuarantor) to DataTable
	''' </summary>
	''' <param name="b_agentguarantorList">List_b_AgentGuarantor</param>
	Public Shared Function ToDataTable(b_agentguarantorList As List(Of b_AgentGuarantor)) As DataTable
		If b_agentguarantorList.Count = 0 Then
			Return Nothing
		End If
		Dim props As PropertyInfo() = b_agentguarantorList(0).GetType().GetProperties()
		Dim dt As DataTable = New DataTable()
		Dim i As Integer = 0
		While i < props.Length
			Dim prop As PropertyInfo = props(i)
			If prop.PropertyType.IsGenericType Then
				'it's nullable so we must use this:
				dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				'it's not nullable so we can just use the property type:
				dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
			End If

			i += 1
		End While

		Dim dr As DataRow
		Dim j As Integer = 0
		While j < b_agentguarantorList.Count
			Dim agentGuarantor As b_AgentGuarantor = b_agentguarantorList(j)
			dr = dt.NewRow()
			Dim p As Integer = 0
			While p < props.Length
				Dim prop As PropertyInfo = props(p)
				If prop.GetValue(agentGuarantor, Nothing) Is Nothing Then
					dr(prop.Name) = DBNull.Value
				Else
					dr(prop.Name) = prop.GetValue(agentGuarantor, Nothing)
				End If

				p += 1
			End While

			dt.Rows.Add(dr)
			j += 1
		End While
		dr = Nothing
		props = Nothing
		Return dt
	End Function

#End Region

End Class
End Namespace
