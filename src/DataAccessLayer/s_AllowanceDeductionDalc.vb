Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Bank.DataAccessLayer
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' DataAccessLayer class for table s_AllowanceDeduction
	''' </summary>
	Public Class s_AllowanceDeductionDalc

#Region "Insert Methods"


		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction)
			Dim AllowanceDeductionID As Integer = 0
			Insert(s_allowancededuction, Nothing, String.Empty, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="connectionStringName">Name of the connectionString</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal connectionStringName As String)
			Dim AllowanceDeductionID As Integer = 0
			Insert(s_allowancededuction, Nothing, connectionStringName, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="AllowanceDeductionID">primary key of the inserted record.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByRef AllowanceDeductionID As Integer)
			Insert(s_allowancededuction, Nothing, String.Empty, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="connectionStringName">Name of the connectionString</param>
		''' <param name="AllowanceDeductionID">primary key of the inserted record.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal connectionStringName As String, ByRef AllowanceDeductionID As Integer)
			Insert(s_allowancededuction, Nothing, connectionStringName, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		''' <param name="AllowanceDeductionID">primary key of the inserted record.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction, ByRef AllowanceDeductionID As Integer)
			Insert(s_allowancededuction, transaction, String.Empty, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim AllowanceDeductionID As Integer = 0
			Insert(s_allowancededuction, transaction, connectionStringName, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction)
			Dim AllowanceDeductionID As Integer = 0
			Insert(s_allowancededuction, transaction, String.Empty, AllowanceDeductionID)
		End Sub

		''' <summary>
		''' Inserts a s_AllowanceDeduction object to the database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be submitted.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		''' <param name="connectionStringName">Name of the connectionString</param>
		''' <param name="AllowanceDeductionID">primary key of the inserted record.</param>
		Public Shared Sub Insert(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AllowanceDeductionID As Integer)

			Dim db As Database = (If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName)))
			Dim cmd As DbCommand

			Dim sqlCmd As String

			Dim sqlBuilder As New StringBuilder
			sqlBuilder.Append("insert into s_AllowanceDeduction(")

			sqlBuilder.Append("[Code], [Name], [Sequence], [Type], [Status], [OffPayroll], [Nature], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [Limit]")

			sqlBuilder.Append(") values( ")

			sqlBuilder.AppendFormat("{0}", db.BuildParameterName("Code"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Name"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Sequence"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Type"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Status"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("OffPayroll"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Nature"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Limit"))
			sqlBuilder.Append(")")

			sqlBuilder.Append(" select scope_identity()")

			sqlCmd = sqlBuilder.ToString

			cmd = db.GetSqlStringCommand(sqlCmd)
			Dim param As Object

			If (Not s_allowancededuction.Code Is Nothing) Then
				param = s_allowancededuction.Code
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, param)

			If (Not s_allowancededuction.Name Is Nothing) Then
				param = s_allowancededuction.Name
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, param)

			If (s_allowancededuction.Sequence.HasValue) Then
				param = s_allowancededuction.Sequence
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Sequence"), DbType.Int32, param)

			If (Not s_allowancededuction.Type Is Nothing) Then
				param = s_allowancededuction.Type
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Type"), DbType.String, param)

			If (s_allowancededuction.Status.HasValue) Then
				param = s_allowancededuction.Status
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Boolean, param)

			If (s_allowancededuction.OffPayroll.HasValue) Then
				param = s_allowancededuction.OffPayroll
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("OffPayroll"), DbType.Boolean, param)

			If (Not s_allowancededuction.Nature Is Nothing) Then
				param = s_allowancededuction.Nature
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Nature"), DbType.String, param)

			If (s_allowancededuction.AccountHeadId.HasValue) Then
				param = s_allowancededuction.AccountHeadId
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, param)

			If (s_allowancededuction.CreatedBy.HasValue) Then
				param = s_allowancededuction.CreatedBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

			If (s_allowancededuction.CreatedOn.HasValue AndAlso s_allowancededuction.CreatedOn.Value <> DateTime.MinValue) Then
				param = s_allowancededuction.CreatedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

			If (s_allowancededuction.LastModifyBy.HasValue) Then
				param = s_allowancededuction.LastModifyBy
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, param)

			If (s_allowancededuction.LastModifiedOn.HasValue AndAlso s_allowancededuction.LastModifiedOn.Value <> DateTime.MinValue) Then
				param = s_allowancededuction.LastModifiedOn
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

			If (s_allowancededuction.Limit.HasValue) Then
				param = s_allowancededuction.Limit
			Else
				param = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("Limit"), DbType.Decimal, param)

			Try
				If (transaction Is Nothing) Then
					AllowanceDeductionID = CInt(db.ExecuteScalar(cmd))
				Else
					AllowanceDeductionID = CInt(db.ExecuteScalar(cmd, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If (Not cmd.Connection Is Nothing) Then
						If (cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Methods"

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction) As Integer
			Return Update(s_allowancededuction, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction) As Integer
			Return Update(s_allowancededuction, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		''' <param name="connectionStringName">Name of the connectioin string</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(s_allowancededuction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		''' <param name="criteria">criteria.</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal criteria As String) As Integer
			Return Update(s_allowancededuction, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		''' <param name="criteria">criteria.</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(s_allowancededuction, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		''' <param name="criteria">criteria.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(s_allowancededuction, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' update a record of s_AllowanceDeduction object in database.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to be updated.</param>
		''' <param name="criteria">criteria.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		''' <param name="connectionStringName">Name of the connection string.</param>
		Public Shared Function Update(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database = (If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName)))
			Dim cmd As DbCommand

			Dim sqlBuilder As New StringBuilder
			If (Not s_allowancededuction.Code Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If

			If (Not s_allowancededuction.Name Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If

			If (s_allowancededuction.Sequence.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Sequence = {0}", db.BuildParameterName("Sequence"))
			End If

			If (Not s_allowancededuction.Type Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
			End If

			If (s_allowancededuction.Status.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If

			If (s_allowancededuction.OffPayroll.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("OffPayroll = {0}", db.BuildParameterName("OffPayroll"))
			End If

			If (Not s_allowancededuction.Nature Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Nature = {0}", db.BuildParameterName("Nature"))
			End If

			If (s_allowancededuction.AccountHeadId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If

			If (s_allowancededuction.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (s_allowancededuction.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (s_allowancededuction.LastModifyBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If

			If (s_allowancededuction.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If (s_allowancededuction.Limit.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlBuilder.ToString)) Then
					sqlBuilder.Append(", ")
				End If
				sqlBuilder.AppendFormat("Limit = {0}", db.BuildParameterName("Limit"))
			End If


			If sqlBuilder.Length = 0 Then
				Return 0
			End If

			If (String.IsNullOrEmpty(criteria)) Then
				sqlBuilder.AppendFormat("  where  AllowanceDeductionID = {0}", db.BuildParameterName("AllowanceDeductionID"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If

			sqlBuilder.Insert(0, "update s_AllowanceDeduction set ")

			cmd = db.GetSqlStringCommand(sqlBuilder.ToString)

			If (Not s_allowancededuction.Code Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, s_allowancededuction.Code)
			End If
			If (Not s_allowancededuction.Name Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, s_allowancededuction.Name)
			End If

			If (s_allowancededuction.Sequence.HasValue) Then
				If (s_allowancededuction.Sequence.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("Sequence"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Sequence"), DbType.Int32, s_allowancededuction.Sequence)
				End If

			End If
			If (Not s_allowancededuction.Type Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("Type"), DbType.String, s_allowancededuction.Type)
			End If

			If (s_allowancededuction.Status.HasValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Boolean, s_allowancededuction.Status)
			End If

			If (s_allowancededuction.OffPayroll.HasValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("OffPayroll"), DbType.Boolean, s_allowancededuction.OffPayroll)
			End If
			If (Not s_allowancededuction.Nature Is Nothing) Then
				db.AddInParameter(cmd, db.BuildParameterName("Nature"), DbType.String, s_allowancededuction.Nature)
			End If

			If (s_allowancededuction.AccountHeadId.HasValue) Then
				If (s_allowancededuction.AccountHeadId.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, s_allowancededuction.AccountHeadId)
				End If

			End If

			If (s_allowancededuction.CreatedBy.HasValue) Then
				If (s_allowancededuction.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, s_allowancededuction.CreatedBy)
				End If

			End If

			If (s_allowancededuction.CreatedOn.HasValue) Then
				If (s_allowancededuction.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_allowancededuction.CreatedOn)
				End If

			End If

			If (s_allowancededuction.LastModifyBy.HasValue) Then
				If (s_allowancededuction.LastModifyBy.Value = Int32.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_allowancededuction.LastModifyBy)
				End If

			End If

			If (s_allowancededuction.LastModifiedOn.HasValue) Then
				If (s_allowancededuction.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_allowancededuction.LastModifiedOn)
				End If

			End If

			If (s_allowancededuction.Limit.HasValue) Then
				If (s_allowancededuction.Limit.Value = Decimal.MinValue) Then
					db.AddInParameter(cmd, db.BuildParameterName("Limit"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Limit"), DbType.Decimal, s_allowancededuction.Limit)
				End If

			End If


			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(cmd, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, s_allowancededuction.AllowanceDeductionID)
			End If

			Dim results As Integer
			Try
				If (transaction Is Nothing) Then
					results = db.ExecuteNonQuery(cmd)
				Else
					results = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If (Not cmd.Connection Is Nothing) Then
						If (cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
			Return results
		End Function

#End Region

#Region "Delete Methods"

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to delete.</param>
		Public Shared Function Delete(ByVal s_allowancededuction As s_AllowanceDeduction) As Integer
			Return Delete(s_allowancededuction, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to delete.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Function Delete(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction) As Integer
			Return Delete(s_allowancededuction, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to delete.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		''' <param name="connectionStringName">Name of the connectioin string.</param>
		Public Shared Function Delete(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(s_allowancededuction, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="criteria">Criteria of the record(s) to delete.</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="criteria">Criteria of the record(s) to delete.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="criteria">Criteria of the record(s) to delete.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the s_AllowanceDeduction table by a composite primary key.
		''' </summary>
		''' <param name="s_allowancededuction">s_AllowanceDeduction object to delete.</param>
		''' <param name="criteria">Criteria of the record(s) to delete.</param>
		''' <param name="transaction">Transaction to be joined.</param>
		Public Shared Function Delete(ByVal s_allowancededuction As s_AllowanceDeduction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database = (If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName)))
			Dim cmd As DbCommand
			Dim sqlCmd As String

			Dim sqlBuilder As New StringBuilder

			sqlBuilder.AppendFormat("delete from s_AllowanceDeduction")
			If (String.IsNullOrEmpty(criteria)) Then
				sqlBuilder.AppendFormat(" where AllowanceDeductionID =  {0}", db.BuildParameterName("AllowanceDeductionID"))
			Else
				sqlBuilder.AppendFormat(" where {0}", criteria)
			End If
			sqlCmd = sqlBuilder.ToString
			cmd = db.GetSqlStringCommand(sqlCmd)
			If (String.IsNullOrEmpty(criteria)) Then
				db.AddInParameter(cmd, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, s_allowancededuction.AllowanceDeductionID)
			End If

			Dim results As Integer

			Try
				If (transaction Is Nothing) Then
					results = db.ExecuteNonQuery(cmd)
				Else
					results = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If (Not cmd.Connection Is Nothing) Then
						If (cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
			Return results
		End Function

#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Retrieves a list of s_AllowanceDeduction objects.
		''' </summary>
		''' <param name="criteria">Criteria.</param>
		''' <param name="connectionStringName">Name of the connectioin string.</param>
		''' <returns>List of s_AllowanceDeduction objects.</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_AllowanceDeduction)
			Dim sqlCmd As String = "select * from s_AllowanceDeduction"
			If (Not String.IsNullOrEmpty(criteria)) Then
				sqlCmd = String.Concat(sqlCmd, " where ", criteria)
			End If
			Dim db As Database = (If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName)))
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If ((Not dataReader Is Nothing) _
							AndAlso (Not dataReader.IsClosed)) Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' Retrieves a list of s_AllowanceDeduction objects.
		''' </summary>
		Public Shared Function Retrieve() As List(Of s_AllowanceDeduction)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a list of s_AllowanceDeduction objects.
		''' </summary>
		''' <param name="criteria">Criteria.</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of s_AllowanceDeduction)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a list of s_AllowanceDeduction objects.
		''' </summary>
		''' <param name="allowancedeductionid">[Primary Key]</param>
		Public Shared Function RetrieveByKey(ByVal allowancedeductionid As Integer, ByVal connectionStringName As String) As s_AllowanceDeduction
			Dim listColl As List(Of s_AllowanceDeduction) = Retrieve(String.Format("AllowanceDeductionID = {0}", allowancedeductionid), connectionStringName)
			If (listColl.Count = 0) Then
				Return Nothing
			End If
			Return listColl(0)
		End Function

		''' <summary>
		''' Retrieves a list of s_AllowanceDeduction objects.
		''' </summary>
		''' <param name="allowancedeductionid">[Primary Key]</param>
		Public Shared Function RetrieveByKey(ByVal allowancedeductionid As Integer) As s_AllowanceDeduction
			Return RetrieveByKey(allowancedeductionid, String.Empty)
		End Function


		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_AllowanceDeduction)

			Dim results As List(Of s_AllowanceDeduction) = New List(Of s_AllowanceDeduction)

			While dataReader.Read()

				Dim s_allowancededuction As New s_AllowanceDeduction()
				If Not IsDBNull(dataReader("AllowanceDeductionID")) Then s_allowancededuction.AllowanceDeductionID = CInt(dataReader("AllowanceDeductionID"))
				If Not IsDBNull(dataReader("Code")) Then s_allowancededuction.Code = CStr(dataReader("Code"))
				If Not IsDBNull(dataReader("Name")) Then s_allowancededuction.Name = CStr(dataReader("Name"))
				If Not IsDBNull(dataReader("Sequence")) Then s_allowancededuction.Sequence = CInt(dataReader("Sequence"))
				If Not IsDBNull(dataReader("Type")) Then s_allowancededuction.Type = CStr(dataReader("Type"))
				If Not IsDBNull(dataReader("Status")) Then s_allowancededuction.Status = CBool(dataReader("Status"))
				If Not IsDBNull(dataReader("OffPayroll")) Then s_allowancededuction.OffPayroll = CBool(dataReader("OffPayroll"))
				If Not IsDBNull(dataReader("Nature")) Then s_allowancededuction.Nature = CStr(dataReader("Nature"))
				If Not IsDBNull(dataReader("AccountHeadId")) Then s_allowancededuction.AccountHeadId = CInt(dataReader("AccountHeadId"))
				If Not IsDBNull(dataReader("CreatedBy")) Then s_allowancededuction.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then s_allowancededuction.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifyBy")) Then s_allowancededuction.LastModifyBy = CInt(dataReader("LastModifyBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then s_allowancededuction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				If Not IsDBNull(dataReader("Limit")) Then s_allowancededuction.Limit = CDec(dataReader("Limit"))

				results.Add(s_allowancededuction)
			End While
			Return results
		End Function

#End Region

#Region "ToDataTable / ToListOfObjects"


		''' <summary>
		''' Build a generic list of objects from the data table.
		''' </summary>
		''' <param name="dt">DataTable.</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_AllowanceDeduction)
			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If
			Dim results As New List(Of s_AllowanceDeduction)
			Dim s_allowancededuction As New s_AllowanceDeduction
			Dim props() As PropertyInfo = s_allowancededuction.GetType.GetProperties
			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)
				s_allowancededuction = New s_AllowanceDeduction
				For Each pi As PropertyInfo In props
					If (dr(pi.Name) Is DBNull.Value) Then
						pi.SetValue(s_allowancededuction, Nothing, Nothing)
					Else
						pi.SetValue(s_allowancededuction, dr(pi.Name), Nothing)
					End If
				Next
				results.Add(s_allowancededuction)
			Next
			s_allowancededuction = Nothing
			props = Nothing
			Return results
		End Function

		''' <summary>
		''' Build a DataTable of objects from the generic list.
		''' </summary>
		''' <param name="s_allowancedeductionList">List of s_AllowanceDeduction objects.</param>
		Public Shared Function ToDataTable(ByVal s_allowancedeductionList As List(Of s_AllowanceDeduction)) As DataTable
			If (s_allowancedeductionList.Count = 0) Then
				Return Nothing
			End If
			Dim dr As DataRow
			Dim props() As PropertyInfo = s_allowancedeductionList(0).GetType.GetProperties
			Dim dt As New DataTable
			Dim i As Integer = 0
			While (i < props.Length)
				Dim pi As PropertyInfo = props(i)
				If (pi.PropertyType.IsGenericType()) Then
					dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType((pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", String.Empty).Replace("]", String.Empty)), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))

				End If
				i = (i + 1)
			End While
			Dim s_allowancededuction As s_AllowanceDeduction
			i = 0
			While (i < s_allowancedeductionList.Count)
				s_allowancededuction = s_allowancedeductionList(i)
				dr = dt.NewRow()
				Dim k As Integer = 0
				While (k < props.Length)
					Dim pi As PropertyInfo = props(k)
					If (pi.GetValue(s_allowancededuction, Nothing) Is Nothing) Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(s_allowancededuction, Nothing)
					End If
					k = (k + 1)
				End While
				dt.Rows.Add(dr)
				i = (i + 1)
			End While
			dr = Nothing
			props = Nothing
			Return dt
		End Function

#End Region

	End Class
End Namespace
