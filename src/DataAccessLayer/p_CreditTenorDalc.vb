Imports System.Text
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Namespace DataAccessLayer
Public Class p_CreditTenorDalc
	#Region "Methods :: Public Insert, Update, Delete, Retrieve Methods"
	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor)
		Dim CreditTenorId As Integer = 0
		Insert(p_credittenor, Nothing, String.Empty, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByVal connectionStringName As String)
		Dim CreditTenorId As Integer = 0
		Insert(p_credittenor, Nothing, connectionStringName, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="CreditTenorId">identity value</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByRef CreditTenorId As Integer)
		Insert(p_credittenor, Nothing, String.Empty, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	''' <param name="CreditTenorId">identity value</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByVal connectionStringName As String, ByRef CreditTenorId As Integer)
		Insert(p_credittenor, Nothing, connectionStringName, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="CreditTenorId">identity value</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction, ByRef CreditTenorId As Integer)
		Insert(p_credittenor, transaction, String.Empty, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim CreditTenorId As Integer = 0
		Insert(p_credittenor, transaction, connectionStringName, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction)
		Dim CreditTenorId As Integer = 0
		Insert(p_credittenor, transaction, String.Empty, CreditTenorId)
	End Sub

	''' <summary>
	''' Inserts a record into the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to insert.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	''' <param name="CreditTenorId">identity value</param>
	Overloads Public Shared Sub Insert(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CreditTenorId As Integer)
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As String
		Dim BuildInsertSql As StringBuilder = New StringBuilder()

		BuildInsertSql.Append("insert into p_CreditTenor(")
		BuildInsertSql.Append("[CreditTypeId], [ApplicableDate], [MinTenor], [MaxTenor], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		BuildInsertSql.Append(") values( ")
		BuildInsertSql.AppendFormat("{0}", db.BuildParameterName("CreditTypeId"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("MinTenor"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("MaxTenor"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("Status"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		BuildInsertSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		BuildInsertSql.Append(")")
		BuildInsertSql.Append(" select scope_identity()")

		sqlCommand = BuildInsertSql.ToString()
		dbCommand = db.GetSqlStringCommand(sqlCommand)
		
		Dim tempCreditTypeId As Object = If(p_credittenor.CreditTypeId.HasValue, p_credittenor.CreditTypeId, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, tempCreditTypeId)

		Dim tempApplicableDate As Object = If(p_credittenor.ApplicableDate.HasValue AndAlso p_credittenor.ApplicableDate.Value <> DateTime.MinValue, p_credittenor.ApplicableDate, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, tempApplicableDate)

		Dim tempMinTenor As Object = If(p_credittenor.MinTenor.HasValue, p_credittenor.MinTenor, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("MinTenor"), DbType.Decimal, tempMinTenor)

		Dim tempMaxTenor As Object = If(p_credittenor.MaxTenor.HasValue, p_credittenor.MaxTenor, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("MaxTenor"), DbType.Decimal, tempMaxTenor)

		Dim tempRemarks As Object = If(Not p_credittenor.Remarks Is Nothing, p_credittenor.Remarks, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, tempRemarks)

		Dim tempStatus As Object = If(p_credittenor.Status.HasValue, p_credittenor.Status, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, tempStatus)

		Dim tempCreatedBy As Object = If(p_credittenor.CreatedBy.HasValue, p_credittenor.CreatedBy, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempCreatedBy)

		Dim tempCreatedOn As Object = If(p_credittenor.CreatedOn.HasValue AndAlso p_credittenor.CreatedOn.Value <> DateTime.MinValue, p_credittenor.CreatedOn, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempCreatedOn)

		Dim tempLastModifiedBy As Object = If(p_credittenor.LastModifiedBy.HasValue, p_credittenor.LastModifiedBy, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempLastModifiedBy)

		Dim tempLastModifiedOn As Object = If(p_credittenor.LastModifiedOn.HasValue AndAlso p_credittenor.LastModifiedOn.Value <> DateTime.MinValue, p_credittenor.LastModifiedOn, DBNull.Value)
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempLastModifiedOn)
		
		Try
			If transaction Is Nothing Then
				CreditTenorId = CInt(db.ExecuteScalar(dbCommand))
			Else
				CreditTenorId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
	End Sub

	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor) As Integer
		Dim rowsAffected As Integer = Update(p_credittenor, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(p_credittenor, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(p_credittenor, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor, ByVal criteria As String) As Integer
		Dim rowsAffected As Integer = Update(p_credittenor, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(p_credittenor, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(p_credittenor, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function


	''' <summary>
	''' Updates a record in the p_CreditTenor table.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to update.</param>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Update(ByVal p_credittenor As p_CreditTenor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim BuildUpdateSql As New StringBuilder()

		If p_credittenor.CreditTypeId.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("CreditTypeId = {0}", db.BuildParameterName("CreditTypeId"))
		End If

		If p_credittenor.ApplicableDate.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
		End If

		If p_credittenor.MinTenor.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("MinTenor = {0}", db.BuildParameterName("MinTenor"))
		End If

		If p_credittenor.MaxTenor.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("MaxTenor = {0}", db.BuildParameterName("MaxTenor"))
		End If

		If Not p_credittenor.Remarks Is Nothing Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If

		If p_credittenor.Status.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
		End If

		If p_credittenor.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If p_credittenor.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If p_credittenor.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If p_credittenor.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(BuildUpdateSql.ToString()) Then
				BuildUpdateSql.Append(", ")
			End If
			BuildUpdateSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If BuildUpdateSql.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) Then
			BuildUpdateSql.AppendFormat("  where  CreditTenorId = {0}", db.BuildParameterName("CreditTenorId"))
		Else
			BuildUpdateSql.AppendFormat(" where {0}", criteria)
		End If
		BuildUpdateSql.Insert(0, "update p_CreditTenor set ")

		Dim sqlCommand As String = BuildUpdateSql.ToString()
		dbCommand = db.GetSqlStringCommand(sqlCommand)
		
		If p_credittenor.CreditTypeId.HasValue Then
			If p_credittenor.CreditTypeId.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreditTypeId"), DbType.Int32, p_credittenor.CreditTypeId)
			End If
		End If

		If p_credittenor.ApplicableDate.HasValue Then
			If p_credittenor.ApplicableDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, p_credittenor.ApplicableDate)
			End If
		End If

		If p_credittenor.MinTenor.HasValue Then
			If p_credittenor.MinTenor.Value = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MinTenor"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("MinTenor"), DbType.Decimal, p_credittenor.MinTenor)
			End If
		End If

		If p_credittenor.MaxTenor.HasValue Then
			If p_credittenor.MaxTenor.Value = Decimal.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MaxTenor"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("MaxTenor"), DbType.Decimal, p_credittenor.MaxTenor)
			End If
		End If

		If Not p_credittenor.Remarks Is Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_credittenor.Remarks)
		End If

		If p_credittenor.Status.HasValue Then
			If p_credittenor.Status.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_credittenor.Status)
			End If
		End If

		If p_credittenor.CreatedBy.HasValue Then
			If p_credittenor.CreatedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_credittenor.CreatedBy)
			End If
		End If

		If p_credittenor.CreatedOn.HasValue Then
			If p_credittenor.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_credittenor.CreatedOn)
			End If
		End If

		If p_credittenor.LastModifiedBy.HasValue Then
			If p_credittenor.LastModifiedBy.Value = Integer.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_credittenor.LastModifiedBy)
			End If
		End If

		If p_credittenor.LastModifiedOn.HasValue Then
			If p_credittenor.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_credittenor.LastModifiedOn)
			End If
		End If

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CreditTenorId"), DbType.Int32, p_credittenor.CreditTenorId)
		End If

		Dim results As Integer
		Try
			If transaction Is Nothing Then
				results = db.ExecuteNonQuery(dbCommand)
			Else
				results = db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
		Return results
	End Function


	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to delete.</param>
	Overloads Public Shared Function Delete(ByVal p_credittenor As p_CreditTenor) As Integer
		Dim rowsAffected As Integer = Delete(p_credittenor, Nothing, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to delete.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Overloads Public Shared Function Delete(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(p_credittenor, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to delete.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Delete(ByVal p_credittenor As p_CreditTenor, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(p_credittenor, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	Overloads Public Shared Function Delete(ByVal criteria As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Delete(ByVal criteria As String, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Overloads Public Shared Function Delete(ByVal criteria As String, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

	''' <summary>
	''' Deletes a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="p_credittenor">p_CreditTenor to delete.</param>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Delete(ByVal p_credittenor As p_CreditTenor, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim results As Integer

		Dim BuildDeleteSql As StringBuilder = New StringBuilder()
		BuildDeleteSql.AppendFormat("delete from p_CreditTenor", New Object(-1) {})

		If String.IsNullOrEmpty(criteria) Then
			BuildDeleteSql.AppendFormat(" where CreditTenorId =  {0}", db.BuildParameterName("CreditTenorId"))
		Else
			BuildDeleteSql.AppendFormat(" where {0}", criteria)
		End If

		Dim sqlCommand As String = BuildDeleteSql.ToString()
		dbCommand = db.GetSqlStringCommand(sqlCommand)

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("CreditTenorId"), DbType.Int32, p_credittenor.CreditTenorId)
		End If

		Try
			If transaction Is Nothing Then
				results = db.ExecuteNonQuery(dbCommand)
			Else
				results = db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
		Return results
	End Function

	''' <summary>
	''' Retrieves a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_CreditTenor)

		Dim commandText As String = "select * from p_CreditTenor"
		If Not String.IsNullOrEmpty(criteria) Then
			commandText += " where " + criteria
		End If

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing

		Try
			dataReader = DirectCast(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)
			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
				dataReader.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' Retrieves a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	Overloads Public Shared Function Retrieve() As List(Of p_CreditTenor)
		Dim p_credittenorList As List(Of p_CreditTenor) = Retrieve(String.Empty, String.Empty)
		Return p_credittenorList
	End Function


	''' <summary>
	''' Retrieves a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="criteria">Optional ByVal criteria like "Dorm='NewDorm'". Defaults to nothing.</param>
	Overloads Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_CreditTenor)
		Dim p_credittenorList As List(Of p_CreditTenor) = Retrieve(criteria, String.Empty)
		Return p_credittenorList
	End Function

	''' <summary>
	''' Retrieves a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="credittenorid"></param>
	''' <param name="connectionStringName">A valid connection string name from the configuration file.</param>
	Overloads Public Shared Function RetrieveByKey(ByVal credittenorid As Integer, ByVal connectionStringName As String) As p_CreditTenor
		Dim p_credittenorList As List(Of p_CreditTenor) = Retrieve(String.Format("CreditTenorId = {0}", credittenorid), connectionStringName)
		If p_credittenorList.Count = 0 Then
			Return Nothing
		End If
		Return p_credittenorList(0)
	End Function

	''' <summary>
	''' Retrieves a record from the p_CreditTenor table by a composite primary key.
	''' </summary>
	''' <param name="credittenorid"></param>
	Overloads Public Shared Function RetrieveByKey(ByVal credittenorid As Integer) As p_CreditTenor
		Dim p_credittenor As p_CreditTenor = RetrieveByKey(credittenorid, String.Empty)
		Return p_credittenor
	End Function

	#End Region

	#Region "Methods :: Private Methods"
	''' <summary>
	''' Builds the list.
	''' </summary>
	''' <param name="dataReader"></param>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CreditTenor)
		Dim list As List(Of p_CreditTenor) = New List(Of p_CreditTenor)
		While dataReader.Read()
			Dim p_credittenor As p_CreditTenor = New p_CreditTenor()
			If Not IsDBNull(dataReader("CreditTenorId")) Then
				p_credittenor.CreditTenorId = Convert.ToInt32(dataReader("CreditTenorId"))
			End If
			If Not IsDBNull(dataReader("CreditTypeId")) Then
				p_credittenor.CreditTypeId = Convert.ToInt32(dataReader("CreditTypeId"))
			End If
			If Not IsDBNull(dataReader("ApplicableDate")) Then
				p_credittenor.ApplicableDate = Convert.ToDateTime(dataReader("ApplicableDate"))
			End If
			If Not IsDBNull(dataReader("MinTenor")) Then
				p_credittenor.MinTenor = Convert.ToDecimal(dataReader("MinTenor"))
			End If
			If Not IsDBNull(dataReader("MaxTenor")) Then
				p_credittenor.MaxTenor = Convert.ToDecimal(dataReader("MaxTenor"))
			End If
			If Not IsDBNull(dataReader("Remarks")) Then
				p_credittenor.Remarks = Convert.ToString(dataReader("Remarks"))
			End If
			If Not IsDBNull(dataReader("Status")) Then
				p_credittenor.Status = Convert.ToInt32(dataReader("Status"))
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				p_credittenor.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				p_credittenor.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				p_credittenor.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				p_credittenor.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
			End If
			list.Add(p_credittenor)
		End While
		Return list
	End Function
    
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CreditTenor)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim p_credittenorList As New List(Of p_CreditTenor)()
		Dim p_credittenor As p_CreditTenor = New p_CreditTenor()
		Dim properties As PropertyInfo() = p_credittenor.[GetType]().GetProperties()
		Dim dr As DataRow
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			p_credittenor = New p_CreditTenor()
			For Each pinfo As PropertyInfo In properties
				If dr(pinfo.Name) Is DBNull.Value Then
					pinfo.SetValue(p_credittenor, Nothing, Nothing)
				Else
					pinfo.SetValue(p_credittenor, dr(pinfo.Name), Nothing)
				End If
			Next
			p_credittenorList.Add(p_credittenor)
		Next
		p_credittenor = Nothing
		properties = Nothing
		Return p_credittenorList
	End Function
	
	Public Shared Function ToDataTable(ByVal p_credittenorList As List(Of p_CreditTenor)) As DataTable
		If p_credittenorList.Count = 0 Then
			Return Nothing
		End If
		Dim properties As PropertyInfo() = p_credittenorList(0).[GetType]().GetProperties()
		Dim dt As DataTable = New DataTable()
		Dim i As Integer = 0
		While i < properties.Length
			Dim [property] As PropertyInfo = properties(i)
			If [property].PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
			End If
			i += 1
		End While
		Dim dr As DataRow
		For i2 As Integer = 0 To p_credittenorList.Count - 1
			dr = dt.NewRow()
			Dim p_credittenor As p_CreditTenor = p_credittenorList(i2)
			For Each pinfo As PropertyInfo In properties
				If (pinfo.GetValue(p_credittenor, Nothing) Is Nothing) Then
					dr(pinfo.Name) = DBNull.Value
				Else
					dr(pinfo.Name) = pinfo.GetValue(p_credittenor, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		properties = Nothing
		Return dt
	End Function

	#End Region
End Class
End Namespace
