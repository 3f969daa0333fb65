Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	Public Class x_LooseChequeDetailDalc

		#Region "Insert Overloads"

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail)
			Dim LooseChequeDetailId As Integer = 0
			Insert(x_loosechequedetail, Nothing, String.Empty, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="connectionStringName">The connection string name to be used.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, connectionStringName As String)
			Dim LooseChequeDetailId As Integer = 0
			Insert(x_loosechequedetail, Nothing, connectionStringName, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="LooseChequeDetailId">Receives the identity of the inserted record.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, ByRef LooseChequeDetailId As Integer)
			Insert(x_loosechequedetail, Nothing, String.Empty, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="connectionStringName">The connection string to be used.</param>
		''' <param name="LooseChequeDetailId">Receives the identity of the inserted record.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, connectionStringName As String, ByRef LooseChequeDetailId As Integer)
			Insert(x_loosechequedetail, Nothing, connectionStringName, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="LooseChequeDetailId">Receives the identity of the inserted record.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction, ByRef LooseChequeDetailId As Integer)
			Insert(x_loosechequedetail, transaction, String.Empty, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">The connection string to be used.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction, connectionStringName As String)
			Dim LooseChequeDetailId As Integer = 0
			Insert(x_loosechequedetail, transaction, connectionStringName, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction)
			Dim LooseChequeDetailId As Integer = 0
			Insert(x_loosechequedetail, transaction, String.Empty, LooseChequeDetailId)
		End Sub

		''' <summary>
		''' Inserts a x_LooseChequeDetail object into the database.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be inserted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">The connection string to be used.</param>
		''' <param name="LooseChequeDetailId">Receives the identity of the inserted record.</param>
		public Shared Sub Insert(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction, connectionStringName As String, ByRef LooseChequeDetailId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim paramValue As Object
			Dim sqlCmd As New StringBuilder()
			sqlCmd.Append("insert into x_LooseChequeDetail(")

			sqlCmd.Append("[ChequeBookDetailId], [AccountId], [EmployeeId], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCmd.Append(") values( ")
			sqlCmd.AppendFormat("{0}", db.BuildParameterName("ChequeBookDetailId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCmd.Append(")")
			sqlCmd.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())
			If x_loosechequedetail.ChequeBookDetailId IsNot Nothing Then
				paramValue = x_loosechequedetail.ChequeBookDetailId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, paramValue)

			If x_loosechequedetail.AccountId IsNot Nothing Then
				paramValue = x_loosechequedetail.AccountId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

			If x_loosechequedetail.EmployeeId IsNot Nothing Then
				paramValue = x_loosechequedetail.EmployeeId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, paramValue)

			If x_loosechequedetail.EnteredBy IsNot Nothing Then
				paramValue = x_loosechequedetail.EnteredBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

			If x_loosechequedetail.PassedBy IsNot Nothing Then
				paramValue = x_loosechequedetail.PassedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)

			If x_loosechequedetail.CreatedBy IsNot Nothing Then
				paramValue = x_loosechequedetail.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If x_loosechequedetail.CreatedOn IsNot Nothing AndAlso x_loosechequedetail.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = x_loosechequedetail.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If x_loosechequedetail.LastModifiedBy IsNot Nothing Then
				paramValue = x_loosechequedetail.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If x_loosechequedetail.LastModifiedOn IsNot Nothing AndAlso x_loosechequedetail.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = x_loosechequedetail.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			Try
				If transaction Is Nothing Then
					LooseChequeDetailId = CInt(db.ExecuteScalar(dbCommand))
				Else
					LooseChequeDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception

				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub

		#End Region

		#Region "Update Overloads"

		''' <summary>
		''' Updates a record in the x_LooseChequeDetail table.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail) As Integer
			Dim returnValue As Integer = Update(x_loosechequedetail, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates a record in the x_LooseChequeDetail table.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Update(x_loosechequedetail, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates a record in the x_LooseChequeDetail table.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">The connection string name.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim returnValue As Integer = Update(x_loosechequedetail, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Updates records of the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <param name="criteria">The condition that the records to be updated must satisfy.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, criteria As String) As Integer
			Dim returnValue As Integer = Update(x_loosechequedetail, criteria, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates records of the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <param name="criteria">The condition that the records to be updated must satisfy.</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, criteria As String, connectionStringName As String) As Integer
			Dim returnValue As Integer = Update(x_loosechequedetail, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Updates records of the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <param name="criteria">The condition that the records to be updated must satisfy.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, criteria As String, transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Update(x_loosechequedetail, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Updates records of the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="x_loosechequedetail">A x_LooseChequeDetail object to be Updated.</param>
		''' <param name="criteria">The condition that the records to be updated must satisfy.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">The connection string name.</param>
		''' <returns>Number of records updated. 0 otherwise.</returns>
		public Shared Function Update(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCmd As New StringBuilder()

			If x_loosechequedetail.ChequeBookDetailId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("ChequeBookDetailId = {0}", db.BuildParameterName("ChequeBookDetailId"))
			End If

			If x_loosechequedetail.AccountId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If x_loosechequedetail.EmployeeId IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
			End If

			If x_loosechequedetail.EnteredBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If

			If x_loosechequedetail.PassedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If

			If x_loosechequedetail.CreatedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If x_loosechequedetail.CreatedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If x_loosechequedetail.LastModifiedBy IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If x_loosechequedetail.LastModifiedOn IsNot Nothing Then
				If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
					sqlCmd.Append(", ")
				End If
				sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCmd.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat("  where  LooseChequeDetailId = {0}", db.BuildParameterName("LooseChequeDetailId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If

			sqlCmd.Insert(0, "update x_LooseChequeDetail set ")
			dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())

			If x_loosechequedetail.ChequeBookDetailId IsNot Nothing Then
				If x_loosechequedetail.ChequeBookDetailId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, x_loosechequedetail.ChequeBookDetailId)
				End If
			End If

			If x_loosechequedetail.AccountId IsNot Nothing Then
				If x_loosechequedetail.AccountId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_loosechequedetail.AccountId)
				End If
			End If

			If x_loosechequedetail.EmployeeId IsNot Nothing Then
				If x_loosechequedetail.EmployeeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, x_loosechequedetail.EmployeeId)
				End If
			End If

			If x_loosechequedetail.EnteredBy IsNot Nothing Then
				If x_loosechequedetail.EnteredBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_loosechequedetail.EnteredBy)
				End If
			End If

			If x_loosechequedetail.PassedBy IsNot Nothing Then
				If x_loosechequedetail.PassedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_loosechequedetail.PassedBy)
				End If
			End If

			If x_loosechequedetail.CreatedBy IsNot Nothing Then
				If x_loosechequedetail.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_loosechequedetail.CreatedBy)
				End If
			End If

			If x_loosechequedetail.CreatedOn IsNot Nothing Then
				If x_loosechequedetail.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_loosechequedetail.CreatedOn)
				End If
			End If

			If x_loosechequedetail.LastModifiedBy IsNot Nothing Then
				If x_loosechequedetail.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_loosechequedetail.LastModifiedBy)
				End If
			End If

			If x_loosechequedetail.LastModifiedOn IsNot Nothing Then
				If x_loosechequedetail.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)

				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_loosechequedetail.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LooseChequeDetailId"), DbType.Int32, x_loosechequedetail.LooseChequeDetailId)
			End If
			Dim returnValue As Integer
			Try
				If transaction Is Nothing Then
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception

				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
			Return returnValue
		End Function

		#End Region

		#Region "Delete Overloads"

		''' <summary>
		''' Deletes a record from the x_LooseChequeDetail table by its primary key.
		''' </summary>
		''' <param name="x_loosechequedetail">The x_LooseChequeDetail object to be deleted.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail) As Integer
			Dim returnValue As Integer = Delete(x_loosechequedetail, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes a record from the x_LooseChequeDetail table by its primary key.
		''' </summary>
		''' <param name="x_loosechequedetail">The x_LooseChequeDetail object to be deleted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Delete(x_loosechequedetail, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes a record from the x_LooseChequeDetail table by its primary key.
		''' </summary>
		''' <param name="x_loosechequedetail">The x_LooseChequeDetail object to be deleted.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim returnValue As Integer = Delete(x_loosechequedetail, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes records from the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="criteria">The condition that the record to be deleted must satisfy.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(criteria As String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes records from the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="criteria">The condition that the record to be deleted must satisfy.</param>
		''' <param name="connectionStringName">The connection string.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes records from the x_LooseChequeDetail table that satisfy a given condition.
		''' </summary>
		''' <param name="criteria">The condition that the record to be deleted must satisfy.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' Deletes records from the x_LooseChequeDetail table by its primary key or by a given condition.
		''' </summary>
		''' <param name="x_loosechequedetail">The x_LooseChequeDetail object to be deleted.</param>
		''' <param name="criteria">The condition that the record to be deleted must satisfy.</param>
		''' <param name="transaction">A Transaction object.</param>
		''' <param name="connectionStringName">The connection.</param>
		''' <returns>Number of records deleted. 0 otherwise.</returns>
		public Shared Function Delete(x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlCmd As New StringBuilder()
			sqlCmd.AppendFormat("delete from x_LooseChequeDetail")
			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat(" where LooseChequeDetailId =  {0}", db.BuildParameterName("LooseChequeDetailId"))
			Else
				sqlCmd.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlCmd.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LooseChequeDetailId"), DbType.Int32, x_loosechequedetail.LooseChequeDetailId)
			End If
			Dim returnValue As Integer
			Try
				If transaction Is Nothing Then
					returnValue = db.ExecuteNonQuery(dbCommand)
				Else
					returnValue = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception

				Throw ex
			Finally
				If transaction Is Nothing Then
					If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
			Return returnValue
		End Function

		#End Region

		#Region "Retrieve Overloads"

		''' <summary>
		'''	Retrieves records from the x_LooseChequeDetail table with the given condition.
		''' </summary>
		''' <returns>A list of x_LooseChequeDetail object.</returns>
		public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)
			Dim db As Database
			Dim sql As String = "select * from x_LooseChequeDetail"
			If Not String.IsNullOrEmpty(criteria) Then
				sql += " where " + criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim returnValue As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)

			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				returnValue = BuildList(dataReader)
			Catch ex As Exception

				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
					dataReader.Close()
				End If
			End Try
			Return returnValue
		End Function

		''' <summary>
		'''	Retrieves all records from the x_LooseChequeDetail table.
		''' </summary>
		''' <returns>A list of x_LooseChequeDetail object.</returns>
		public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		'''	Retrieves records from the x_LooseChequeDetail table with the given condition.
		''' </summary>
		''' <param name="criteria">The condition that the records to be retrieved must satisfy.</param>
		''' <returns>A list of x_LooseChequeDetail object.</returns>
		public Shared Function Retrieve(criteria As String) As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		'''	Retrieves a row from the x_LooseChequeDetail table by its primary key.
		''' </summary>
		''' <returns>If no row is found then returns NULL otherwise returns an object of x_LooseChequeDetail.</returns>
		public Shared Function RetrieveByKey(loosechequedetailid As Integer, connectionStringName As String) As Pelravia.Bank.Model.x_LooseChequeDetail
			Dim x_loosechequedetail As List(Of Pelravia.Bank.Model.x_LooseChequeDetail) = Retrieve(String.Format("LooseChequeDetailId = {0}", loosechequedetailid), connectionStringName)

			If x_loosechequedetail.Count = 0 Then
				Return Nothing
			End If

			Return x_loosechequedetail(0)
		End Function

		''' <summary>
		'''	Retrieves a row from the x_LooseChequeDetail table by its primary key.
		''' </summary>
		''' <returns>If no row is found then returns NULL otherwise returns an object of x_LooseChequeDetail.</returns>
		public Shared Function RetrieveByKey(loosechequedetailid As Integer) As Pelravia.Bank.Model.x_LooseChequeDetail
			Dim x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail = RetrieveByKey(loosechequedetailid, String.Empty)
			Return x_loosechequedetail
		End Function

		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)
			Dim returnValue As List(Of Pelravia.Bank.Model.x_LooseChequeDetail) = New List(Of Pelravia.Bank.Model.x_LooseChequeDetail)

			Dim x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail
			While dataReader.Read()

				x_loosechequedetail = New Pelravia.Bank.Model.x_LooseChequeDetail()

				If IsDBNull(dataReader("LooseChequeDetailId")) = False Then
					x_loosechequedetail.LooseChequeDetailId = CInt(dataReader("LooseChequeDetailId"))
				End If

				If IsDBNull(dataReader("ChequeBookDetailId")) = False Then
					x_loosechequedetail.ChequeBookDetailId = CInt(dataReader("ChequeBookDetailId"))
				End If

				If IsDBNull(dataReader("AccountId")) = False Then
					x_loosechequedetail.AccountId = CInt(dataReader("AccountId"))
				End If

				If IsDBNull(dataReader("EmployeeId")) = False Then
					x_loosechequedetail.EmployeeId = CInt(dataReader("EmployeeId"))
				End If

				If IsDBNull(dataReader("EnteredBy")) = False Then
					x_loosechequedetail.EnteredBy = CInt(dataReader("EnteredBy"))
				End If

				If IsDBNull(dataReader("PassedBy")) = False Then
					x_loosechequedetail.PassedBy = CInt(dataReader("PassedBy"))
				End If

				If IsDBNull(dataReader("CreatedBy")) = False Then
					x_loosechequedetail.CreatedBy = CInt(dataReader("CreatedBy"))
				End If

				If IsDBNull(dataReader("CreatedOn")) = False Then
					x_loosechequedetail.CreatedOn = CDate(dataReader("CreatedOn"))
				End If

				If IsDBNull(dataReader("LastModifiedBy")) = False Then
					x_loosechequedetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If

				If IsDBNull(dataReader("LastModifiedOn")) = False Then
					x_loosechequedetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				returnValue.Add(x_loosechequedetail)
			End While

			Return returnValue
		End Function

		public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim x_loosechequedetailList As List(Of Pelravia.Bank.Model.x_LooseChequeDetail) = New List(Of Pelravia.Bank.Model.x_LooseChequeDetail)
			Dim x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail
			Dim row As DataRow
			Dim props As System.Reflection.PropertyInfo()
			x_loosechequedetail = New Pelravia.Bank.Model.x_LooseChequeDetail()
			props = x_loosechequedetail.[GetType]().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(i)
				x_loosechequedetail = New Pelravia.Bank.Model.x_LooseChequeDetail()
				For Each [property] As System.Reflection.PropertyInfo In props

					If row([property].Name) Is DBNull.Value Then
						[property].SetValue(x_loosechequedetail, Nothing, Nothing)
					Else
						[property].SetValue(x_loosechequedetail, row([property].Name), Nothing)
					End If
				Next
				x_loosechequedetailList.Add(x_loosechequedetail)
			Next

			x_loosechequedetail = Nothing
			props = Nothing

			Return x_loosechequedetailList
		End Function

		public Shared Function ToDataTable(x_loosechequedetailList As List(Of Pelravia.Bank.Model.x_LooseChequeDetail)) As DataTable
			If x_loosechequedetailList.Count = 0 Then
				Return Nothing
			End If

			Dim props As System.Reflection.PropertyInfo() = x_loosechequedetailList(0).[GetType]().GetProperties()
			Dim dt As DataTable = New DataTable()

			For i As Integer = 0 To props.Length - 1
				Dim [property] As System.Reflection.PropertyInfo = props(i)
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
			Next

			Dim row As DataRow
			For i As Integer = 0 To x_loosechequedetailList.Count - 1
				Dim x_loosechequedetail As Pelravia.Bank.Model.x_LooseChequeDetail = x_loosechequedetailList(i)
				row = dt.NewRow()
				For j As Integer = 0 To props.Length - 1
					Dim [property] As System.Reflection.PropertyInfo = props(j)
					If [property].GetValue(x_loosechequedetail, Nothing) Is Nothing Then
						row([property].Name) = DBNull.Value
					Else
						row([property].Name) = [property].GetValue(x_loosechequedetail, Nothing)
					End If
				Next
				dt.Rows.Add(row)
			Next

			row = Nothing
			props = Nothing
			Return dt
		End Function

		#End Region

	End Class
End Namespace
