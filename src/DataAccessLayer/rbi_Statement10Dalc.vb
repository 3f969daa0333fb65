Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class rbi_Statement10Dalc

#Region "Custom Methods"
#End Region

#Region "Insert"
	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10)
		' Call the main insert function
		Insert(rbi_statement10, Nothing, String.Empty, 0)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByVal connectionStringName As String)
		' Call the main insert function
		Insert(rbi_statement10, Nothing, connectionStringName, 0)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="StatementId">Uninitialised primary key parameter for the method.</param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByRef StatementId As Integer)
		' Call the main insert function
		Insert(rbi_statement10, Nothing, String.Empty, StatementId)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="StatementId">Uninitialised primary key parameter for the method.</param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByVal connectionStringName As String, ByRef StatementId As Integer)
		' Call the main insert function
		Insert(rbi_statement10, Nothing, connectionStringName, StatementId)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <param name="StatementId">Uninitialised primary key parameter for the method.</param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction, ByRef StatementId As Integer)
		' Call the main insert function
		Insert(rbi_statement10, transaction, String.Empty, StatementId)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		' Call the main insert function
		Insert(rbi_statement10, transaction, connectionStringName, 0)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction)
		' Call the main insert function
		Insert(rbi_statement10, transaction, String.Empty, 0)
	End Sub


	''' <summary>
	''' Method to insert a record into the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <param name="StatementId">Uninitialised primary key parameter for the method.</param>
	''' <remarks></remarks>
	Public Shared Sub Insert(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StatementId As Integer)
		' Define the database object
		Dim db As Database

		' Check the connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' Create the database object, using the connection string name provided
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim dbParam As Object
		Dim commandString As New StringBuilder

		commandString.Append("insert into rbi_Statement10(")
		commandString.Append("[BlockNo], [Caption], [ParentStatementId], [SequenceNo], [IsBold], [IsFormula], [ParamValue], [RiskWeightPercentage]")
		commandString.Append(") values( ")
		commandString.AppendFormat("{0}", db.BuildParameterName("BlockNo"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("Caption"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("ParentStatementId"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("SequenceNo"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("IsBold"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("IsFormula"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("ParamValue"))
		commandString.AppendFormat(",{0}", db.BuildParameterName("RiskWeightPercentage"))
		commandString.Append(")")

		' Statement for returning the newly created key
		commandString.Append(" select scope_identity()")

		' Create the DbCommand object and obtain the values for all the input parameters
		' by specifying the SourceColumn and the Current value of each parameter. Parameters
		' are appended to the command based on their order.
		cmd = db.GetSqlStringCommand(commandString.ToString)
		If rbi_statement10.BlockNo IsNot Nothing Then
			dbParam = rbi_statement10.BlockNo
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("BlockNo"), DbType.Int32, dbParam)
		If rbi_statement10.Caption IsNot Nothing Then
			dbParam = rbi_statement10.Caption
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, dbParam)
		If rbi_statement10.ParentStatementId IsNot Nothing Then
			dbParam = rbi_statement10.ParentStatementId
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ParentStatementId"), DbType.Int32, dbParam)
		If rbi_statement10.SequenceNo IsNot Nothing Then
			dbParam = rbi_statement10.SequenceNo
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Int32, dbParam)
		If rbi_statement10.IsBold IsNot Nothing Then
			dbParam = rbi_statement10.IsBold
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsBold"), DbType.Int32, dbParam)
		If rbi_statement10.IsFormula IsNot Nothing Then
			dbParam = rbi_statement10.IsFormula
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("IsFormula"), DbType.Int32, dbParam)
		If rbi_statement10.ParamValue IsNot Nothing Then
			dbParam = rbi_statement10.ParamValue
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("ParamValue"), DbType.String, dbParam)
		If rbi_statement10.RiskWeightPercentage IsNot Nothing Then
			dbParam = rbi_statement10.RiskWeightPercentage
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("RiskWeightPercentage"), DbType.Decimal, dbParam)
		' Execute the query making use of the current transaction object.
		' If the transaction object is nothing then just use the database object.
		Try
			If transaction Is Nothing Then
				StatementId = CType(db.ExecuteScalar(cmd), Integer)
			Else
				StatementId = CType(db.ExecuteScalar(cmd, transaction), Integer)
			End If
		Catch exception As Exception
			Throw exception
		Finally
			If transaction Is Nothing Then
				If (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Sub

#End Region

#Region "Update"
	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10) As Integer
		' Call the main update function
		Return Update(rbi_statement10, Nothing, Nothing, String.Empty)
	End Function


	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction) As Integer
		' Call the main update function
		Return Update(rbi_statement10, Nothing, transaction, String.Empty)
	End Function


	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		' Call the main update function
		Return Update(rbi_statement10, Nothing, transaction, connectionStringName)
	End Function


	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="criteria">Criteria for the update query.</param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10, ByVal criteria As String) As Integer
		' Call the main update function
		Return Update(rbi_statement10, criteria, Nothing, String.Empty)
	End Function


	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="criteria">Criteria for the update query.</param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		' Call the main update function
		Return Update(rbi_statement10, criteria, Nothing, connectionStringName)
	End Function


	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="criteria">Criteria for the update query.</param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		' Call the main update function
		Return Update(rbi_statement10, criteria, transaction, String.Empty)
	End Function


	''' <summary>
	''' Method to update a record in the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="criteria">Criteria for the update query.</param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Update(ByVal rbi_statement10 As rbi_Statement10, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		' Define the database object
		Dim db As Database

		' Check the connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' Create the database object, using the connection string name provided
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim commandString As New StringBuilder


		If rbi_statement10.BlockNo IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("BlockNo = {0}", db.BuildParameterName("BlockNo"))
		End If
		If rbi_statement10.Caption IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
		End If
		If rbi_statement10.ParentStatementId IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("ParentStatementId = {0}", db.BuildParameterName("ParentStatementId"))
		End If
		If rbi_statement10.SequenceNo IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
		End If
		If rbi_statement10.IsBold IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("IsBold = {0}", db.BuildParameterName("IsBold"))
		End If
		If rbi_statement10.IsFormula IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("IsFormula = {0}", db.BuildParameterName("IsFormula"))
		End If
		If rbi_statement10.ParamValue IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("ParamValue = {0}", db.BuildParameterName("ParamValue"))
		End If
		If rbi_statement10.RiskWeightPercentage IsNot Nothing Then
			If Not String.IsNullOrEmpty(commandString.ToString) Then
				commandString.Append(", ")
			End If
			commandString.AppendFormat("RiskWeightPercentage = {0}", db.BuildParameterName("RiskWeightPercentage"))
		End If

		' Nothing to set, so no record is changed
		If commandString.Length = 0 Then
			Return 0
		End If

		' Fill in the update criteria
		If String.IsNullOrEmpty(criteria) Then
			commandString.AppendFormat("  where  StatementId = {0}", db.BuildParameterName("StatementId"))
		Else
			commandString.AppendFormat(" where {0}", criteria)
		End If

		' Generate the update command, by inserting "update <table> set" at the beginning
		commandString.Insert(0, "update rbi_Statement10 set ")

		' Create the DbCommand object and obtain the values for all the input parameters
		' by specifying the SourceColumn and the Current value of each parameter. Parameters
		' are appended to the command based on their order.
		cmd = db.GetSqlStringCommand(commandString.ToString)
		If rbi_statement10.BlockNo IsNot Nothing Then
			If rbi_statement10.BlockNo.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("BlockNo"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("BlockNo"), DbType.Int32, rbi_statement10.BlockNo)
			End If
		End If
		If rbi_statement10.Caption IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Caption"), DbType.String, rbi_statement10.Caption)
		End If
		If rbi_statement10.ParentStatementId IsNot Nothing Then
			If rbi_statement10.ParentStatementId.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("ParentStatementId"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("ParentStatementId"), DbType.Int32, rbi_statement10.ParentStatementId)
			End If
		End If
		If rbi_statement10.SequenceNo IsNot Nothing Then
			If rbi_statement10.SequenceNo.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("SequenceNo"), DbType.Int32, rbi_statement10.SequenceNo)
			End If
		End If
		If rbi_statement10.IsBold IsNot Nothing Then
			If rbi_statement10.IsBold.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("IsBold"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("IsBold"), DbType.Int32, rbi_statement10.IsBold)
			End If
		End If
		If rbi_statement10.IsFormula IsNot Nothing Then
			If rbi_statement10.IsFormula.Value = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("IsFormula"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("IsFormula"), DbType.Int32, rbi_statement10.IsFormula)
			End If
		End If
		If rbi_statement10.ParamValue IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("ParamValue"), DbType.String, rbi_statement10.ParamValue)
		End If
		If rbi_statement10.RiskWeightPercentage IsNot Nothing Then
			If rbi_statement10.RiskWeightPercentage.Value = Decimal.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("RiskWeightPercentage"), DbType.Decimal, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("RiskWeightPercentage"), DbType.Decimal, rbi_statement10.RiskWeightPercentage)
			End If
		End If

		' If the command requires a PK value then add it
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement10.StatementId)
		End If


		' Execute the query making use of the current transaction object.
		' If the transaction object is nothing then just use the database object.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch exception As Exception
			Throw exception
		Finally
			If transaction Is Nothing Then
				If (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Delete"
	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal rbi_statement10 As rbi_Statement10) As Integer
		' Call the main delete function
		Return Delete(rbi_statement10, Nothing, Nothing, String.Empty)
	End Function


	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction) As Integer
		' Call the main delete function
		Return Delete(rbi_statement10, Nothing, transaction, String.Empty)
	End Function


	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal rbi_statement10 As rbi_Statement10, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		' Call the main delete function
		Return Delete(rbi_statement10, Nothing, transaction, connectionStringName)
	End Function


	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="criteria">Critiera for the delete operation.</param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal criteria As String) As Integer
		' Call the main delete function
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function


	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="criteria">Critiera for the delete operation.</param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		' Call the main delete function
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function


	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="criteria">Critiera for the delete operation.</param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		' Call the main delete function
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function


	''' <summary>
	''' Method to delete a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="rbi_statement10"></param>
	''' <param name="criteria">Critiera for the delete operation.</param>
	''' <param name="transaction">A valid transaction object. This could be a null reference.</param>
	''' <remarks></remarks>
	Public Shared Function Delete(ByVal rbi_statement10 As rbi_Statement10, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		' Define the database object
		Dim db As Database

		' Check the connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' Create the database object, using the connection string name provided
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim commandString As New StringBuilder

		' Start building a basic delete command
		commandString.AppendFormat("delete from rbi_Statement10")

		' Fill in the delete criteria
		If String.IsNullOrEmpty(criteria) Then
			commandString.AppendFormat(" where StatementId =  {0}", db.BuildParameterName("StatementId"))
		Else
			commandString.AppendFormat(" where {0}", criteria)
		End If

		' Create the DbCommand object
		cmd = db.GetSqlStringCommand(commandString.ToString)
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("StatementId"), DbType.Int32, rbi_statement10.StatementId)
		End If

		' Execute the query making use of the current transaction object.
		' If the transaction object is nothing then just use the database object.
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch exception As Exception
			Throw exception
		Finally
			If transaction Is Nothing Then
				If (Not (cmd.Connection) Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Retrieve"
	''' <summary>
	''' Method to retrieve a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <remarks></remarks>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rbi_Statement10)
		Dim commandString As String = "select * from rbi_Statement10"

		' Fill in the optional criteria
		If String.IsNullOrEmpty(criteria) = False Then
			commandString += " where " + criteria
		End If

		' Define the database object
		Dim db As Database

		' Check the connection string name.
		If String.IsNullOrEmpty(connectionStringName) Then
			' Create the database object, using the default database service. The
			' default database service is determined through configuration.
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' Create the database object, using the connection string name provided
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		' Create the DbCommand object and execute the query to get a data reader
		Dim dataReader As IDataReader = Nothing
		Try
			dataReader = db.ExecuteReader(CommandType.Text, commandString)

			' Build the list of objects and return the list.
			Return BuildList(dataReader)
		Catch exception As Exception
			Throw exception
		Finally
			If dataReader IsNot Nothing Then
				If dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End If
		End Try
	End Function


	''' <summary>
	''' Method to retrieve a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <remarks></remarks>
	Public Shared Function Retrieve() As List(Of rbi_Statement10)
		Dim rbi_statement10 As List(Of rbi_Statement10) = Retrieve(String.Empty, String.Empty)
		Return rbi_statement10
	End Function


	''' <summary>
	''' Method to retrieve a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <remarks></remarks>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of rbi_Statement10)
		Dim rbi_statement10 As List(Of rbi_Statement10) = Retrieve(criteria, String.Empty)
		Return rbi_statement10
	End Function


	''' <summary>
	''' Method to retrieve a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="statementid"></param>
	''' <remarks></remarks>
	Public Shared Function RetrieveByKey(ByVal statementid As Integer, ByVal connectionStringName As String) As rbi_Statement10
		Dim rbi_statement10 As List(Of rbi_Statement10) = Retrieve(String.Format("StatementId = {0}", statementid), connectionStringName)
		If rbi_statement10.Count = 0 Then
			Return Nothing
		Else
			Return rbi_statement10(0)
		End If
	End Function


	''' <summary>
	''' Method to retrieve a record from the rbi_Statement10 table in database.
	''' </summary>
	''' <param name="statementid"></param>
	''' <remarks></remarks>
	Public Shared Function RetrieveByKey(ByVal statementid As Integer) As rbi_Statement10
		Dim rbi_statement10 As rbi_Statement10 = RetrieveByKey(statementid, String.Empty)
		Return rbi_statement10
	End Function

#End Region

#Region "BuildList"
	''' <summary>
	''' Helper method to build the list of objects from the data reader.
	''' </summary>
	''' <param name="dataReader"></param>
	''' <remarks></remarks>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of rbi_Statement10)
		Dim rbi_statement10List As New List(Of rbi_Statement10)
		Dim rbi_statement10 As rbi_Statement10
		While (dataReader.Read())
			rbi_statement10 = New rbi_Statement10
			If Not IsDBNull(dataReader.Item("StatementId")) Then rbi_statement10.StatementId = Convert.ToInt32(dataReader.Item("StatementId"))
			If Not IsDBNull(dataReader.Item("BlockNo")) Then rbi_statement10.BlockNo = Convert.ToInt32(dataReader.Item("BlockNo"))
			If Not IsDBNull(dataReader.Item("Caption")) Then rbi_statement10.Caption = Convert.ToString(dataReader.Item("Caption"))
			If Not IsDBNull(dataReader.Item("ParentStatementId")) Then rbi_statement10.ParentStatementId = Convert.ToInt32(dataReader.Item("ParentStatementId"))
			If Not IsDBNull(dataReader.Item("SequenceNo")) Then rbi_statement10.SequenceNo = Convert.ToInt32(dataReader.Item("SequenceNo"))
			If Not IsDBNull(dataReader.Item("IsBold")) Then rbi_statement10.IsBold = Convert.ToInt32(dataReader.Item("IsBold"))
			If Not IsDBNull(dataReader.Item("IsFormula")) Then rbi_statement10.IsFormula = Convert.ToInt32(dataReader.Item("IsFormula"))
			If Not IsDBNull(dataReader.Item("ParamValue")) Then rbi_statement10.ParamValue = Convert.ToString(dataReader.Item("ParamValue"))
			If Not IsDBNull(dataReader.Item("RiskWeightPercentage")) Then rbi_statement10.RiskWeightPercentage = Convert.ToDecimal(dataReader.Item("RiskWeightPercentage"))
			rbi_statement10List.Add(rbi_statement10)
		End While

		Return rbi_statement10List
	End Function
#End Region

#Region "MapList"
	''' <summary>
	''' Method to create the list of objects from the data table.
	''' </summary>
	''' <param name="dt">Data table containing the records for the table.</param>
	''' <returns>List of objects.</returns>
	''' <remarks></remarks>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rbi_Statement10)
		Dim rbi_statement10List As List(Of rbi_Statement10)
		Dim rbi_statement10Item As rbi_Statement10
		Dim dr As DataRow
		Dim pis() As Reflection.PropertyInfo
		Dim pi As Reflection.PropertyInfo
		Dim i As Integer

		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			rbi_statement10List = New List(Of rbi_Statement10)
			rbi_statement10Item = New rbi_Statement10

			' Create a array of property info objects for the rbi_Statement10 object. This
			' array can now be used to check if a table column exists as a property
			' for the object.
			pis = rbi_statement10Item.GetType.GetProperties()

			For i = 0 To dt.Rows.Count - 1

				' Obtain a row from the table
				dr = dt.Rows(i)

				' Create a new object
				rbi_statement10Item = New rbi_Statement10

				For Each pi In pis
					If dr.Item(pi.Name) Is DBNull.Value Then
						pi.SetValue(rbi_statement10Item, Nothing, Nothing)
					Else
						pi.SetValue(rbi_statement10Item, dr.Item(pi.Name), Nothing)
					End If
				Next

				' Add the object to the collection.
				rbi_statement10List.Add(rbi_statement10Item)
			Next
			rbi_statement10Item = Nothing
			pis = Nothing
			Return rbi_statement10List
		End If
	End Function
#End Region

#Region "To DataTable"
	''' <summary>
	''' Method to create the data table from list of objects
	''' </summary>
	''' <param name="rbi_statement10List">List of rbi_Statement10 objects.</param>
	''' <returns>Data table.</returns>
	''' <remarks></remarks>
	Public Shared Function ToDataTable(ByVal rbi_statement10List As List(Of rbi_Statement10)) As DataTable
		Dim rbi_statement10Item As rbi_Statement10
		Dim dt As DataTable
		Dim dr As DataRow
		Dim pis() As Reflection.PropertyInfo
		Dim i As Integer

		If rbi_statement10List.Count = 0 Then
			Return Nothing
		End If

		' Create a array of property info objects for the rbi_Statement10 object. This
		' array can now be used to create columns in the table and also
		' to update the values of each column for each row in the table.
		pis = rbi_statement10List.Item(0).GetType.GetProperties()

		dt = New DataTable

		' We create a column for each property in the rbi_Statement10 object.
		' If the type is a generic, then the type for that column is selected from
		' the first parameter of the generic.
		While i < pis.Length
			If pis(i).PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(pis(i).Name, Type.GetType(pis(i).PropertyType.ToString.Substring(pis(i).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pis(i).Name, pis(i).PropertyType))
			End If
			i += 1
		End While

		' Populate the table
		i = 0
		While i < rbi_statement10List.Count
			' Obtain the object from the list
			rbi_statement10Item = rbi_statement10List(i)

			' Create a new row in the table
			dr = dt.NewRow()

			' Initialize the row values
			Dim ii As Integer = 0
			While ii < pis.Length
				Dim pi As Reflection.PropertyInfo = pis(ii)
				If pi.GetValue(rbi_statement10Item, Nothing) Is Nothing Then
					dr(pi.Name) = DBNull.Value
				Else
					dr(pi.Name) = pi.GetValue(rbi_statement10Item, Nothing)
				End If
				ii = ii + 1
			End While
			dt.Rows.Add(dr)
			i = i + 1
		End While
		dr = Nothing
		pis = Nothing
		Return dt
	End Function
#End Region

End Class
End Namespace
