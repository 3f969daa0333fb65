Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

Public Class t_CourseBudgetDalc


#Region "Insert Methods"

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being inserted in the database.</param>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget)
			Insert(t_coursebudget, Nothing, String.Empty, 0)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being inserted in the database.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, connectionStringName As String)
			Insert(t_coursebudget, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database.
		''' </summary>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, ByRef CourseBudgetId As Integer)
			Insert(t_coursebudget, Nothing, String.Empty, CourseBudgetId)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database.
		''' </summary>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, connectionStringName As String, ByRef CourseBudgetId As Integer)
			Insert(t_coursebudget, Nothing, connectionStringName, CourseBudgetId)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database and returns newly created primary key value from the insert statement.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being inserted in the database.</param>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction, ByRef CourseBudgetId As Integer)
			Insert(t_coursebudget, transaction, String.Empty, CourseBudgetId)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database under transaction control.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being inserted in the database.</param>
		''' <param name="transaction">Database transaction object under which insert will be performed.</param>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction, connectionStringName As String)
			Insert(t_coursebudget, transaction, connectionStringName, 0)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database under transaction control
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being inserted in the database.</param>
		''' <param name="transaction">Database transaction object under which insert will be performed.</param>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction)
			Insert(t_coursebudget, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' This method inserts a t_CourseBudget object in the database and returns newly created primary key value from the insert statement.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being inserted in the database.</param>
		''' <param name="transaction">Database transaction object under which insert will be performed.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		''' <remarks>After insert command, t_coursebudget object will contain the newly generated primary key value from the database.</remarks>
		Public Shared Sub Insert(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction, connectionStringName As String, ByRef CourseBudgetId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlInsertString As New StringBuilder
			sqlInsertString.Append("insert into t_CourseBudget(")
			sqlInsertString.Append("[CourseApplicationId], [BudgetHeadId], [ProposedAmount], [ApprovedAmount], [ApplicantRemarks], [AuthorityRemarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlInsertString.Append(") values( ")
			sqlInsertString.AppendFormat("{0}", db.BuildParameterName("CourseApplicationId"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("BudgetHeadId"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("ProposedAmount"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("ApprovedAmount"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("ApplicantRemarks"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("AuthorityRemarks"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlInsertString.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		sqlInsertString.Append(")")
		sqlInsertString.Append(" select scope_identity()")

			sqlCommand = db.GetSqlStringCommand(sqlInsertString.ToString())

		Dim paramValue As Object

		If t_coursebudget.CourseApplicationId.HasValue Then
			paramValue = t_coursebudget.CourseApplicationId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, paramValue)
		If t_coursebudget.BudgetHeadId.HasValue Then
			paramValue = t_coursebudget.BudgetHeadId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("BudgetHeadId"), DbType.Int32, paramValue)
		If t_coursebudget.ProposedAmount.HasValue Then
			paramValue = t_coursebudget.ProposedAmount
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("ProposedAmount"), DbType.Decimal, paramValue)
		If t_coursebudget.ApprovedAmount.HasValue Then
			paramValue = t_coursebudget.ApprovedAmount
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("ApprovedAmount"), DbType.Decimal, paramValue)
		If t_coursebudget.ApplicantRemarks IsNot Nothing Then
			paramValue = t_coursebudget.ApplicantRemarks
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicantRemarks"), DbType.String, paramValue)
		If t_coursebudget.AuthorityRemarks IsNot Nothing Then
			paramValue = t_coursebudget.AuthorityRemarks
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("AuthorityRemarks"), DbType.String, paramValue)
		If t_coursebudget.CreatedBy.HasValue Then
			paramValue = t_coursebudget.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
		If t_coursebudget.CreatedOn.HasValue AndAlso t_coursebudget.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = t_coursebudget.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
		If t_coursebudget.LastModifiedBy.HasValue Then
			paramValue = t_coursebudget.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
		If t_coursebudget.LastModifiedOn.HasValue AndAlso t_coursebudget.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = t_coursebudget.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


		Try
				If transaction Is Nothing Then
				CourseBudgetId = CInt(db.ExecuteScalar(sqlCommand))
				Else
				CourseBudgetId = CInt(db.ExecuteScalar(sqlCommand, transaction))
			End If
			t_coursebudget.CourseBudgetId = CourseBudgetId
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
				sqlCommand.Connection.Close()
			End If
		End Try
		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' This method updates the record in the t_CourseBudget table.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget) As Integer
			Return Update(t_coursebudget, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method updates records in the t_CourseBudget table under transaction control.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		''' <param name="transaction">Database transaction object under which insert will be performed.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction) As Integer
			Return Update(t_coursebudget, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method updates records in the t_CourseBudget table under transaction control.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(t_coursebudget, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method updates records in the t_CourseBudget table under transaction control.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		''' <param name="criteria">Criteria for updating record(s) in the t_CourseBudget table.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, criteria As String) As Integer
			Return Update(t_coursebudget, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method updates records in the t_CourseBudget table under transaction control.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		''' <param name="criteria">Criteria for updating record(s) in the t_CourseBudget table.</param>
			''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, criteria As String, connectionStringName As String) As Integer
			Return Update(t_coursebudget, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method updates records in the t_CourseBudget table under transaction control.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		''' <param name="criteria">Criteria for updating record(s) in the t_CourseBudget table.</param>
		''' <param name="transaction">Database transaction object under which insert will be performed.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, criteria As String, transaction As DbTransaction) As Integer
			Return Update(t_coursebudget, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method updates records in the t_CourseBudget table.
		''' </summary>
		''' <param name="t_coursebudget">t_CourseBudget object being updated in the database.</param>
		''' <param name="criteria">Criteria for updating record(s) in the t_CourseBudget table.</param>
			''' <param name="transaction">Database transaction object under which insert will be performed.</param>
			''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		Public Shared Function Update(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sqlCommand As DbCommand

			Dim sqlUpdateString As New StringBuilder

			If t_coursebudget.CourseApplicationId.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("CourseApplicationId = {0}", db.BuildParameterName("CourseApplicationId"))
			End If
			If t_coursebudget.BudgetHeadId.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("BudgetHeadId = {0}", db.BuildParameterName("BudgetHeadId"))
			End If
			If t_coursebudget.ProposedAmount.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("ProposedAmount = {0}", db.BuildParameterName("ProposedAmount"))
			End If
			If t_coursebudget.ApprovedAmount.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("ApprovedAmount = {0}", db.BuildParameterName("ApprovedAmount"))
			End If
			If t_coursebudget.ApplicantRemarks IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("ApplicantRemarks = {0}", db.BuildParameterName("ApplicantRemarks"))
			End If
			If t_coursebudget.AuthorityRemarks IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("AuthorityRemarks = {0}", db.BuildParameterName("AuthorityRemarks"))
			End If
			If t_coursebudget.CreatedBy.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If t_coursebudget.CreatedOn.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If t_coursebudget.LastModifiedBy.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If t_coursebudget.LastModifiedOn.HasValue Then
				If (Not String.IsNullOrEmpty(sqlUpdateString.ToString())) Then
					sqlUpdateString.Append(", ")
				End If
				sqlUpdateString.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlUpdateString.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlUpdateString.AppendFormat("  where  CourseBudgetId = {0}", db.BuildParameterName("CourseBudgetId"))

			Else
				sqlUpdateString.AppendFormat(" where {0}", criteria)
			End If
			sqlUpdateString.Insert(0, "update t_CourseBudget set ")

			sqlCommand = db.GetSqlStringCommand(sqlUpdateString.ToString())

		If t_coursebudget.CourseApplicationId.HasValue Then
			If t_coursebudget.CourseApplicationId.Value = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("CourseApplicationId"), DbType.Int32, t_coursebudget.CourseApplicationId)
			End If
		End If
		If t_coursebudget.BudgetHeadId.HasValue Then
			If t_coursebudget.BudgetHeadId.Value = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("BudgetHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("BudgetHeadId"), DbType.Int32, t_coursebudget.BudgetHeadId)
			End If
		End If
		If t_coursebudget.ProposedAmount.HasValue Then
			If t_coursebudget.ProposedAmount.Value = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("ProposedAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("ProposedAmount"), DbType.Decimal, t_coursebudget.ProposedAmount)
			End If
		End If
		If t_coursebudget.ApprovedAmount.HasValue Then
			If t_coursebudget.ApprovedAmount.Value = Decimal.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("ApprovedAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("ApprovedAmount"), DbType.Decimal, t_coursebudget.ApprovedAmount)
			End If
		End If
		If t_coursebudget.ApplicantRemarks IsNot Nothing Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicantRemarks"), DbType.String, t_coursebudget.ApplicantRemarks)
		End If
		If t_coursebudget.AuthorityRemarks IsNot Nothing Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("AuthorityRemarks"), DbType.String, t_coursebudget.AuthorityRemarks)
		End If
		If t_coursebudget.CreatedBy.HasValue Then
			If t_coursebudget.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_coursebudget.CreatedBy)
			End If
		End If
		If t_coursebudget.CreatedOn.HasValue Then
			If t_coursebudget.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_coursebudget.CreatedOn)
			End If
		End If
		If t_coursebudget.LastModifiedBy.HasValue Then
			If t_coursebudget.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_coursebudget.LastModifiedBy)
			End If
		End If
		If t_coursebudget.LastModifiedOn.HasValue Then
			If t_coursebudget.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_coursebudget.LastModifiedOn)
			End If
		End If


			If String.IsNullOrEmpty(criteria) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CourseBudgetId"), DbType.Int32, t_coursebudget.CourseBudgetId)
			End If
			Try
				If transaction Is Nothing Then
				Return db.ExecuteNonQuery(sqlCommand)
				Else
				Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
			If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
				sqlCommand.Connection.Close()
			End If
			End Try
		End Function
#End Region

#Region "Delete Methods"

		''' <summary>
		''' This method deletes a record from the t_CourseBudget table.
		''' </summary>
		''' <param name="t_coursebudget">Original t_CourseBudget object.</param>
		Public Shared Function Delete(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget) As Integer
			Return Delete(t_coursebudget, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the t_CourseBudget table using the supplied transaction.
		''' </summary>
		''' <param name="t_coursebudget">Original t_CourseBudget object.</param>
		''' <param name="transaction">Database transaction object under which this delete command will be executed.</param>
		Public Shared Function Delete(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction) As Integer
			Return Delete(t_coursebudget, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the t_CourseBudget table using the supplied transaction.
		''' </summary>
		''' <param name="t_coursebudget">Original t_CourseBudget object.</param>
		''' <param name="transaction">Database transaction object under which this delete command will be executed.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		Public Shared Function Delete(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(t_coursebudget, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method deletes records from the t_CourseBudget table according to the specified criteria.
		''' </summary>
		''' <param name="criteria">Criteria for deleting a record from the t_CourseBudget table.</param>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method deletes records from the t_CourseBudget table according to the specified criteria.
		''' </summary>
		''' <param name="criteria">Criteria for deleting a record from the t_CourseBudget table.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method deletes a record from the t_CourseBudget table using the supplied transaction.
		''' </summary>
		''' <param name="criteria">Criteria for deleting a record from the t_CourseBudget table.</param>
		''' <param name="transaction">Database transaction object under which this delete command will be executed.</param>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the t_CourseBudget table using the supplied transaction.
		''' </summary>
		''' <param name="t_coursebudget">Original t_CourseBudget object.</param>
		''' <param name="criteria">Criteria for deleting a record from the t_CourseBudget table.</param>
		''' <param name="transaction">Database transaction object under which this delete command will be executed.</param>
		Public Shared Function Delete(t_coursebudget As Pelravia.Bank.Model.t_CourseBudget, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim sqlCommand As DbCommand

			Dim sqlDeleteString As New System.Text.StringBuilder

			sqlDeleteString.AppendFormat("delete from t_CourseBudget")


			If String.IsNullOrEmpty(criteria) Then
				sqlDeleteString.AppendFormat(" where CourseBudgetId =  {0}", db.BuildParameterName("CourseBudgetId"))
			Else
				sqlDeleteString.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = db.GetSqlStringCommand(sqlDeleteString.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("CourseBudgetId"), DbType.Int32, t_coursebudget.CourseBudgetId)
		End If

			Try
				If transaction Is Nothing Then
				Return db.ExecuteNonQuery(sqlCommand)
				Else
				Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End Try
		End Function

#End Region


#Region "Retrieve Methods"

		''' <summary>
		''' This method retrieves records from the t_CourseBudget table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria for retrieving record from the t_CourseBudget table.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.t_CourseBudget)

			Dim dataReader As IDataReader = Nothing
			Dim selectString As String = "select * from t_CourseBudget"
			If (Not String.IsNullOrEmpty(criteria)) Then
				selectString += " where " + criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Try
				dataReader = db.ExecuteReader(CommandType.Text, selectString)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' This method retrieves records from the t_CourseBudget table based on the criteria.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.t_CourseBudget)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' This method retrieves records from the t_CourseBudget table based on the criteria.
		''' </summary>
		''' <param name="criteria">Criteria for retrieving record from the t_CourseBudget table.</param>

		Public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.t_CourseBudget)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' This method retrieves records from the t_CourseBudget table based on the criteria.
		''' </summary>
		''' <param name="coursebudgetid">Criteria for retrieving record from the t_CourseBudget table.</param>
		''' <param name="connectionStringName">Name of the connection string to be used for connecting to the database.</param>

		Public Shared Function RetrieveByKey(coursebudgetid As Integer, connectionStringName As String) As Pelravia.Bank.Model.t_CourseBudget

			Dim t__coursebudgetList As List(Of Pelravia.Bank.Model.t_CourseBudget)
			t__coursebudgetList = Retrieve(String.Format("CourseBudgetId = {0}", coursebudgetid), connectionStringName)
			If (t__coursebudgetList.Count = 0) Then
			    Return Nothing
			Else
				Return t__coursebudgetList(0)
			End If
		End Function

		''' <summary>
		''' This method retrieves records from the t_CourseBudget table based on the criteria.
		''' </summary>
		''' <param name="coursebudgetid">Criteria for retrieving record from the t_CourseBudget table.</param>

		Public Shared Function RetrieveByKey(coursebudgetid As Integer) As Pelravia.Bank.Model.t_CourseBudget
		   Return RetrieveByKey(coursebudgetid, String.Empty)
		End Function
#End Region


#Region "Private Methods"

		''' <summary>
		''' This method builds the list of t_CourseBudget objects based on the supplied IDataReader object.
		''' </summary>
		''' <param name="dataReader">IDataReader object to be used for building the t_CourseBudget object list.</param>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of Pelravia.Bank.Model.t_CourseBudget)
			Dim t__coursebudgetList As New List(Of Pelravia.Bank.Model.t_CourseBudget)
			Do While dataReader.Read()
			Dim t__coursebudget As New Pelravia.Bank.Model.t_CourseBudget()
			 If Not IsDBNull(dataReader("CourseBudgetId")) Then t__coursebudget.CourseBudgetId = CInt(dataReader("CourseBudgetId"))
			 If Not IsDBNull(dataReader("CourseApplicationId")) Then t__coursebudget.CourseApplicationId = CInt(dataReader("CourseApplicationId"))
			 If Not IsDBNull(dataReader("BudgetHeadId")) Then t__coursebudget.BudgetHeadId = CInt(dataReader("BudgetHeadId"))
			 If Not IsDBNull(dataReader("ProposedAmount")) Then t__coursebudget.ProposedAmount = CDec(dataReader("ProposedAmount"))
			 If Not IsDBNull(dataReader("ApprovedAmount")) Then t__coursebudget.ApprovedAmount = CDec(dataReader("ApprovedAmount"))
			 If Not IsDBNull(dataReader("ApplicantRemarks")) Then t__coursebudget.ApplicantRemarks = CStr(dataReader("ApplicantRemarks"))
			 If Not IsDBNull(dataReader("AuthorityRemarks")) Then t__coursebudget.AuthorityRemarks = CStr(dataReader("AuthorityRemarks"))
			 If Not IsDBNull(dataReader("CreatedBy")) Then t__coursebudget.CreatedBy = CInt(dataReader("CreatedBy"))
			 If Not IsDBNull(dataReader("CreatedOn")) Then t__coursebudget.CreatedOn = CDate(dataReader("CreatedOn"))
			 If Not IsDBNull(dataReader("LastModifiedBy")) Then t__coursebudget.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			 If Not IsDBNull(dataReader("LastModifiedOn")) Then t__coursebudget.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				t__coursebudgetList.Add(t__coursebudget)
			Loop
			Return t__coursebudgetList
		End Function

#End Region


#Region "Grid Management"

		''' <summary>
		''' Casts each row of datatable into object and returns List of all objects
		''' </summary>
		''' <param name="dt">DataTable to be cast into list of objects</param>
		''' <returns>List of Objects</returns>

		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.t_CourseBudget)
			If (dt.Rows.Count = 0) Then
				Return Nothing
			Else
				Dim t_coursebudgetList As New List(Of Pelravia.Bank.Model.t_CourseBudget)
				Dim t__coursebudget As New Pelravia.Bank.Model.t_CourseBudget()
				Dim dataRow As DataRow
				Dim Count As Integer
				Dim propertyArray() As System.Reflection.PropertyInfo

				propertyArray = t__coursebudget.GetType().GetProperties()

				For Count = 0 To dt.Rows.Count - 1
					dataRow = dt.Rows(Count)
					t__coursebudget = New Pelravia.Bank.Model.t_CourseBudget()

					For Each aProperty As System.Reflection.PropertyInfo In propertyArray
						If (dataRow(aProperty.Name) Is DBNull.Value) Then
							aProperty.SetValue(t__coursebudget, Nothing, Nothing)
						Else
							aProperty.SetValue(t__coursebudget, dataRow(aProperty.Name), Nothing)
						End If
					Next
					t_coursebudgetList.Add(t__coursebudget)
				Next
				t__coursebudget = Nothing
				propertyArray = Nothing

				Return t_coursebudgetList
			End If
		End Function

		''' <summary>
		''' Casts each row of datatable into object and returns datatable
		''' </summary>
		''' <param name="t_coursebudgetList">List of t_CourseBudget to be converted ToDataTable</param>
		Public Shared Function ToDataTable(t_coursebudgetList As List(Of Pelravia.Bank.Model.t_CourseBudget)) As DataTable
			If (t_coursebudgetList.Count = 0) Then
				Return Nothing
			Else
				Dim dataRow As DataRow
				Dim propertyArray() As System.Reflection.PropertyInfo = t_coursebudgetList(0).GetType().GetProperties()
				Dim dt As DataTable = New DataTable()

				Dim Count As Integer = 0
				While Count < propertyArray.Length
					Dim aProperty As System.Reflection.PropertyInfo = propertyArray(Count)
					If aProperty.PropertyType.IsGenericType Then
						dt.Columns.Add(New DataColumn(aProperty.Name, Type.[GetType](aProperty.PropertyType.ToString().Substring(aProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New DataColumn(aProperty.Name, aProperty.PropertyType))
					End If
					Count += 1
				End While

				Count = 0
				While Count < t_coursebudgetList.Count
					Dim t__coursebudget As Pelravia.Bank.Model.t_CourseBudget = t_coursebudgetList(Count)
					dataRow = dt.NewRow()

					For Each aProperty As System.Reflection.PropertyInfo In propertyArray
						If (aProperty.GetValue(t__coursebudget, Nothing) Is Nothing) Then
							dataRow(aProperty.Name) = DBNull.Value
						Else
							dataRow(aProperty.Name) = aProperty.GetValue(t__coursebudget, Nothing)
						End If
					Next
					dt.Rows.Add(dataRow)
					Count += 1
				End While
				dataRow = Nothing
				propertyArray = Nothing

				Return dt
			End If
		End Function
#End Region
End Class
End Namespace
