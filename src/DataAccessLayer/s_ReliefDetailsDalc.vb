Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is created for performing Add, Update, Delete and Retrieve related database operations by encapsulating database access on s_ReliefDetails table.
	'''     Each 'SET' and 'WHERE' parameter are passed as parameteric inputs which are part of the table.
	'''
	''' For more information Check comments with each finction description given below.
	''' </summary>
	Public Class s_ReliefDetailsDalc
		#Region "Insert Methods"
		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <returns>No returns</returns>
		''' <remarks>This method uses the default connection string for the database.</remarks>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails)

			Dim reliefdetailid As Integer = 0
			Insert(s_reliefdetails, Nothing, String.Empty, reliefdetailid)

		End Sub

		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table.
		''' It accepts the connectionStringName parameter which is used to get the target database.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <param name="connectionStringName">connectionStringName: Name of the connection string to access the database.</param>
		''' <returns>No returns.</returns>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, connectionStringName As String)

			Dim reliefdetailid As Integer = 0
			Insert(s_reliefdetails, Nothing, connectionStringName, reliefdetailid)

		End Sub


		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table, simialr to the Insert method.
		''' Overload of Insert function with an added benefit of returning the column values in the output ReliefDetailId variable
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <param name="reliefdetailid"> ReliefDetailId: ReliefDetailId of type int as a Output parameter.</param>
		''' <returns>No returns.</returns>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, ByRef ReliefDetailId As Integer)
			Insert(s_reliefdetails, Nothing, String.Empty, ReliefDetailId)
		End Sub


		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table.
		''' It accepts the connectionStringName parameter which is used to get the target database.
		''' Overload of Insert function with an added benefit of returning the column values in the output ReliefDetailId variable
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <param name="connectionStringName">connectionStringName: Name of the connection string to access the database.</param>
		''' <param name="reliefdetailid"> ReliefDetailId: ReliefDetailId of type int as a Output parameter.</param>
		''' <returns>No returns.</returns>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, connectionStringName As String, ByRef ReliefDetailId As Integer)
			Insert(s_reliefdetails, Nothing, connectionStringName, ReliefDetailId)
		End Sub


		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table.
		''' It is executed under a specific transaction which is passed as a parameter to the method.
		''' Overload of Insert function with the parameter transaction
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this insert method is to be executed.</param>
		''' <param name="reliefdetailid"> ReliefDetailId: ReliefDetailId of type int as a Output parameter.</param>
		''' <returns>No returns.</returns>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction, ByRef ReliefDetailId As Integer)
			Insert(s_reliefdetails, transaction, String.Empty, ReliefDetailId)
		End Sub


		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table.
		''' It accepts the connection string name and an instance of DbTransaction as parameter.
		''' The method is executed under a specific transaction.
		''' Overload of Insert function with the parameters transaction, connectionStringName.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this insert method is to be executed.</param>
		''' <returns>No returns.</returns>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction, connectionStringName As String)

			Dim reliefdetailid As Integer = 0
			Insert(s_reliefdetails, transaction, connectionStringName, reliefdetailid)

		End Sub


		''' <summary>
		''' This method attempts to insert the record to the s_ReliefDetails table.
		''' It is executed under a specific transaction which is passed as a parameter to the method.
		''' Overload of Insert function with the parameter transaction.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to insert.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this insert method is to be executed.</param>
		''' <returns>No returns.</returns>
		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction)

			Dim reliefdetailid As Integer = 0
			Insert(s_reliefdetails, transaction, String.Empty, reliefdetailid)

		End Sub

		Public Shared Sub Insert(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction, connectionStringName As String, ByRef ReliefDetailId As Integer)

			' Declare the Database instance.
			Dim db As Database

			' Checks whether the connection String name is passed or not.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Create Sql query and Command object.
			Dim sqlQuery As New StringBuilder
			Dim dbCommand As DbCommand
			Dim paramValue As Object
			sqlQuery.Append("insert into s_ReliefDetails(")
			sqlQuery.Append("[EmployeeId], [AllowanceDeductionId], [Amount], [ReliefId], [MutipleFactor], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AllowanceDeductionId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Amount"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ReliefId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("MutipleFactor"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			sqlQuery.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			If s_reliefdetails.EmployeeId IsNot Nothing Then
				paramValue = s_reliefdetails.EmployeeId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, paramValue)

			If s_reliefdetails.AllowanceDeductionId IsNot Nothing Then
				paramValue = s_reliefdetails.AllowanceDeductionId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, paramValue)

			If s_reliefdetails.Amount IsNot Nothing Then
				paramValue = s_reliefdetails.Amount
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

			If s_reliefdetails.ReliefId IsNot Nothing Then
				paramValue = s_reliefdetails.ReliefId
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ReliefId"), DbType.Int32, paramValue)

			If s_reliefdetails.MutipleFactor IsNot Nothing Then
				paramValue = s_reliefdetails.MutipleFactor
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("MutipleFactor"), DbType.Int32, paramValue)

			If s_reliefdetails.CreatedBy IsNot Nothing Then
				paramValue = s_reliefdetails.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If s_reliefdetails.CreatedOn IsNot Nothing AndAlso s_reliefdetails.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = s_reliefdetails.CreatedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If s_reliefdetails.LastModifyBy IsNot Nothing Then
				paramValue = s_reliefdetails.LastModifyBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)

			If s_reliefdetails.LastModifiedOn IsNot Nothing AndAlso s_reliefdetails.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = s_reliefdetails.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			' Checks whether the transaction is null or not
			' If transaction is null then it calls the typical ExecuteScalar(dbCommand) method else it calls the ExecuteScalar(dbCommand, transaction)
			' to execute the database insert operation.
			Try
				If transaction Is Nothing Then
					ReliefDetailId = CInt(db.ExecuteScalar(dbCommand))
				Else
					ReliefDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If

			Catch exp As Exception
				Throw exp
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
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
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails) As Integer

			Dim returnValue As Integer = Update(s_reliefdetails, Nothing, Nothing, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' It is executed under a specific transaction which is passed as a parameter to the method.
		''' </summary>
		''' <param name="transaction">transaction: Instance of the transaction under which this update method is to be executed.</param>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Update(s_reliefdetails, Nothing, transaction, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' It accepts the connectionstring name as a parameter which is used to get the target database.
		'''    It is executed under a specific transaction which is passed as a parameter to the method.
		''' </summary>
		''' <param name="transaction">transaction: Instance of the transaction under which this update method is to be executed.</param>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim returnValue As Integer = Update(s_reliefdetails, Nothing, transaction, connectionStringName)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' Based on the criteria passed as parameters it forms the where clause.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to update the database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails, criteria As String) As Integer

			Dim returnValue As Integer = Update(s_reliefdetails, criteria, Nothing, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' It accepts the connectionstring name as a parameter which is used to get the target database.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to update the database.</param>
		''' <param name="connectionstringname">connectionstringname: The connectionstringname to get the target database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails, criteria As String, connectionStringName As String) As Integer

			Dim returnValue As Integer = Update(s_reliefdetails, criteria, Nothing, connectionStringName)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' It accepts the transaction as a parameter under which the method is to be executed.
		''' Based on the criteria passed as parameters it forms the where clause.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to update the database.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this update method is to be executed.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails, criteria As String, transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Update(s_reliefdetails, criteria, transaction, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to update the changes to s_ReliefDetails to the database.
		''' </summary>
		''' <param name="s_reliefdetails">s_reliefdetails: s_ReliefDetails entity to update.</param>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to update the database.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this update method is to be executed.</param>
		''' <param name="connectionstringname">connectionstringname: The connectionstringname to get the target database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Update(s_reliefdetails As s_ReliefDetails, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			' Declare the Database instance.
			Dim db As Database

			' Checks whether the connection String name is passed or not.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Create Sql query and Command object.
			Dim sqlQuery As New StringBuilder
			Dim dbCommand As DbCommand
			If s_reliefdetails.EmployeeId IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
			End If
			If s_reliefdetails.AllowanceDeductionId IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("AllowanceDeductionId = {0}", db.BuildParameterName("AllowanceDeductionId"))
			End If
			If s_reliefdetails.Amount IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
			End If
			If s_reliefdetails.ReliefId IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("ReliefId = {0}", db.BuildParameterName("ReliefId"))
			End If
			If s_reliefdetails.MutipleFactor IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("MutipleFactor = {0}", db.BuildParameterName("MutipleFactor"))
			End If
			If s_reliefdetails.CreatedBy IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If s_reliefdetails.CreatedOn IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If s_reliefdetails.LastModifyBy IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If s_reliefdetails.LastModifiedOn IsNot Nothing Then

				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If

				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			If sqlQuery.Length = 0 Then
				Return 0
			End If

			' When a criteria is specified it is used as the where clause,
			' otherwise the primary key is used in the where clause.
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  ReliefDetailId = {0}", db.BuildParameterName("ReliefDetailId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			sqlQuery.Insert(0, "update s_ReliefDetails set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)
			If s_reliefdetails.EmployeeId IsNot Nothing Then
				If s_reliefdetails.EmployeeId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, s_reliefdetails.EmployeeId)
				End If

			End If
			If s_reliefdetails.AllowanceDeductionId IsNot Nothing Then
				If s_reliefdetails.AllowanceDeductionId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionId"), DbType.Int32, s_reliefdetails.AllowanceDeductionId)
				End If

			End If
			If s_reliefdetails.Amount IsNot Nothing Then
				If s_reliefdetails.Amount.Value = Decimal.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, s_reliefdetails.Amount)
				End If

			End If
			If s_reliefdetails.ReliefId IsNot Nothing Then
				If s_reliefdetails.ReliefId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ReliefId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ReliefId"), DbType.Int32, s_reliefdetails.ReliefId)
				End If

			End If
			If s_reliefdetails.MutipleFactor IsNot Nothing Then
				If s_reliefdetails.MutipleFactor.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("MutipleFactor"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("MutipleFactor"), DbType.Int32, s_reliefdetails.MutipleFactor)
				End If

			End If
			If s_reliefdetails.CreatedBy IsNot Nothing Then
				If s_reliefdetails.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_reliefdetails.CreatedBy)
				End If

			End If
			If s_reliefdetails.CreatedOn IsNot Nothing Then
				If s_reliefdetails.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_reliefdetails.CreatedOn)
				End If

			End If
			If s_reliefdetails.LastModifyBy IsNot Nothing Then
				If s_reliefdetails.LastModifyBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_reliefdetails.LastModifyBy)
				End If

			End If
			If s_reliefdetails.LastModifiedOn IsNot Nothing Then
				If s_reliefdetails.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_reliefdetails.LastModifiedOn)
				End If

			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReliefDetailId"), DbType.Int32, s_reliefdetails.ReliefDetailId)
			End If

			' Checks whether the transaction is null or not
			' If transaction is null then it calls the typical ExecuteNonQuery(dbCommand) method else it calls the ExecuteNonQuery(dbCommand, transaction)
			' to execute the database update operation.
			Try
				If transaction Is Nothing Then
					Dim returnValue As Integer = db.ExecuteNonQuery(dbCommand)
					Return returnValue
				Else
					Dim returnValue As Integer = db.ExecuteNonQuery(dbCommand, transaction)
					Return returnValue
				End If

			Catch exp As Exception
				Throw exp
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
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
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="s_reliefdetails">'s_reliefdetails: ' s_ReliefDetails entity to delete.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(s_reliefdetails As s_ReliefDetails) As Integer

			Dim returnValue As Integer = Delete(s_reliefdetails, Nothing, Nothing, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="s_reliefdetails">'s_reliefdetails: ' s_ReliefDetails entity to delete.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this delete method is to be executed.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Delete(s_reliefdetails, Nothing, transaction, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="s_reliefdetails">'s_reliefdetails: ' s_ReliefDetails entity to delete.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this delete method is to be executed.</param>
		''' <param name="connectionstringname">'connectionstringname: ' The connectionstringname to get the target database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(s_reliefdetails As s_ReliefDetails, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim returnValue As Integer = Delete(s_reliefdetails, Nothing, transaction, connectionStringName)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to delete the reocrd from the database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(criteria As String) As Integer

			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to delete the reocrd from the database.</param>
		''' <param name="connectionstringname">'connectionstringname: ' The connectionstringname to get the target database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to delete the reocrd from the database.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this delete method is to be executed.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue

		End Function

		''' <summary>
		''' This method attempts to delete s_ReliefDetails from the database.
		''' </summary>
		''' <param name="s_reliefdetails">'s_reliefdetails: ' s_ReliefDetails entity to delete.</param>
		''' <param name="criteria">criteria: A criteria condition used as a where condition to delete the reocrd from the database.</param>
		''' <param name="transaction">transaction: Instance of the transaction under which this delete method is to be executed.</param>
		''' <param name="connectionstringname">'connectionstringname: ' The connectionstringname to get the target database.</param>
		''' <returns>Number of rows affected.</returns>
		Public Shared Function Delete(s_reliefdetails As s_ReliefDetails, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			' Declare the Database instance.
			Dim db As Database

			' Checks whether the connection String name is passed or not.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			' Create Sql query and Command object.
			Dim sqlQuery As New StringBuilder

			sqlQuery.AppendFormat("delete from s_ReliefDetails")

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where ReliefDetailId =  {0}", db.BuildParameterName("ReliefDetailId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReliefDetailId"), DbType.Int32, s_reliefdetails.ReliefDetailId)
			End If
			' Checks whether the transaction is null or not
			' If transaction is null then it calls the typical ExecuteNonQuery(dbCommand) method else it calls the ExecuteNonQuery(dbCommand, transaction)
			' to execute the database delete operation.
			Try
				If transaction Is Nothing Then
					Dim returnValue As Integer = db.ExecuteNonQuery(dbCommand)
					Return returnValue
				Else
					Dim returnValue As Integer = db.ExecuteNonQuery(dbCommand, transaction)
					Return returnValue
				End If

			Catch exp As Exception
				Throw exp
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing Then
						If dbCommand.Connection.State = ConnectionState.Open Then
							dbCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

#End Region

#Region "Retrieve Methods"

		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of s_ReliefDetails)

			Dim sqlQuery As String = "select * from s_ReliefDetails"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery = sqlQuery & " where " & criteria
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
				Return BuildList(dataReader)
			Catch exp As Exception
				Throw exp
			Finally
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of s_ReliefDetails)

			Dim s_reliefdetailsList As List(Of s_ReliefDetails) = Retrieve(String.Empty, String.Empty)
			Return s_reliefdetailsList

		End Function

		Public Shared Function Retrieve(criteria As String) As List(Of s_ReliefDetails)

			Dim s_reliefdetailsList As List(Of s_ReliefDetails) = Retrieve(criteria, String.Empty)
			Return s_reliefdetailsList

		End Function

		''' <summary>
		''' This method attempts to retrieve a specific instance of s_ReliefDetails using the supplied s_ReliefDetails primary key field values.
		''' </summary>
		''' <param name="reliefdetailid">ReliefDetailId: Specify the value for the paramete of type int.</param>
		''' <returns>The matching s_ReliefDetails, or Nothing if none is found.</returns>
		Public Shared Function RetrieveByKey(reliefdetailid As Integer, connectionStringName As String) As s_ReliefDetails

			Dim s_reliefdetailsList As List(Of s_ReliefDetails) = s_ReliefDetailsDalc.Retrieve(String.Format("ReliefDetailId = {0}", reliefdetailid), connectionStringName)
			If s_reliefdetailsList.Count = 0 Then
				Return Nothing
			End If
			Return s_reliefdetailsList(0)

		End Function

		''' <summary>
		''' This method attempts to retrieve a specific instance of s_ReliefDetails using the supplied s_ReliefDetails primary key field values.
		''' </summary>
		''' <param name="reliefdetailid">ReliefDetailId: Specify the value for the paramete of type int.</param>
		''' <returns>The matching s_ReliefDetails, or Nothing if none is found.</returns>
		Public Shared Function RetrieveByKey(reliefdetailid As Integer) As s_ReliefDetails

			Dim s_reliefdetails As s_ReliefDetails = s_ReliefDetailsDalc.RetrieveByKey(reliefdetailid, String.Empty)
			Return s_reliefdetails

		End Function

		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of s_ReliefDetails)
			Dim s_reliefdetailsList As New List(Of s_ReliefDetails)
			Dim s_reliefdetails As s_ReliefDetails

			While dataReader.Read()
				s_reliefdetails = New s_ReliefDetails()

				If Not IsDBNull(dataReader("ReliefDetailId")) Then
					s_reliefdetails.ReliefDetailId = CInt(dataReader("ReliefDetailId"))
				End If

				If Not IsDBNull(dataReader("EmployeeId")) Then
					s_reliefdetails.EmployeeId = CInt(dataReader("EmployeeId"))
				End If

				If Not IsDBNull(dataReader("AllowanceDeductionId")) Then
					s_reliefdetails.AllowanceDeductionId = CInt(dataReader("AllowanceDeductionId"))
				End If

				If Not IsDBNull(dataReader("Amount")) Then
					s_reliefdetails.Amount = CDec(dataReader("Amount"))
				End If

				If Not IsDBNull(dataReader("ReliefId")) Then
					s_reliefdetails.ReliefId = CInt(dataReader("ReliefId"))
				End If

				If Not IsDBNull(dataReader("MutipleFactor")) Then
					s_reliefdetails.MutipleFactor = CInt(dataReader("MutipleFactor"))
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
					s_reliefdetails.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
					s_reliefdetails.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If Not IsDBNull(dataReader("LastModifyBy")) Then
					s_reliefdetails.LastModifyBy = CInt(dataReader("LastModifyBy"))
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					s_reliefdetails.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				s_reliefdetailsList.Add(s_reliefdetails)
			End While
			Return s_reliefdetailsList

		End Function


#End Region

#Region "Other Methods"

		''' <summary>
		''' This method attempts to convert a datatable into a list of s_ReliefDetails.
		''' </summary>
		''' <param name="dt">'dt: ' datatable.</param>
		''' <returns>list of s_ReliefDetails</returns>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of s_ReliefDetails)
			Dim s_reliefdetailsList As List(Of s_ReliefDetails)
			If dt.Rows.Count = 0 Then

				Return Nothing
			Else

				s_reliefdetailsList = New List(Of s_ReliefDetails)
				Dim s_reliefdetails As New s_ReliefDetails()
				Dim propertyInfos() As PropertyInfo = s_reliefdetails.[GetType]().GetProperties()
				Dim dataRow As DataRow
				Dim i As Integer = 0

				While i < dt.Rows.Count
					dataRow = dt.Rows(i)

					s_reliefdetails = New s_ReliefDetails()

					For Each propertyInfo As PropertyInfo In propertyInfos
						If dataRow(propertyInfo.Name) Is DBNull.Value Then
							propertyInfo.SetValue(s_reliefdetails, Nothing, Nothing)
						Else
							propertyInfo.SetValue(s_reliefdetails, dataRow(propertyInfo.Name), Nothing)
						End If
					Next
					s_reliefdetailsList.Add(s_reliefdetails)
					i += 1
				End While
				s_reliefdetails = Nothing
				propertyInfos = Nothing

				Return s_reliefdetailsList
			End If
		End Function

		''' <summary>
		''' This method attempts to convert the list of s_ReliefDetails into Datattable.
		''' </summary>
		''' <returns>datatable of s_ReliefDetails</returns>
		Public Shared Function ToDataTable(s_reliefdetailsList As List(Of s_ReliefDetails)) As DataTable
			Dim dataRow As DataRow
			Dim dataTable As DataTable
			Dim i As Integer
			If s_reliefdetailsList.Count = 0 Then

				Return Nothing
			Else

				Dim propertyInfos() As PropertyInfo = s_reliefdetailsList(0).[GetType]().GetProperties()
				Dim s_reliefdetails As s_ReliefDetails

				dataTable = New DataTable()

				For i = 0 To propertyInfos.Length - 1
					Dim propertyInfo As PropertyInfo = propertyInfos(i)
					If propertyInfo.PropertyType.IsGenericType Then
						dataTable.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dataTable.Columns.Add(New DataColumn(propertyInfo.Name, (propertyInfo.PropertyType)))
					End If
				Next

				For i = 0 To s_reliefdetailsList.Count - 1
					s_reliefdetails = s_reliefdetailsList(i)
					dataRow = dataTable.NewRow()

					For Each propertyInfo As PropertyInfo In propertyInfos
						If propertyInfo.GetValue(s_reliefdetails, Nothing) Is Nothing Then
							dataRow(propertyInfo.Name) = DBNull.Value
						Else
							dataRow(propertyInfo.Name) = propertyInfo.GetValue(s_reliefdetails, Nothing)
						End If
					Next

					dataTable.Rows.Add(dataRow)
				Next
				dataRow = Nothing
				propertyInfos = Nothing

				Return dataTable
			End If
		End Function
#End Region
	End Class
End Namespace
