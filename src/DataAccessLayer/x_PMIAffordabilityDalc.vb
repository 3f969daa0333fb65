Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Linq
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary
Imports System.Reflection
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class x_PMIAffordabilityDalc

#Region "Insert Method"
	''' <summary>
	''' This method inserts new record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability)
		Insert(x_pmiaffordability, Nothing, String.Empty, 0)
	End Sub
	''' <summary>
	''' This method inserts new record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="connectionStringName">Connection String Name in config file</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByVal connectionStringName As String)
		Insert(x_pmiaffordability, Nothing, connectionStringName, 0)
	End Sub
	''' <summary>
	''' This method inserts new record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="PMIAffordabilityTestId">Id of Primary Key Column</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByRef PMIAffordabilityTestId As Int32)
		Insert(x_pmiaffordability, Nothing, String.Empty, PMIAffordabilityTestId)
	End Sub
	''' <summary>
	''' This method inserts new record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="connectionStringName">Connection String Name in config file</param>
	''' <param name="PMIAffordabilityTestId">Id of Primary Key Column</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByVal connectionStringName As String, ByRef PMIAffordabilityTestId As Int32)
		Insert(x_pmiaffordability, Nothing, connectionStringName, PMIAffordabilityTestId)
	End Sub
	' <summary>
	' This method inserts new record in the x_PMIAffordability table.
	' </summary>
	' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	' <param name="transaction">DbTransaction object</param>
	' <param name="PMIAffordabilityTestId">Id of Primary Key Column</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction, ByRef PMIAffordabilityTestId As Int32)
		Insert(x_pmiaffordability, transaction, String.Empty, PMIAffordabilityTestId)
	End Sub
	' <summary>
	' This method inserts new record in the x_PMIAffordability table.
	' </summary>
	' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	' <param name="transaction">DbTransaction object</param>
	' <param name="connectionStringName">Connection String Name in config file</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
		Insert(x_pmiaffordability, transaction, connectionStringName, 0)
	End Sub

	''' <summary>
	''' This method inserts new record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="transaction">DbTransaction object</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction)
		Insert(x_pmiaffordability, transaction, String.Empty, 0)
	End Sub

	''' <summary>
	''' This method inserts new record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="transaction">DbTransaction object</param>
	''' <param name="connectionStringName">Connection String Name in config file</param>
	''' <param name="PMIAffordabilityTestId">Id of Primary Key Column</param>
	Public Shared Sub Insert(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef PMIAffordabilityTestId As Int32)
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand

		Dim sqlQuery As New StringBuilder
		sqlQuery.Append("insert into x_PMIAffordability(")
		sqlQuery.Append("[PMIBatchDetailId], [LoanAmount], [MonthlyIncome], [Tenor], [TenorUnit], [RepaymentAmount], [AffordabilityTest], [PersonalStake], [IsConsidered], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")

		sqlQuery.AppendFormat("{0}", db.BuildParameterName("PMIBatchDetailId"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LoanAmount"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("MonthlyIncome"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Tenor"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("TenorUnit"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("RepaymentAmount"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AffordabilityTest"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PersonalStake"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("IsConsidered"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")

		sqlQuery.Append(" select scope_identity()")

		command = db.GetSqlStringCommand(sqlQuery.ToString())

		'PMIBatchDetailId
		If x_pmiaffordability.PMIBatchDetailId.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("PMIBatchDetailId"), DbType.Int32, x_pmiaffordability.PMIBatchDetailId)
		Else
			db.AddInParameter(command, db.BuildParameterName("PMIBatchDetailId"), DbType.Int32, DBNull.Value)
		End If
		'LoanAmount
		If x_pmiaffordability.LoanAmount.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("LoanAmount"), DbType.Decimal, x_pmiaffordability.LoanAmount)
		Else
			db.AddInParameter(command, db.BuildParameterName("LoanAmount"), DbType.Decimal, DBNull.Value)
		End If
		'MonthlyIncome
		If x_pmiaffordability.MonthlyIncome.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("MonthlyIncome"), DbType.Decimal, x_pmiaffordability.MonthlyIncome)
		Else
			db.AddInParameter(command, db.BuildParameterName("MonthlyIncome"), DbType.Decimal, DBNull.Value)
		End If
		'Tenor
		If x_pmiaffordability.Tenor.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("Tenor"), DbType.Int32, x_pmiaffordability.Tenor)
		Else
			db.AddInParameter(command, db.BuildParameterName("Tenor"), DbType.Int32, DBNull.Value)
		End If
		'TenorUnit
		If x_pmiaffordability.TenorUnit.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("TenorUnit"), DbType.Int32, x_pmiaffordability.TenorUnit)
		Else
			db.AddInParameter(command, db.BuildParameterName("TenorUnit"), DbType.Int32, DBNull.Value)
		End If
		'RepaymentAmount
		If x_pmiaffordability.RepaymentAmount.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("RepaymentAmount"), DbType.Decimal, x_pmiaffordability.RepaymentAmount)
		Else
			db.AddInParameter(command, db.BuildParameterName("RepaymentAmount"), DbType.Decimal, DBNull.Value)
		End If
		'AffordabilityTest
		If x_pmiaffordability.AffordabilityTest.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("AffordabilityTest"), DbType.Decimal, x_pmiaffordability.AffordabilityTest)
		Else
			db.AddInParameter(command, db.BuildParameterName("AffordabilityTest"), DbType.Decimal, DBNull.Value)
		End If
		'PersonalStake
		If x_pmiaffordability.PersonalStake.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("PersonalStake"), DbType.Decimal, x_pmiaffordability.PersonalStake)
		Else
			db.AddInParameter(command, db.BuildParameterName("PersonalStake"), DbType.Decimal, DBNull.Value)
		End If
		'IsConsidered
		If x_pmiaffordability.IsConsidered.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("IsConsidered"), DbType.Boolean, x_pmiaffordability.IsConsidered)
		Else
			db.AddInParameter(command, db.BuildParameterName("IsConsidered"), DbType.Boolean, DBNull.Value)
		End If
		'CreatedBy
		If x_pmiaffordability.CreatedBy.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_pmiaffordability.CreatedBy)
		Else
			db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
		End If
		'CreatedOn
		If x_pmiaffordability.CreatedOn.HasValue AndAlso x_pmiaffordability.CreatedOn.Value <> DateTime.MinValue Then
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_pmiaffordability.CreatedOn)
		Else
			db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
		End If
		'LastModifiedBy
		If x_pmiaffordability.LastModifiedBy.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_pmiaffordability.LastModifiedBy)
		Else
			db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
		End If
		'LastModifiedOn
		If x_pmiaffordability.LastModifiedOn.HasValue AndAlso x_pmiaffordability.LastModifiedOn.Value <> DateTime.MinValue Then
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_pmiaffordability.LastModifiedOn)
		Else
			db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
		End If

		Try
			If transaction Is Nothing Then
				PMIAffordabilityTestId = CInt(db.ExecuteScalar(command))
			Else
				PMIAffordabilityTestId = CInt(db.ExecuteScalar(command, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Sub
#End Region

#Region "Update Method"
	''' <summary>
	''' This method updates a record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability) As Int32
		Return Update(x_pmiaffordability, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction) As Int32
		Return Update(x_pmiaffordability, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method updates a record in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
		Return Update(x_pmiaffordability, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method updates record(s) in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="criteria">Criteria to update the record</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability, ByVal criteria As String) As Int32
		Return Update(x_pmiaffordability, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method updates record(s) in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="criteria">Criteria to update the record</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability, ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Update(x_pmiaffordability, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method updates record(s) in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="criteria">Criteria to update the record</param>
	''' <param name="transaction">DbTransaction object</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32
		Return Update(x_pmiaffordability, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method updates record(s) in the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="criteria">Criteria to update the record</param>
	''' <param name="transaction">DbTransaction object</param>
	''' <param name="connectionStringName">Connection String Name in config file</param>
	Public Shared Function Update(ByVal x_pmiaffordability As x_PMIAffordability, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand
		Dim sqlQuery As New StringBuilder
		'PMIBatchDetailId 
		If x_pmiaffordability.PMIBatchDetailId.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("PMIBatchDetailId = {0}", db.BuildParameterName("PMIBatchDetailId"))
		End If
		'LoanAmount 
		If x_pmiaffordability.LoanAmount.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LoanAmount = {0}", db.BuildParameterName("LoanAmount"))
		End If
		'MonthlyIncome 
		If x_pmiaffordability.MonthlyIncome.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("MonthlyIncome = {0}", db.BuildParameterName("MonthlyIncome"))
		End If
		'Tenor 
		If x_pmiaffordability.Tenor.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Tenor = {0}", db.BuildParameterName("Tenor"))
		End If
		'TenorUnit 
		If x_pmiaffordability.TenorUnit.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TenorUnit = {0}", db.BuildParameterName("TenorUnit"))
		End If
		'RepaymentAmount 
		If x_pmiaffordability.RepaymentAmount.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("RepaymentAmount = {0}", db.BuildParameterName("RepaymentAmount"))
		End If
		'AffordabilityTest 
		If x_pmiaffordability.AffordabilityTest.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("AffordabilityTest = {0}", db.BuildParameterName("AffordabilityTest"))
		End If
		'PersonalStake 
		If x_pmiaffordability.PersonalStake.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("PersonalStake = {0}", db.BuildParameterName("PersonalStake"))
		End If
		'IsConsidered 
		If x_pmiaffordability.IsConsidered.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("IsConsidered = {0}", db.BuildParameterName("IsConsidered"))
		End If
		'CreatedBy 
		If x_pmiaffordability.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		'CreatedOn 
		If x_pmiaffordability.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		'LastModifiedBy 
		If x_pmiaffordability.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		'LastModifiedOn 
		If x_pmiaffordability.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		'where clause	
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  PMIAffordabilityTestId = {0}", db.BuildParameterName("PMIAffordabilityTestId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		sqlQuery.Insert(0, "update x_PMIAffordability set ")

		command = db.GetSqlStringCommand(sqlQuery.ToString())

		'PMIBatchDetailId
		If x_pmiaffordability.PMIBatchDetailId.HasValue Then
			If x_pmiaffordability.PMIBatchDetailId.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("PMIBatchDetailId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("PMIBatchDetailId"), DbType.Int32, x_pmiaffordability.PMIBatchDetailId)
			End If
		End If
		'LoanAmount
		If x_pmiaffordability.LoanAmount.HasValue Then
			If x_pmiaffordability.LoanAmount.Value = Decimal.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LoanAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LoanAmount"), DbType.Decimal, x_pmiaffordability.LoanAmount)
			End If
		End If
		'MonthlyIncome
		If x_pmiaffordability.MonthlyIncome.HasValue Then
			If x_pmiaffordability.MonthlyIncome.Value = Decimal.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("MonthlyIncome"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("MonthlyIncome"), DbType.Decimal, x_pmiaffordability.MonthlyIncome)
			End If
		End If
		'Tenor
		If x_pmiaffordability.Tenor.HasValue Then
			If x_pmiaffordability.Tenor.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("Tenor"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("Tenor"), DbType.Int32, x_pmiaffordability.Tenor)
			End If
		End If
		'TenorUnit
		If x_pmiaffordability.TenorUnit.HasValue Then
			If x_pmiaffordability.TenorUnit.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("TenorUnit"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("TenorUnit"), DbType.Int32, x_pmiaffordability.TenorUnit)
			End If
		End If
		'RepaymentAmount
		If x_pmiaffordability.RepaymentAmount.HasValue Then
			If x_pmiaffordability.RepaymentAmount.Value = Decimal.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("RepaymentAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("RepaymentAmount"), DbType.Decimal, x_pmiaffordability.RepaymentAmount)
			End If
		End If
		'AffordabilityTest
		If x_pmiaffordability.AffordabilityTest.HasValue Then
			If x_pmiaffordability.AffordabilityTest.Value = Decimal.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("AffordabilityTest"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("AffordabilityTest"), DbType.Decimal, x_pmiaffordability.AffordabilityTest)
			End If
		End If
		'PersonalStake
		If x_pmiaffordability.PersonalStake.HasValue Then
			If x_pmiaffordability.PersonalStake.Value = Decimal.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("PersonalStake"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("PersonalStake"), DbType.Decimal, x_pmiaffordability.PersonalStake)
			End If
		End If
		'IsConsidered
		If x_pmiaffordability.IsConsidered.HasValue Then
			db.AddInParameter(command, db.BuildParameterName("IsConsidered"), DbType.Boolean, x_pmiaffordability.IsConsidered)
		End If
		'CreatedBy
		If x_pmiaffordability.CreatedBy.HasValue Then
			If x_pmiaffordability.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_pmiaffordability.CreatedBy)
			End If
		End If
		'CreatedOn
		If x_pmiaffordability.CreatedOn.HasValue Then
			If x_pmiaffordability.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_pmiaffordability.CreatedOn)
			End If
		End If
		'LastModifiedBy
		If x_pmiaffordability.LastModifiedBy.HasValue Then
			If x_pmiaffordability.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_pmiaffordability.LastModifiedBy)
			End If
		End If
		'LastModifiedOn
		If x_pmiaffordability.LastModifiedOn.HasValue Then
			If x_pmiaffordability.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_pmiaffordability.LastModifiedOn)
			End If
		End If


		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(command, db.BuildParameterName("PMIAffordabilityTestId"), DbType.Int32, x_pmiaffordability.PMIAffordabilityTestId)
		End If

		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(command)
			Else
				Return db.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region

#Region "Delete Method"
	''' <summary>
	''' This method deletes a record from the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	Public Shared Function Delete(ByVal x_pmiaffordability As x_PMIAffordability) As Int32
		Return Delete(x_pmiaffordability, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="transaction">DbTransaction object</param>
	Public Shared Function Delete(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction) As Int32
		Return Delete(x_pmiaffordability, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method deletes a record from the x_PMIAffordability table.
	''' </summary>
	''' <param name="x_pmiaffordability">Model class object of x_PMIAffordability</param>
	''' <param name="transaction">DbTransaction object</param>
	Public Shared Function Delete(ByVal x_pmiaffordability As x_PMIAffordability, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
		Return Delete(x_pmiaffordability, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' This method deletes record(s) from the x_PMIAffordability table.
	''' </summary>
	''' <param name="criteria">Criteria to delete a record</param>
	Public Shared Function Delete(ByVal criteria As String) As Int32
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' This method deletes record(s) from the x_PMIAffordability table.
	''' </summary>
	''' <param name="criteria">Criteria to delete a record</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' This method deletes record(s) from the x_PMIAffordability table.
	''' </summary>
	''' <param name="criteria">Criteria to delete a record</param>
	''' <param name="transaction">DbTransaction object</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32
		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' This method deletes record(s) from the x_PMIAffordability table.
	''' </summary>
	''' <param name="criteria">Criteria to delete a record</param>
	''' <param name="transaction">DbTransaction object</param>
	Public Shared Function Delete(ByVal x_pmiaffordability As x_PMIAffordability, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
		Dim db As Database = Nothing
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand
		Dim sqlQuery As New StringBuilder
		sqlQuery.AppendFormat("delete from x_PMIAffordability")
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where PMIAffordabilityTestId =  {0}", db.BuildParameterName("PMIAffordabilityTestId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		command = db.GetSqlStringCommand(sqlQuery.ToString())
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(command, db.BuildParameterName("PMIAffordabilityTestId"), DbType.Int32, x_pmiaffordability.PMIAffordabilityTestId)
		End If
		Try
			If transaction Is Nothing Then
				Return db.ExecuteNonQuery(command)
			Else
				Return db.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Function
#End Region

#Region "Retrieve Method "
	''' <summary>
	''' This method retrieves a record from the x_PMIAffordability table.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_PMIAffordability)
		Dim db As Database = Nothing

		Dim sqlQuery As String = "select * from x_PMIAffordability"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As IDataReader = Nothing
		Try
			dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' This method retrieves a record from the x_PMIAffordability table.
	''' </summary>
	Public Shared Function Retrieve() As List(Of x_PMIAffordability)
		Return Retrieve(String.Empty, String.Empty)
	End Function
	''' <summary>
	''' This method retrieves a record from the x_PMIAffordability table.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_PMIAffordability)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' This method retrieves a record from the x_PMIAffordability table.
	''' </summary>
	''' <param name="pmiaffordabilitytestid">Id of Primary Key Column</param>
	''' <param name="connectionStringName">Connection String Name in config file</param>
	Public Shared Function RetrieveByKey(ByVal pmiaffordabilitytestid As Int32, ByVal connectionStringName As String) As x_PMIAffordability
		Dim list As List(Of x_PMIAffordability) = Retrieve(String.Format("PMIAffordabilityTestId = {0}", pmiaffordabilitytestid), connectionStringName)
		If list.Count = 0 Then Return Nothing
		Return list.Item(0)
	End Function

	''' <summary>
	''' This method retrieves a record from the x_PMIAffordability table.
	''' </summary>
	''' <param name="pmiaffordabilitytestid">Id of Primary Key Column</param>
	Public Shared Function RetrieveByKey(ByVal pmiaffordabilitytestid As Int32) As x_PMIAffordability
		Return RetrieveByKey(pmiaffordabilitytestid, String.Empty)
	End Function

	''' <summary>
	''' This method builds list of x_PMIAffordability model class from the supplied IDataReader object.
	''' </summary>
	''' <param name="dataReader">Idatareader object as source of data</param>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_PMIAffordability)
		Dim x_pmiaffordabilityList As New List(Of x_PMIAffordability)()
		Dim affordability As x_PMIAffordability

		While dataReader.Read()
			affordability = New x_PMIAffordability()
			If Not IsDBNull(dataReader("PMIAffordabilityTestId")) Then affordability.PMIAffordabilityTestId = CType(dataReader("PMIAffordabilityTestId"), Int32)
			If Not IsDBNull(dataReader("PMIBatchDetailId")) Then affordability.PMIBatchDetailId = CType(dataReader("PMIBatchDetailId"), Int32)
			If Not IsDBNull(dataReader("LoanAmount")) Then affordability.LoanAmount = CType(dataReader("LoanAmount"), Decimal)
			If Not IsDBNull(dataReader("MonthlyIncome")) Then affordability.MonthlyIncome = CType(dataReader("MonthlyIncome"), Decimal)
			If Not IsDBNull(dataReader("Tenor")) Then affordability.Tenor = CType(dataReader("Tenor"), Int32)
			If Not IsDBNull(dataReader("TenorUnit")) Then affordability.TenorUnit = CType(dataReader("TenorUnit"), Int32)
			If Not IsDBNull(dataReader("RepaymentAmount")) Then affordability.RepaymentAmount = CType(dataReader("RepaymentAmount"), Decimal)
			If Not IsDBNull(dataReader("AffordabilityTest")) Then affordability.AffordabilityTest = CType(dataReader("AffordabilityTest"), Decimal)
			If Not IsDBNull(dataReader("PersonalStake")) Then affordability.PersonalStake = CType(dataReader("PersonalStake"), Decimal)
			If Not IsDBNull(dataReader("IsConsidered")) Then affordability.IsConsidered = CType(dataReader("IsConsidered"), Boolean)
			If Not IsDBNull(dataReader("CreatedBy")) Then affordability.CreatedBy = CType(dataReader("CreatedBy"), Int32)
			If Not IsDBNull(dataReader("CreatedOn")) Then affordability.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			If Not IsDBNull(dataReader("LastModifiedBy")) Then affordability.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
			If Not IsDBNull(dataReader("LastModifiedOn")) Then affordability.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			x_pmiaffordabilityList.Add(affordability)
		End While

		Return x_pmiaffordabilityList
	End Function
	''' <summary>
	''' This method builds list of x_PMIAffordability model class from the supplied Datatable object.It uses x_PMIAffordability model class properties name and datatable column name matching to build List of x_PMIAffordability
	''' </summary>
	''' <param name="dt">Datatable as source of data</param>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_PMIAffordability)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim x_pmiaffordabilityList As New List(Of x_PMIAffordability)()
		Dim affordability As x_PMIAffordability
		affordability = New x_PMIAffordability()
		Dim props As Reflection.PropertyInfo() = affordability.[GetType]().GetProperties

		For i As Integer = 0 To dt.Rows.Count - 1
			Dim dr As DataRow = dt.Rows(i)
			affordability = New x_PMIAffordability()
			For Each pi As PropertyInfo In props
				If dr.Item(pi.Name) Is DBNull.Value Then
					pi.SetValue(affordability, Nothing, Nothing)
				Else
					pi.SetValue(affordability, dr.Item(pi.Name), Nothing)
				End If
			Next
			x_pmiaffordabilityList.Add(affordability)
		Next
		affordability = Nothing
		props = Nothing
		Return x_pmiaffordabilityList
	End Function
	''' <summary>
	''' This method builds dataTable from the list of x_PMIAffordability.It uses model class property name as datatable column name and property value as datatable column value
	''' Thus we can create generic list function for different searches and convert it to dataTable to send it to UI
	''' </summary>
	''' <param name="x_pmiaffordabilityList">List of x_PMIAffordability</param>
	Public Shared Function ToDataTable(ByVal x_pmiaffordabilityList As List(Of x_PMIAffordability)) As DataTable
		If (x_pmiaffordabilityList.Count = 0) Then
			Return Nothing
		End If
		Dim dr As DataRow
		Dim props() As PropertyInfo = x_pmiaffordabilityList(0).[GetType]().GetProperties
		Dim dt As New DataTable
		For i As Integer = 0 To props.Length - 1
			Dim prop As PropertyInfo = props(i)
			If (prop.PropertyType.IsGenericType) Then
				dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
			End If
		Next
		For i As Integer = 0 To x_pmiaffordabilityList.Count - 1
			Dim affordability As x_PMIAffordability = x_pmiaffordabilityList(i)
			dr = dt.NewRow
			For j As Integer = 0 To props.Length - 1
				Dim prop As PropertyInfo = props(j)
				If prop.GetValue(affordability, Nothing) Is Nothing Then
					dr(prop.Name) = DBNull.Value
				Else
					dr(prop.Name) = prop.GetValue(affordability, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
		Next
		dr = Nothing
		props = Nothing
		Return dt
	End Function


#End Region

End Class
End Namespace
