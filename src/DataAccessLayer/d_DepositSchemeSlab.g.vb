Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is used to perfrom DML (Insert, Update, Delete, Select) on table "d_DepositSchemeSlab"
	''' </summary>
	Public Class d_DepositSchemeSlabDalc
    
		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab)
			Insert(d_depositschemeslab, Nothing, String.Empty, 0)
		End Sub
    
		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal connectionStringName As String)
			Insert(d_depositschemeslab, Nothing, connectionStringName, 0)
		End Sub

		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="DepositSchemeSlabDetailId">This value will be set in this byref parameter.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByRef DepositSchemeSlabDetailId As Int32)
			Insert(d_depositschemeslab, Nothing, String.Empty, DepositSchemeSlabDetailId)
		End Sub

		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		''' <param name="DepositSchemeSlabDetailId">This value will be set in this byref parameter.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal connectionStringName As String, ByRef DepositSchemeSlabDetailId As Int32)
			Insert(d_depositschemeslab, Nothing, connectionStringName, DepositSchemeSlabDetailId)
		End Sub

		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="DepositSchemeSlabDetailId">This value will be set in this byref parameter.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction, ByRef DepositSchemeSlabDetailId As Int32)
			Insert(d_depositschemeslab, transaction, String.Empty, DepositSchemeSlabDetailId)
		End Sub

		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(d_depositschemeslab, transaction, connectionStringName, 0)
		End Sub

		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction)
			Insert(d_depositschemeslab, transaction, String.Empty, 0)
		End Sub

		''' <summary>
		''' This method inserts a record into the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		''' <param name="DepositSchemeSlabDetailId">This value will be set in this byref parameter.</param>
		Public Overloads Shared Sub Insert(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DepositSchemeSlabDetailId As Int32)

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCmd As DbCommand
			Dim sbInsertSQL As New StringBuilder

			sbInsertSQL.Append("insert into d_DepositSchemeSlab(")

			sbInsertSQL.Append("[DepositSchemeId], [FromAmount], [ToAmount], [FromPeriod], [ToPeriod], [PeriodUnit], [PrematureInterestRate], [ApplicableFromDate], [ApplicableToDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [InterestRate], [StaffInterestRate], [SeniorCitizenInterestRate], [ExtraRateForSociety]")
			sbInsertSQL.Append(") values( ")

			sbInsertSQL.AppendFormat("{0}", db.BuildParameterName("DepositSchemeId"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("FromAmount"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("ToAmount"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("FromPeriod"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("ToPeriod"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("PeriodUnit"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("PrematureInterestRate"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("ApplicableFromDate"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("ApplicableToDate"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("StaffInterestRate"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("SeniorCitizenInterestRate"))
			sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("ExtraRateForSociety"))
			sbInsertSQL.Append(")")
			sbInsertSQL.Append(" select scope_identity()")

			sqlCmd = db.GetSqlStringCommand(sbInsertSQL.ToString())

			Dim paramValue As Object

			If d_depositschemeslab.DepositSchemeId.HasValue() Then
				paramValue = d_depositschemeslab.DepositSchemeId
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("DepositSchemeId"), DbType.Int32, paramValue)


			If d_depositschemeslab.FromAmount.HasValue() Then
				paramValue = d_depositschemeslab.FromAmount
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("FromAmount"), DbType.Decimal, paramValue)

			If d_depositschemeslab.ToAmount.HasValue() Then
				paramValue = d_depositschemeslab.ToAmount
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("ToAmount"), DbType.Decimal, paramValue)

			If d_depositschemeslab.FromPeriod.HasValue() Then
				paramValue = d_depositschemeslab.FromPeriod
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("FromPeriod"), DbType.Int32, paramValue)

			If d_depositschemeslab.ToPeriod.HasValue() Then
				paramValue = d_depositschemeslab.ToPeriod
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("ToPeriod"), DbType.Int32, paramValue)

			If d_depositschemeslab.PeriodUnit.HasValue() Then
				paramValue = d_depositschemeslab.PeriodUnit
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("PeriodUnit"), DbType.Int32, paramValue)

			If d_depositschemeslab.PrematureInterestRate.HasValue() Then
				paramValue = d_depositschemeslab.PrematureInterestRate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("PrematureInterestRate"), DbType.Decimal, paramValue)

			If d_depositschemeslab.ApplicableFromDate.HasValue() AndAlso d_depositschemeslab.ApplicableFromDate.Value <> DateTime.MinValue Then
				paramValue = d_depositschemeslab.ApplicableFromDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicableFromDate"), DbType.DateTime, paramValue)

			If d_depositschemeslab.ApplicableToDate.HasValue() AndAlso d_depositschemeslab.ApplicableToDate.Value <> DateTime.MinValue Then
				paramValue = d_depositschemeslab.ApplicableToDate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicableToDate"), DbType.DateTime, paramValue)

			If d_depositschemeslab.CreatedBy.HasValue() Then
				paramValue = d_depositschemeslab.CreatedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

			If d_depositschemeslab.CreatedOn.HasValue() AndAlso d_depositschemeslab.CreatedOn.Value <> DateTime.MinValue Then
				paramValue = d_depositschemeslab.CreatedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If d_depositschemeslab.LastModifiedBy.HasValue() Then
				paramValue = d_depositschemeslab.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If d_depositschemeslab.LastModifiedOn.HasValue() AndAlso d_depositschemeslab.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = d_depositschemeslab.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

			If d_depositschemeslab.InterestRate.HasValue() Then
				paramValue = d_depositschemeslab.InterestRate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("InterestRate"), DbType.Decimal, paramValue)

			If d_depositschemeslab.StaffInterestRate.HasValue() Then
				paramValue = d_depositschemeslab.StaffInterestRate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("StaffInterestRate"), DbType.Decimal, paramValue)

			If d_depositschemeslab.SeniorCitizenInterestRate.HasValue() Then
				paramValue = d_depositschemeslab.SeniorCitizenInterestRate
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("SeniorCitizenInterestRate"), DbType.Decimal, paramValue)

			If d_depositschemeslab.ExtraRateForSociety.HasValue() Then
				paramValue = d_depositschemeslab.ExtraRateForSociety
			Else
				paramValue = DBNull.Value
			End If
			db.AddInParameter(sqlCmd, db.BuildParameterName("ExtraRateForSociety"), DbType.Decimal, paramValue)

			Try
				If transaction Is Nothing Then
					DepositSchemeSlabDetailId = CType(db.ExecuteScalar(sqlCmd), Int32)
				Else
					DepositSchemeSlabDetailId = CType(db.ExecuteScalar(sqlCmd, transaction), Int32)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open) Then
					sqlCmd.Connection.Close()
				End If
			End Try

		End Sub
    
		''' <summary>
		''' This method updates a record in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab) As Int32

			Dim result As Integer = Update(d_depositschemeslab, Nothing, Nothing, String.Empty)
			Return result

		End Function

		''' <summary>
		''' This method updates a record in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer = Update(d_depositschemeslab, Nothing, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim result As Integer = Update(d_depositschemeslab, Nothing, transaction, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' This method updates record(s) in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="criteria">The post condition to be used in updating data in the table</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal criteria As String) As Int32

			Dim result As Integer = Update(d_depositschemeslab, criteria, Nothing, String.Empty)
			Return result

		End Function

		''' <summary>
		''' This method updates record(s) in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="criteria">The post condition to be used in updating data in the table</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal criteria As String, ByVal connectionStringName As String) As Int32

			Dim result As Integer = Update(d_depositschemeslab, criteria, Nothing, connectionStringName)
			Return result

		End Function

		''' <summary>
		''' This method updates record(s) in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="criteria">The post condition to be used in updating data in the table</param>
		''' <param name="transaction">A valid Transaction object.</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer = Update(d_depositschemeslab, criteria, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method updates record(s) in the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="criteria">The post condition to be used in updating data in the table</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Update(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCmd As DbCommand

			Dim sbUpdateSQL As New StringBuilder

			If (d_depositschemeslab.DepositSchemeId.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("DepositSchemeId = {0}", db.BuildParameterName("DepositSchemeId"))
			End If

			If (d_depositschemeslab.FromAmount.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("FromAmount = {0}", db.BuildParameterName("FromAmount"))
			End If

			If (d_depositschemeslab.ToAmount.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("ToAmount = {0}", db.BuildParameterName("ToAmount"))
			End If

			If (d_depositschemeslab.FromPeriod.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("FromPeriod = {0}", db.BuildParameterName("FromPeriod"))
			End If

			If (d_depositschemeslab.ToPeriod.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("ToPeriod = {0}", db.BuildParameterName("ToPeriod"))
			End If

			If (d_depositschemeslab.PeriodUnit.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("PeriodUnit = {0}", db.BuildParameterName("PeriodUnit"))
			End If

			If (d_depositschemeslab.PrematureInterestRate.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("PrematureInterestRate = {0}", db.BuildParameterName("PrematureInterestRate"))
			End If

			If (d_depositschemeslab.ApplicableFromDate.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("ApplicableFromDate = {0}", db.BuildParameterName("ApplicableFromDate"))
			End If

			If (d_depositschemeslab.ApplicableToDate.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("ApplicableToDate = {0}", db.BuildParameterName("ApplicableToDate"))
			End If

			If (d_depositschemeslab.CreatedBy.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If (d_depositschemeslab.CreatedOn.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If (d_depositschemeslab.LastModifiedBy.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If (d_depositschemeslab.LastModifiedOn.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If (d_depositschemeslab.InterestRate.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
			End If

			If (d_depositschemeslab.StaffInterestRate.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("StaffInterestRate = {0}", db.BuildParameterName("StaffInterestRate"))
			End If

			If (d_depositschemeslab.SeniorCitizenInterestRate.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("SeniorCitizenInterestRate = {0}", db.BuildParameterName("SeniorCitizenInterestRate"))
			End If

			If (d_depositschemeslab.ExtraRateForSociety.HasValue()) Then
				If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
					sbUpdateSQL.Append(", ")
				End If

				sbUpdateSQL.AppendFormat("ExtraRateForSociety = {0}", db.BuildParameterName("ExtraRateForSociety"))
			End If

			If sbUpdateSQL.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sbUpdateSQL.AppendFormat("  where  DepositSchemeSlabDetailId = {0}", db.BuildParameterName("DepositSchemeSlabDetailId"))
			Else
				sbUpdateSQL.AppendFormat(" where {0}", criteria)
			End If

			sbUpdateSQL.Insert(0, "update d_DepositSchemeSlab set ")

			sqlCmd = db.GetSqlStringCommand(sbUpdateSQL.ToString())

			If (d_depositschemeslab.DepositSchemeId.HasValue()) Then
				If (d_depositschemeslab.DepositSchemeId.Value = Int32.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("DepositSchemeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("DepositSchemeId"), DbType.Int32, d_depositschemeslab.DepositSchemeId)
				End If
			End If

			If (d_depositschemeslab.FromAmount.HasValue()) Then
				If (d_depositschemeslab.FromAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("FromAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("FromAmount"), DbType.Decimal, d_depositschemeslab.FromAmount)
				End If
			End If

			If (d_depositschemeslab.ToAmount.HasValue()) Then
				If (d_depositschemeslab.ToAmount.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("ToAmount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("ToAmount"), DbType.Decimal, d_depositschemeslab.ToAmount)
				End If
			End If

			If (d_depositschemeslab.FromPeriod.HasValue()) Then
				If (d_depositschemeslab.FromPeriod.Value = Int32.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("FromPeriod"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("FromPeriod"), DbType.Int32, d_depositschemeslab.FromPeriod)
				End If
			End If

			If (d_depositschemeslab.ToPeriod.HasValue()) Then
				If (d_depositschemeslab.ToPeriod.Value = Int32.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("ToPeriod"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("ToPeriod"), DbType.Int32, d_depositschemeslab.ToPeriod)
				End If
			End If

			If (d_depositschemeslab.PeriodUnit.HasValue()) Then
				If (d_depositschemeslab.PeriodUnit.Value = Int32.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("PeriodUnit"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("PeriodUnit"), DbType.Int32, d_depositschemeslab.PeriodUnit)
				End If
			End If

			If (d_depositschemeslab.PrematureInterestRate.HasValue()) Then
				If (d_depositschemeslab.PrematureInterestRate.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("PrematureInterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("PrematureInterestRate"), DbType.Decimal, d_depositschemeslab.PrematureInterestRate)
				End If
			End If

			If (d_depositschemeslab.ApplicableFromDate.HasValue()) Then
				If (d_depositschemeslab.ApplicableFromDate.Value = DateTime.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicableFromDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicableFromDate"), DbType.DateTime, d_depositschemeslab.ApplicableFromDate)
				End If
			End If

			If (d_depositschemeslab.ApplicableToDate.HasValue()) Then
				If (d_depositschemeslab.ApplicableToDate.Value = DateTime.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicableToDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("ApplicableToDate"), DbType.DateTime, d_depositschemeslab.ApplicableToDate)
				End If
			End If

			If (d_depositschemeslab.CreatedBy.HasValue()) Then
				If (d_depositschemeslab.CreatedBy.Value = Int32.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, d_depositschemeslab.CreatedBy)
				End If
			End If

			If (d_depositschemeslab.CreatedOn.HasValue()) Then
				If (d_depositschemeslab.CreatedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, d_depositschemeslab.CreatedOn)
				End If
			End If

			If (d_depositschemeslab.LastModifiedBy.HasValue()) Then
				If (d_depositschemeslab.LastModifiedBy.Value = Int32.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, d_depositschemeslab.LastModifiedBy)
				End If
			End If

			If (d_depositschemeslab.LastModifiedOn.HasValue()) Then
				If (d_depositschemeslab.LastModifiedOn.Value = DateTime.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_depositschemeslab.LastModifiedOn)
				End If
			End If

			If (d_depositschemeslab.InterestRate.HasValue()) Then
				If (d_depositschemeslab.InterestRate.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("InterestRate"), DbType.Decimal, d_depositschemeslab.InterestRate)
				End If
			End If

			If (d_depositschemeslab.StaffInterestRate.HasValue()) Then
				If (d_depositschemeslab.StaffInterestRate.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("StaffInterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("StaffInterestRate"), DbType.Decimal, d_depositschemeslab.StaffInterestRate)
				End If
			End If

			If (d_depositschemeslab.SeniorCitizenInterestRate.HasValue()) Then
				If (d_depositschemeslab.SeniorCitizenInterestRate.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("SeniorCitizenInterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("SeniorCitizenInterestRate"), DbType.Decimal, d_depositschemeslab.SeniorCitizenInterestRate)
				End If
			End If

			If (d_depositschemeslab.ExtraRateForSociety.HasValue()) Then
				If (d_depositschemeslab.ExtraRateForSociety.Value = Decimal.MinValue) Then
					db.AddInParameter(sqlCmd, db.BuildParameterName("ExtraRateForSociety"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCmd, db.BuildParameterName("ExtraRateForSociety"), DbType.Decimal, d_depositschemeslab.ExtraRateForSociety)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("DepositSchemeSlabDetailId"), DbType.Int32, d_depositschemeslab.DepositSchemeSlabDetailId)
			End If

			Dim value As Integer

			Try
				If transaction Is Nothing Then
					value = db.ExecuteNonQuery(sqlCmd)
				Else
					value = db.ExecuteNonQuery(sqlCmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open) Then
					sqlCmd.Connection.Close()
				End If
			End Try

			Return value

		End Function

		''' <summary>
		''' This method deletes a record from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		Public Overloads Shared Function Delete(ByVal d_depositschemeslab As d_DepositSchemeSlab) As Int32

			Dim result As Integer = Delete(d_depositschemeslab, Nothing, Nothing, String.Empty)
			Return result

		End Function

		''' <summary>
		''' This method deletes a record from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		Public Overloads Shared Function Delete(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer = Delete(d_depositschemeslab, Nothing, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method deletes a record from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Delete(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim result As Integer = Delete(d_depositschemeslab, Nothing, transaction, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' This method deletes record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="criteria">The pre condition to be used in deleting data from the table</param>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Int32

			Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return result

		End Function

		''' <summary>
		''' This method deletes record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="criteria">The pre condition to be used in deleting data from the table</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

			Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return result

		End Function

		''' <summary>
		''' This method deletes record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="criteria">The pre condition to be used in deleting data from the table</param>
		''' <param name="transaction">A valid Transaction object.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method deletes record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="d_depositschemeslab">Model class object of table "d_DepositSchemeSlab"</param>
		''' <param name="criteria">The post condition to be used in deleting data from the table</param>
		''' <param name="transaction">A valid Transaction object.</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Delete(ByVal d_depositschemeslab As d_DepositSchemeSlab, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCmd As DbCommand
			Dim sbDeleteSQL As New StringBuilder

			sbDeleteSQL.AppendFormat("delete from d_DepositSchemeSlab")
			If String.IsNullOrEmpty(criteria) Then
				sbDeleteSQL.AppendFormat(" where DepositSchemeSlabDetailId =  {0}", db.BuildParameterName("DepositSchemeSlabDetailId"))
			Else
				sbDeleteSQL.AppendFormat(" where {0}", criteria)
			End If

			sqlCmd = db.GetSqlStringCommand(sbDeleteSQL.ToString())

			If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCmd, db.BuildParameterName("DepositSchemeSlabDetailId"), DbType.Int32, d_depositschemeslab.DepositSchemeSlabDetailId)
			End If

			Dim value As Integer

			Try
				If transaction Is Nothing Then
					value = db.ExecuteNonQuery(sqlCmd)
				Else
					value = db.ExecuteNonQuery(sqlCmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open) Then
					sqlCmd.Connection.Close()
				End If
			End Try

			Return value
		End Function

		''' <summary>
		''' This method retrieves record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="criteria">The Where condition to be used in the query</param>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of d_DepositSchemeSlab)

			Dim sbSelectSQL As New StringBuilder
			sbSelectSQL.Append("select * from d_DepositSchemeSlab")

			If Not String.IsNullOrEmpty(criteria) Then
				sbSelectSQL.AppendFormat(" where {0}", criteria)
			End If

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim reader As DbDataReader = Nothing

			Try
				reader = CType(db.ExecuteReader(CommandType.Text, sbSelectSQL.ToString()), DbDataReader)
				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				If (reader IsNot Nothing) AndAlso (Not reader.IsClosed) Then
					reader.Close()
				End If
			End Try

		End Function

		''' <summary>
		''' This method retrieves record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		Public Overloads Shared Function Retrieve() As List(Of d_DepositSchemeSlab)

			Return d_DepositSchemeSlabDalc.Retrieve(String.Empty, String.Empty)

		End Function

		''' <summary>
		''' This method retrieves record(s) from the "d_DepositSchemeSlab" table.
		''' </summary>
		''' <param name="criteria">The Where condition to be used in the query</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of d_DepositSchemeSlab)

			Return d_DepositSchemeSlabDalc.Retrieve(criteria, String.Empty)

		End Function

		''' <summary>
		''' This method retrieves a record from the "d_DepositSchemeSlab" table based on its primary key.
		''' </summary>
		''' <param name="connectionStringName">ConnectionStringName to be used for database interaction.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal depositschemeslabdetailid As Int32, ByVal connectionStringName As String) As d_DepositSchemeSlab

			Dim criteria As String = String.Format("DepositSchemeSlabDetailId = {0}", depositschemeslabdetailid, connectionStringName)
			Dim d_depositschemeslabList As List(Of d_DepositSchemeSlab) = d_DepositSchemeSlabDalc.Retrieve(criteria, connectionStringName)

			If d_depositschemeslabList.Count = 0 Then Return Nothing

			Return d_depositschemeslabList(0)

		End Function

		''' <summary>
		''' This method retrieves a record from the "d_DepositSchemeSlab" table based on its primary key.
		''' </summary>
		Public Overloads Shared Function RetrieveByKey(ByVal depositschemeslabdetailid As Int32) As d_DepositSchemeSlab

			Return d_DepositSchemeSlabDalc.RetrieveByKey(depositschemeslabdetailid, String.Empty)

		End Function

		''' <summary>
		''' Populates a list of d_DepositSchemeSlab model class from the input DataReader.
		''' </summary>
		''' <param name="dataReader">DataReader of d_DepositSchemeSlab type from which the data is read.</param>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of d_DepositSchemeSlab)

			Dim d_depositschemeslabList As New List(Of d_DepositSchemeSlab)
			Dim d_depositschemeslab As d_DepositSchemeSlab

			While (dataReader.Read())
				d_depositschemeslab = New d_DepositSchemeSlab()

				If Not IsDBNull(dataReader("DepositSchemeSlabDetailId")) Then
					d_depositschemeslab.DepositSchemeSlabDetailId = CType(dataReader("DepositSchemeSlabDetailId"), Int32)
				End If
				If Not IsDBNull(dataReader("DepositSchemeId")) Then
					d_depositschemeslab.DepositSchemeId = CType(dataReader("DepositSchemeId"), Int32)
				End If
				If Not IsDBNull(dataReader("FromAmount")) Then
					d_depositschemeslab.FromAmount = CType(dataReader("FromAmount"), Decimal)
				End If
				If Not IsDBNull(dataReader("ToAmount")) Then
					d_depositschemeslab.ToAmount = CType(dataReader("ToAmount"), Decimal)
				End If
				If Not IsDBNull(dataReader("FromPeriod")) Then
					d_depositschemeslab.FromPeriod = CType(dataReader("FromPeriod"), Int32)
				End If
				If Not IsDBNull(dataReader("ToPeriod")) Then
					d_depositschemeslab.ToPeriod = CType(dataReader("ToPeriod"), Int32)
				End If
				If Not IsDBNull(dataReader("PeriodUnit")) Then
					d_depositschemeslab.PeriodUnit = CType(dataReader("PeriodUnit"), Int32)
				End If
				If Not IsDBNull(dataReader("PrematureInterestRate")) Then
					d_depositschemeslab.PrematureInterestRate = CType(dataReader("PrematureInterestRate"), Decimal)
				End If
				If Not IsDBNull(dataReader("ApplicableFromDate")) Then
					d_depositschemeslab.ApplicableFromDate = CType(dataReader("ApplicableFromDate"), DateTime)
				End If
				If Not IsDBNull(dataReader("ApplicableToDate")) Then
					d_depositschemeslab.ApplicableToDate = CType(dataReader("ApplicableToDate"), DateTime)
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					d_depositschemeslab.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					d_depositschemeslab.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					d_depositschemeslab.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					d_depositschemeslab.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("InterestRate")) Then
					d_depositschemeslab.InterestRate = CType(dataReader("InterestRate"), Decimal)
				End If
				If Not IsDBNull(dataReader("StaffInterestRate")) Then
					d_depositschemeslab.StaffInterestRate = CType(dataReader("StaffInterestRate"), Decimal)
				End If
				If Not IsDBNull(dataReader("SeniorCitizenInterestRate")) Then
					d_depositschemeslab.SeniorCitizenInterestRate = CType(dataReader("SeniorCitizenInterestRate"), Decimal)
				End If
				If Not IsDBNull(dataReader("ExtraRateForSociety")) Then
					d_depositschemeslab.ExtraRateForSociety = CType(dataReader("ExtraRateForSociety"), Decimal)
				End If

				d_depositschemeslabList.Add(d_depositschemeslab)
			End While

			Return d_depositschemeslabList

		End Function

		''' <summary>
		''' This method maps the fields of "d_DepositSchemeSlab" table, with properties of the List of "d_DepositSchemeSlab" class.
		''' </summary>
		''' <param name="dt">DataTable of d_DepositSchemeSlab type from which the data is read.</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of d_DepositSchemeSlab)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim d_DepositSchemeSlabList As New List(Of d_DepositSchemeSlab)
			Dim d_depositschemeslab As d_DepositSchemeSlab = New d_DepositSchemeSlab()
			Dim dr As DataRow
			Dim count As Integer = 0
			Dim propertyList As Reflection.PropertyInfo() = d_depositschemeslab.[GetType]().GetProperties()
			While (count < dt.Rows.Count)
				dr = dt.Rows(count)
				d_depositschemeslab = New d_DepositSchemeSlab()
				For Each _pInfo As Reflection.PropertyInfo In propertyList
					If (dr(_pInfo.Name) Is DBNull.Value) Then
						_pInfo.SetValue(d_depositschemeslab, Nothing, Nothing)
					Else
						_pInfo.SetValue(d_depositschemeslab, dr(_pInfo.Name), Nothing)
					End If
				Next
				d_DepositSchemeSlabList.Add(d_depositschemeslab)
				count = count + 1
			End While
			d_depositschemeslab = Nothing
			propertyList = Nothing
			Return d_DepositSchemeSlabList
		End Function

		''' <summary>
		''' This method maps the content of the input model to the respective fields of "d_DepositSchemeSlab" table in the Dataset.
		''' </summary>
		''' <param name="d_DepositSchemeSlabList">List of d_DepositSchemeSlab type used for preparing Dataset</param>
		Public Shared Function ToDataTable(ByVal d_depositschemeslabList As List(Of d_DepositSchemeSlab)) As DataTable
			If d_depositschemeslabList.Count = 0 Then
				Return Nothing
			End If
			Dim propertyList As Reflection.PropertyInfo() = d_depositschemeslabList(0).[GetType]().GetProperties()
			Dim dr As DataRow
			Dim dt As New DataTable()
			Dim count As Integer = 0
			While (count < propertyList.Length)
				Dim pi As Reflection.PropertyInfo = propertyList(count)
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
				count = count + 1
			End While
			count = 0
			While (count < d_depositschemeslabList.Count)
				Dim d_depositschemeslab As d_DepositSchemeSlab = d_depositschemeslabList(count)
				dr = dt.NewRow()
				For Each _pInfo As Reflection.PropertyInfo In propertyList
					If _pInfo.GetValue(d_depositschemeslab, Nothing) Is Nothing Then
						dr(_pInfo.Name) = DBNull.Value
					Else
						dr(_pInfo.Name) = _pInfo.GetValue(d_depositschemeslab, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				count = count + 1
			End While
			dr = Nothing
			propertyList = Nothing
			Return dt
		End Function

	End Class

End Namespace
