Imports System.Text
Imports System.Reflection
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' This class is used to manage database operations on table 'b_EcsType'. 
''' </summary>
Public Class b_EcsTypeDalc

#Region "Insert Methods"
	''' <summary>
	''' Insert a record in the b_EcsType table.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType)

		Dim EcsTypeId As Integer = 0
		Insert(b_ecstype, Nothing, String.Empty, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table using the connection string provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByVal connectionStringName As String)

		Dim EcsTypeId As Integer = 0
		Insert(b_ecstype, Nothing, connectionStringName, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table.
	''' Returns the newly inserted identity value for the table.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="EcsTypeId">Newly generated identity for the table will be assigned to the argument</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByRef EcsTypeId As Integer)

		Insert(b_ecstype, Nothing, String.Empty, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table using the connection string provided.
	''' Returns the newly inserted identity value for the table.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <param name="EcsTypeId">Newly generated identity for the table will be assigned to the argument</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByVal connectionStringName As String, ByRef EcsTypeId As Integer)

		Insert(b_ecstype, Nothing, connectionStringName, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table. Uses the transaction provided.
	''' Returns the newly inserted identity value for the table.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="EcsTypeId">Newly generated identity for the table will be assigned to the argument</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction, ByRef EcsTypeId As Integer)

		Insert(b_ecstype, transaction, String.Empty, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

		Dim EcsTypeId As Integer = 0
		Insert(b_ecstype, transaction, connectionStringName, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction)

		Dim EcsTypeId As Integer = 0
		Insert(b_ecstype, transaction, String.Empty, EcsTypeId)

	End Sub

	''' <summary>
	''' Insert a record in the b_EcsType table. Uses the transaction and connection string name provided.
	''' Returns the newly inserted identity value for the table.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be added</param>
	''' <param name="EcsTypeId">Newly generated identity for the table will be assigned to the argument</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	Public Shared Sub Insert(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef EcsTypeId As Integer)

		Dim db As Database
		'get the database object
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand
		Dim oValue As Object

		Dim stringBuilder As New StringBuilder
		stringBuilder.Append("insert into b_EcsType(")
		stringBuilder.Append("[Description], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		stringBuilder.Append(") values( ")
		stringBuilder.AppendFormat("{0}", db.BuildParameterName("Description"))
		stringBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		stringBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		stringBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		stringBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		stringBuilder.Append(")")
            stringBuilder.Append(" select scope_identity()")

		command = db.GetSqlStringCommand(stringBuilder.ToString())
		If b_ecstype.Description IsNot Nothing Then
				oValue = b_ecstype.Description
		Else
				oValue = System.DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, oValue)
		If b_ecstype.CreatedBy IsNot Nothing Then
				oValue = b_ecstype.CreatedBy
		Else
				oValue = System.DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, oValue)
		If b_ecstype.CreatedOn IsNot Nothing AndAlso b_ecstype.CreatedOn.Value <> DateTime.MinValue Then
				oValue = b_ecstype.CreatedOn
		Else
				oValue = System.DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, oValue)
		If b_ecstype.LastModifiedBy IsNot Nothing Then
				oValue = b_ecstype.LastModifiedBy
		Else
				oValue = System.DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oValue)
		If b_ecstype.LastModifiedOn IsNot Nothing AndAlso b_ecstype.LastModifiedOn.Value <> DateTime.MinValue Then
				oValue = b_ecstype.LastModifiedOn
		Else
				oValue = System.DBNull.Value
		End If
		db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oValue)

		Try
			If Not transaction Is Nothing Then
                    EcsTypeId = CType(db.ExecuteScalar(command, transaction), Int32)
			Else
                    EcsTypeId = CType(db.ExecuteScalar(command), Int32)
			End If
		Catch ex As Exception
			'log the exception and/or throw to a higher layer
			Throw ex
		Finally
			Dim shouldICloseConnection As Boolean = (transaction Is Nothing)
			'cleanup 
			If (shouldICloseConnection) Then
				If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Sub

#End Region

#Region "Update Methods "
	''' <summary>
	''' Update a record in the b_EcsType table.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType) As Integer

		Return Update(b_ecstype, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Update a record in the b_EcsType table. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Update(b_ecstype, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Update a record in the b_EcsType table. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(b_ecstype, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Update a record in the b_EcsType table based on the criteria passed.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <param name="criteria">Condition for updation of the record</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType, ByVal criteria As String) As Integer

		Return Update(b_ecstype, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Update a record in the b_EcsType table based on the criteria passed.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <param name="criteria">Condition for updation of the record</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(b_ecstype, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Update a record in the b_EcsType table based on the criteria passed. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <param name="criteria">Condition for updation of the record</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Update(b_ecstype, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Update a record in the b_EcsType table based on the criteria passed. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be updated</param>
	''' <param name="criteria">Condition for updation of the record</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>Integer</returns>
	Public Shared Function Update(ByVal b_ecstype As b_EcsType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		'get the database object
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand
		'build the query
		Dim stringBuilder As New StringBuilder
		If b_ecstype.Description IsNot Nothing Then
			If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then stringBuilder.Append(", ")
			stringBuilder.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
		End If
		If b_ecstype.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then stringBuilder.Append(", ")
			stringBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If b_ecstype.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then stringBuilder.Append(", ")
			stringBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If b_ecstype.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then stringBuilder.Append(", ")
			stringBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If b_ecstype.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(stringBuilder.ToString()) Then stringBuilder.Append(", ")
			stringBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If stringBuilder.Length = 0 Then
			Return 0
		End If

		If (String.IsNullOrEmpty(criteria)) Then
			stringBuilder.AppendFormat("  where  EcsTypeId = {0}", _
									   db.BuildParameterName("EcsTypeId"))
		Else
			stringBuilder.AppendFormat(" where {0}", criteria)
		End If

		stringBuilder.Insert(0, "update b_EcsType set ")
		command = db.GetSqlStringCommand(stringBuilder.ToString())

		If b_ecstype.Description IsNot Nothing Then
			db.AddInParameter(command, db.BuildParameterName("Description"), DbType.String, b_ecstype.Description)
		End If
		If b_ecstype.CreatedBy IsNot Nothing Then
			If b_ecstype.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, b_ecstype.CreatedBy)
			End If
		End If
		If b_ecstype.CreatedOn IsNot Nothing Then
			If b_ecstype.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_ecstype.CreatedOn)
			End If
		End If
		If b_ecstype.LastModifiedBy IsNot Nothing Then
			If b_ecstype.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_ecstype.LastModifiedBy)
			End If
		End If
		If b_ecstype.LastModifiedOn IsNot Nothing Then
			If b_ecstype.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_ecstype.LastModifiedOn)
			End If
		End If
		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(command, db.BuildParameterName("EcsTypeId"), DbType.Int32, b_ecstype.EcsTypeId)
		End If

		Try
			If Not transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command, transaction)
			Else
                    Return db.ExecuteNonQuery(command)
			End If
		Catch ex As Exception
			'log the exception and/or throw to a higher layer
			Throw ex
		Finally
			Dim shouldICloseConnection As Boolean = (transaction Is Nothing)
			'cleanup
			If (shouldICloseConnection) Then
				If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "Delete Methods"
	''' <summary>
	''' Deletes a record from the b_EcsType table by its primary key.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be deleted</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal b_ecstype As b_EcsType) As Integer

		Return Delete(b_ecstype, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Deletes a record from the b_EcsType table by its primary key. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be deleted</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Delete(b_ecstype, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Deletes a record from the b_EcsType table by its primary key. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be deleted</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal b_ecstype As b_EcsType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(b_ecstype, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Deletes record(s) from the b_EcsType table based on the criteria passed.
	''' </summary>
	''' <param name="criteria">Condition for deletion of the record</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal criteria As String) As Integer

		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Deletes record(s) from the b_EcsType table based on the criteria passed.
	''' </summary>
	''' <param name="criteria">Condition for deletion of the record</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Deletes record(s) from the b_EcsType table based on the criteria passed. Uses the transaction provided.
	''' </summary>
	''' <param name="criteria">Condition for deletion of the record</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Deletes record(s) from the b_EcsType table based on the criteria passed. Uses the transaction provided.
	''' </summary>
	''' <param name="b_ecstype">b_EcsType object to be used for deletion</param>
	''' <param name="criteria">Condition for deletion of the record</param>
	''' <param name="transaction">Transaction whose scope this operation should come under, provide null if transaction is not available.</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>Integer</returns>
	Public Shared Function Delete(ByVal b_ecstype As b_EcsType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database

		'get the database object
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim stringBuilder As New StringBuilder
		stringBuilder.AppendFormat("delete from b_EcsType")

		If (String.IsNullOrEmpty(criteria)) Then
			stringBuilder.AppendFormat(" where EcsTypeId =  {0}", _
										db.BuildParameterName("EcsTypeId"))
		Else
			stringBuilder.AppendFormat(" where {0}", criteria)
		End If

		Dim command As DbCommand = db.GetSqlStringCommand(stringBuilder.ToString())

		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(command, db.BuildParameterName("EcsTypeId"), DbType.Int32, b_ecstype.EcsTypeId)
		End If

		Try
			If Not transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command, transaction)
			Else
                    Return db.ExecuteNonQuery(command)
			End If
		Catch ex As Exception
			'log exception and throw to a higher layer
			Throw ex
		Finally
			Dim shouldICloseConnection As Boolean = (transaction Is Nothing)
			'cleanup
			If (shouldICloseConnection) Then
				If (command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "Retrieve Methods Base On Search Criteria"

	''' <summary>
	''' Retrieve records from the b_EcsType table using the connection string provided.
	''' </summary>
	''' <param name="criteria">search Criteria for selection</param>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>List (Of b_EcsTypeObject)</returns>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_EcsType)

		Dim b_ecstypeList As List(Of b_EcsType)

		Dim sqlString As String = "select * from b_EcsType"

		If (Not String.IsNullOrEmpty(criteria)) Then sqlString += " where " + criteria

		Dim db As Database
		'get the database object
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		'get the list using the IDataReader

		Dim reader As DbDataReader = Nothing

		Try
			reader = CType(db.ExecuteReader(CommandType.Text, sqlString), DbDataReader)
			b_ecstypeList = BuildList(reader)
		Catch ex As Exception
			Throw ex
		Finally
			If (Not reader Is Nothing AndAlso (Not reader.IsClosed)) Then reader.Close()
		End Try

		Return b_ecstypeList

	End Function

	''' <summary>
	''' Retrieve all records from the b_EcsType table. Uses the Default connection string name for resolving connection string.
	''' </summary>
	''' <returns>List (Of b_EcsTypeObject)</returns>
	Public Shared Function Retrieve() As List(Of b_EcsType)

		Dim b_ecstypeList As List(Of b_EcsType) = Retrieve(String.Empty, String.Empty)

		Return b_ecstypeList

	End Function

	''' <summary>
	''' Retrieve records from the b_EcsType table using search criteria. Uses the Default connection string name for resolving connection string.
	''' </summary>
	''' <param name="criteria">search Criteria for selection</param>
	''' <returns>List (Of b_EcsTypeObject)</returns>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_EcsType)

		Dim b_ecstypeList As List(Of b_EcsType) = Retrieve(criteria, String.Empty)

		Return b_ecstypeList

	End Function

	''' <summary>
	''' Retrieve a record from the b_EcsType table by its primary key. Uses the connection string provided.
	''' </summary>
	''' <param name="connectionStringName">ConnectionString name from configuration file. Default value is used from the ConfigurationManager if not passed as parameter or passed empty.</param>
	''' <returns>b_EcsTypeObject</returns>
	Public Shared Function RetrieveByKey(ByVal ecstypeid As Integer, ByVal connectionStringName As String) As b_EcsType

		Dim b_ecstypeList As List(Of b_EcsType) = Retrieve(String.Format("EcsTypeId = {0}", ecstypeid), connectionStringName)

		If b_ecstypeList.Count = 0 Then
			Return Nothing
		Else
			Return b_ecstypeList(0)
		End If

	End Function

	''' <summary>
	''' Retrieve a record from the b_EcsType table by its primary key. uses Default connection string name 
	''' </summary>
	''' <returns>b_EcsTypeObject</returns>
	Public Shared Function RetrieveByKey(ByVal ecstypeid As Integer) As b_EcsType

		Return RetrieveByKey(ecstypeid, String.Empty)

	End Function

	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_EcsType)

		Dim b_ecstypeList As New List(Of b_EcsType)

		While dataReader.Read

			Dim b_ecstype As New b_EcsType

			If Not IsDBNull(dataReader("EcsTypeId")) Then
				b_ecstype.EcsTypeId = (CType(dataReader("EcsTypeId"), Integer))
			End If
			If Not IsDBNull(dataReader("Description")) Then
				b_ecstype.Description = (CType(dataReader("Description"), String))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				b_ecstype.CreatedBy = (CType(dataReader("CreatedBy"), Integer))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				b_ecstype.CreatedOn = (CType(dataReader("CreatedOn"), DateTime))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				b_ecstype.LastModifiedBy = (CType(dataReader("LastModifiedBy"), Integer))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				b_ecstype.LastModifiedOn = (CType(dataReader("LastModifiedOn"), DateTime))
			End If

			b_ecstypeList.Add(b_ecstype)

		End While

		Return b_ecstypeList

	End Function

#End Region

#Region "Convert To List of Objects"

	''' <summary>
	''' Convert DataTable to List of b_EcsType objects. 
	''' </summary>
	''' <param name="dt">DataTable to convert</param>
	''' <returns>List (Of b_EcsTypeObject)</returns>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_EcsType)

		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Dim b_ecstypeList As New List(Of b_EcsType)
			Dim b_ecstypeObject As New b_EcsType
			Dim obj As b_EcsType
			Dim props As PropertyInfo() = b_ecstypeObject.GetType.GetProperties()
			Dim count As Integer
			For count = 0 To dt.Rows.Count - 1 Step 1
				Dim dr As DataRow = dt.Rows(count)
				obj = New b_EcsType
				For Each p As PropertyInfo In props

					Dim pi As PropertyInfo = p
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(obj, Nothing, Nothing)
					Else
						pi.SetValue(obj, dr(pi.Name), Nothing)
					End If
				Next
				b_ecstypeList.Add(obj)
			Next
			obj = Nothing
			props = Nothing
			Return b_ecstypeList
		End If

	End Function

#End Region

#Region "Convert To Datatable"

	''' <summary>
	''' Convert List of b_EcsType objects to DataTable
	''' </summary>
	''' <param name="b_ecstypeList">List (Of b_EcsTypeObject)</param>
	''' <returns>DataTable</returns>
	Public Shared Function ToDataTable(ByVal b_ecstypeList As List(Of b_EcsType)) As DataTable

		If b_ecstypeList.Count = 0 Then
			Return Nothing
		Else
			Dim retunDataTable As New DataTable
			Dim properties As PropertyInfo() = b_ecstypeList.Item(0).GetType().GetProperties()
			Dim dataTableLoopCounter As Integer = 0
			While dataTableLoopCounter < properties.Length
				Dim propertyItem As PropertyInfo = properties(dataTableLoopCounter)
				If propertyItem.PropertyType.IsGenericType Then
					retunDataTable.Columns.Add(New DataColumn(propertyItem.Name, System.Type.GetType(propertyItem.PropertyType.ToString().Substring(propertyItem.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					retunDataTable.Columns.Add(New DataColumn(propertyItem.Name, propertyItem.PropertyType))
				End If
				dataTableLoopCounter += 1
			End While
			Dim b_ecstypeObject As b_EcsType
			Dim dr As DataRow
			dataTableLoopCounter = 0
			While dataTableLoopCounter < b_ecstypeList.Count
				b_ecstypeObject = b_ecstypeList.Item(dataTableLoopCounter)
				dr = retunDataTable.NewRow()
				Dim loopCounter As Integer = 0
				While loopCounter < properties.Length
					Dim propertyItem As PropertyInfo = properties(loopCounter)
					If (propertyItem.GetValue(b_ecstypeObject, Nothing) Is Nothing) Then
						dr(propertyItem.Name) = DBNull.Value
					Else
						dr(propertyItem.Name) = propertyItem.GetValue(b_ecstypeObject, Nothing)
					End If
					loopCounter += 1
				End While
				retunDataTable.Rows.Add(dr)
				dataTableLoopCounter += 1
			End While
			dr = Nothing
			properties = Nothing
			Return retunDataTable
		End If

	End Function

#End Region

End Class
End Namespace
