#Region " Imports "

Imports System
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection

#End Region

Namespace DataAccessLayer

#Region " b_DailyDepositInterestChartDalc "

''' <summary>
''' This class is responsible for managing database operations related to table [b_DailyDepositInterestChart].
''' </summary>
Public Class b_DailyDepositInterestChartDalc

#Region " Insert Methods "

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart)
		Dim DailyDepositInterestChartId As Integer = 0
		Insert(b_dailydepositinterestchart, Nothing, String.Empty, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal connectionStringName As String)
		Dim DailyDepositInterestChartId As Integer = 0
		Insert(b_dailydepositinterestchart, Nothing, connectionStringName, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="DailyDepositInterestChartId">Value of DailyDepositInterestChartId will be retreived in this parameter.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByRef DailyDepositInterestChartId As Integer)
		Insert(b_dailydepositinterestchart, Nothing, String.Empty, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	''' <param name="DailyDepositInterestChartId">Value of DailyDepositInterestChartId will be retreived in this parameter.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal connectionStringName As String, ByRef DailyDepositInterestChartId As Integer)
		Insert(b_dailydepositinterestchart, Nothing, connectionStringName, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="DailyDepositInterestChartId">Value of DailyDepositInterestChartId will be retreived in this parameter.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction, ByRef DailyDepositInterestChartId As Integer)
		Insert(b_dailydepositinterestchart, transaction, String.Empty, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim DailyDepositInterestChartId As Integer = 0
		Insert(b_dailydepositinterestchart, transaction, connectionStringName, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction)
		Dim DailyDepositInterestChartId As Integer = 0
		Insert(b_dailydepositinterestchart, transaction, String.Empty, DailyDepositInterestChartId)
	End Sub

	''' <summary>
	''' This method is used to insert record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be inserted.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	''' <param name="DailyDepositInterestChartId">Value of DailyDepositInterestChartId will be retreived in this parameter.</param>
	Public Overloads Shared Sub Insert(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyDepositInterestChartId As Integer)

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sql As StringBuilder
		Dim paramValue As Object

		sql = New StringBuilder

		'Adding insert query in the string builder

		sql.Append("insert into b_DailyDepositInterestChart(")
		sql.Append("[AccountHeadId], [EffectiveFrom], [EffectiveTo], [EntryDate], [InterestRate], [MinimumInterestAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sql.Append(") values( ")

		'Adding all parameters in the query
		sql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
		sql.AppendFormat(", {0}", db.BuildParameterName("EffectiveFrom"))
		sql.AppendFormat(", {0}", db.BuildParameterName("EffectiveTo"))
		sql.AppendFormat(", {0}", db.BuildParameterName("EntryDate"))
		sql.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
		sql.AppendFormat(", {0}", db.BuildParameterName("MinimumInterestAmount"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sql.Append(")")
		sql.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(sql.ToString())

		'BuildParameterName of the Connection Object takes care of the parameter name according to the database

		If (b_dailydepositinterestchart.AccountHeadId.HasValue) Then
			paramValue = b_dailydepositinterestchart.AccountHeadId
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)

		If (b_dailydepositinterestchart.EffectiveFrom.HasValue AndAlso b_dailydepositinterestchart.EffectiveFrom.Value <> DateTime.MinValue) Then
			paramValue = b_dailydepositinterestchart.EffectiveFrom
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, paramValue)

		If (b_dailydepositinterestchart.EffectiveTo.HasValue AndAlso b_dailydepositinterestchart.EffectiveTo.Value <> DateTime.MinValue) Then
			paramValue = b_dailydepositinterestchart.EffectiveTo
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, paramValue)

		If (b_dailydepositinterestchart.EntryDate.HasValue AndAlso b_dailydepositinterestchart.EntryDate.Value <> DateTime.MinValue) Then
			paramValue = b_dailydepositinterestchart.EntryDate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("EntryDate"), DbType.DateTime, paramValue)

		If (b_dailydepositinterestchart.InterestRate.HasValue) Then
			paramValue = b_dailydepositinterestchart.InterestRate
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, paramValue)

		If (b_dailydepositinterestchart.MinimumInterestAmount.HasValue) Then
			paramValue = b_dailydepositinterestchart.MinimumInterestAmount
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, paramValue)

		If (b_dailydepositinterestchart.CreatedBy.HasValue) Then
			paramValue = b_dailydepositinterestchart.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		If (b_dailydepositinterestchart.CreatedOn.HasValue AndAlso b_dailydepositinterestchart.CreatedOn.Value <> DateTime.MinValue) Then
			paramValue = b_dailydepositinterestchart.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		If (b_dailydepositinterestchart.LastModifiedBy.HasValue) Then
			paramValue = b_dailydepositinterestchart.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		If (b_dailydepositinterestchart.LastModifiedOn.HasValue AndAlso b_dailydepositinterestchart.LastModifiedOn.Value <> DateTime.MinValue) Then
			paramValue = b_dailydepositinterestchart.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

		Try
			If transaction Is Nothing Then

				DailyDepositInterestChartId = CType(db.ExecuteScalar(cmd), Integer)

			Else

				DailyDepositInterestChartId = CType(db.ExecuteScalar(cmd, transaction), Integer)

			End If

		Catch ex As Exception

			Throw ex

		Finally

			If transaction Is Nothing Then

				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

					cmd.Connection.Close()

				End If

			End If

		End Try
	End Sub

#End Region

#Region " Update Methods "

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be updated.</param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart) As Integer

		Update = Update(b_dailydepositinterestchart, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be updated.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction) As Integer

		Update = Update(b_dailydepositinterestchart, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' This method is used to update record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be updated.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Update = Update(b_dailydepositinterestchart, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.</summary><param name="b_dailydepositinterestchart">Model class having information to be updated.</param><param name="criteria">Provide condition with condition with complete where clause.</param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal criteria As String) As Integer

		Update = Update(b_dailydepositinterestchart, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.</summary><param name="b_dailydepositinterestchart">Model class having information to be updated.</param><param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Update = Update(b_dailydepositinterestchart, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <remarks>This function gives user the flexibility of having criteria clause to be passed as a parameter.</remarks>
	''' <param name="b_dailydepositinterestchart">Model class having information to be updated.</param>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Update = Update(b_dailydepositinterestchart, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <remarks>This function gives user the flexibility of having criteria clause to be passed as a parameter.</remarks>
	''' <param name="b_dailydepositinterestchart">Model class having information to be updated.</param>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Function Update(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sql As StringBuilder

		sql = New StringBuilder

		'Adding the fields to be updated in the query
		If (b_dailydepositinterestchart.AccountHeadId.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If

		If (b_dailydepositinterestchart.EffectiveFrom.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("EffectiveFrom = {0}", db.BuildParameterName("EffectiveFrom"))
		End If

		If (b_dailydepositinterestchart.EffectiveTo.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("EffectiveTo = {0}", db.BuildParameterName("EffectiveTo"))
		End If

		If (b_dailydepositinterestchart.EntryDate.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("EntryDate = {0}", db.BuildParameterName("EntryDate"))
		End If

		If (b_dailydepositinterestchart.InterestRate.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
		End If

		If (b_dailydepositinterestchart.MinimumInterestAmount.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("MinimumInterestAmount = {0}", db.BuildParameterName("MinimumInterestAmount"))
		End If

		If (b_dailydepositinterestchart.CreatedBy.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		If (b_dailydepositinterestchart.CreatedOn.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		If (b_dailydepositinterestchart.LastModifiedBy.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		If (b_dailydepositinterestchart.LastModifiedOn.HasValue) Then
			If Not String.IsNullOrEmpty(sql.ToString()) Then
				sql.Append(", ")
			End If
			sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		If sql.Length = 0 Then
			Return 0
		End If

		If (String.IsNullOrEmpty(criteria)) Then
			sql.AppendFormat("  where  DailyDepositInterestChartId = {0}", db.BuildParameterName("DailyDepositInterestChartId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		sql.Insert(0, "update b_DailyDepositInterestChart set ")

		cmd = db.GetSqlStringCommand(sql.ToString())

		'BuildParameterName of the Connection Object takes care of the parameter name according to the database
		If (b_dailydepositinterestchart.AccountHeadId.HasValue) Then
			If (b_dailydepositinterestchart.AccountHeadId.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_dailydepositinterestchart.AccountHeadId)
			End If
		End If

		If (b_dailydepositinterestchart.EffectiveFrom.HasValue) Then
			If (b_dailydepositinterestchart.EffectiveFrom.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, b_dailydepositinterestchart.EffectiveFrom)
			End If
		End If

		If (b_dailydepositinterestchart.EffectiveTo.HasValue) Then
			If (b_dailydepositinterestchart.EffectiveTo.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, b_dailydepositinterestchart.EffectiveTo)
			End If
		End If

		If (b_dailydepositinterestchart.EntryDate.HasValue) Then
			If (b_dailydepositinterestchart.EntryDate.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("EntryDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("EntryDate"), DbType.DateTime, b_dailydepositinterestchart.EntryDate)
			End If
		End If

		If (b_dailydepositinterestchart.InterestRate.HasValue) Then
			If (b_dailydepositinterestchart.InterestRate.Value = Decimal.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, b_dailydepositinterestchart.InterestRate)
			End If
		End If

		If (b_dailydepositinterestchart.MinimumInterestAmount.HasValue) Then
			If (b_dailydepositinterestchart.MinimumInterestAmount.Value = Decimal.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, b_dailydepositinterestchart.MinimumInterestAmount)
			End If
		End If

		If (b_dailydepositinterestchart.CreatedBy.HasValue) Then
			If (b_dailydepositinterestchart.CreatedBy.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_dailydepositinterestchart.CreatedBy)
			End If
		End If

		If (b_dailydepositinterestchart.CreatedOn.HasValue) Then
			If (b_dailydepositinterestchart.CreatedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_dailydepositinterestchart.CreatedOn)
			End If
		End If

		If (b_dailydepositinterestchart.LastModifiedBy.HasValue) Then
			If (b_dailydepositinterestchart.LastModifiedBy.Value = Int32.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_dailydepositinterestchart.LastModifiedBy)
			End If
		End If

		If (b_dailydepositinterestchart.LastModifiedOn.HasValue) Then
			If (b_dailydepositinterestchart.LastModifiedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_dailydepositinterestchart.LastModifiedOn)
			End If
		End If

		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(cmd, db.BuildParameterName("DailyDepositInterestChartId"), DbType.Int32, b_dailydepositinterestchart.DailyDepositInterestChartId)
		End If

		Try
			If transaction Is Nothing Then

				Update = db.ExecuteNonQuery(cmd)

			Else

				Update = db.ExecuteNonQuery(cmd, transaction)

			End If

		Catch ex As Exception

			Throw ex

		Finally

			If transaction Is Nothing Then

				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

					cmd.Connection.Close()

				End If

			End If

		End Try

	End Function

#End Region

#Region " Delete Methods "

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be deleted.</param>
	Public Overloads Shared Function Delete(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart) As Integer

		Delete = Delete(b_dailydepositinterestchart, Nothing, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be deleted.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	Public Overloads Shared Function Delete(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction) As Integer

		Delete = Delete(b_dailydepositinterestchart, Nothing, transaction, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method, takes input as model class.
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be deleted.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Function Delete(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Delete = Delete(b_dailydepositinterestchart, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Overloaded method, takes input as criteria to be deleted.
	''' </summary>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

		Delete = Delete(Nothing, criteria, Nothing, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method, takes input as criteria to be deleted.
	''' </summary>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function

	''' <summary>
	''' Overloaded method, takes input as criteria for deleting a record.
	''' </summary>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Delete = Delete(Nothing, criteria, transaction, String.Empty)

	End Function

	''' <summary>
	''' This method is used to delete record(s) in [b_DailyDepositInterestChart].
	''' </summary>
	''' <param name="b_dailydepositinterestchart">Model class having information to be deleted.</param>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="transaction">DbTransaction object, if the method is called from transaction block, </param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	''' <remarks>In this, criteria is preferred upon model. If criteria is specified, record(s) will be deleted based on criteria. Otherwise based on model.</remarks>
	Public Overloads Shared Function Delete(ByVal b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim sql As StringBuilder

		sql = New StringBuilder

		sql.AppendFormat("delete from b_DailyDepositInterestChart")

		If (String.IsNullOrEmpty(criteria)) Then
			sql.AppendFormat(" where DailyDepositInterestChartId =  {0}", db.BuildParameterName("DailyDepositInterestChartId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sql.ToString())

		'BuildParameterName of the Connection Object takes care of the parameter name according to the database
		If (String.IsNullOrEmpty(criteria)) Then
			db.AddInParameter(cmd, db.BuildParameterName("DailyDepositInterestChartId"), DbType.Int32, b_dailydepositinterestchart.DailyDepositInterestChartId)
		End If

		Try
			If transaction Is Nothing Then

				Delete = db.ExecuteNonQuery(cmd)

			Else

				Delete = db.ExecuteNonQuery(cmd, transaction)

			End If

		Catch ex As Exception

			Throw ex

		Finally

			If transaction Is Nothing Then

				If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

					cmd.Connection.Close()

				End If

			End If

		End Try

	End Function

#End Region

#Region " GetModelObjects Derived From DataReader Methods "

	''' <summary>
	''' This method is used to get the record(s) from [b_DailyDepositInterestChart] as model collection.
	''' </summary>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	''' <returns>List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)</returns>
	Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		Dim db As Database
		Dim dataReader As DbDataReader
		Dim sql As String = "select * from b_DailyDepositInterestChart"
		If Not (String.IsNullOrEmpty(criteria)) Then
			sql = sql & " where " & criteria
		End If

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		dataReader = Nothing

		Try
			dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
			Retrieve = BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' This method is used to get the record(s) from [b_DailyDepositInterestChart] as model collection.
	''' </summary>
	''' <returns>List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)</returns>
	Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		Retrieve = Retrieve(String.Empty, String.Empty)

	End Function

	''' <summary>
	''' This method is used to get the record(s) from [b_DailyDepositInterestChart] as model collection.
	''' </summary>
	''' <param name="criteria">Provide condition with condition with complete where clause.</param>
	''' <returns>List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)</returns>
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		Retrieve = Retrieve(criteria, String.Empty)

	End Function

	''' <summary>
	''' This method is used to get the record(s) from [b_DailyDepositInterestChart] as model collection based on the primary key.
	''' </summary>
	''' <param name="connectionStringName">Name of the connection string to be picked up, from configuration file.</param>
	''' <returns>b_DailyDepositInterestChart model object</returns>
	Public Overloads Shared Function RetrieveByKey(ByVal dailydepositinterestchartid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_DailyDepositInterestChart

		Dim retValue As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart) = Retrieve(String.Format("DailyDepositInterestChartId = {0}", dailydepositinterestchartid), connectionStringName)
		If (retValue.Count = 0) Then
			Return Nothing
		Else
			Return retValue.Item(0)
		End If

	End Function

	''' <summary>
	''' This method is used to get the record(s) from [b_DailyDepositInterestChart] as model collection based on the primary key.
	''' </summary>
	''' <returns>b_DailyDepositInterestChart model object</returns>
	Public Overloads Shared Function RetrieveByKey(ByVal dailydepositinterestchartid As Integer) As Pelravia.Bank.Model.b_DailyDepositInterestChart

		RetrieveByKey = RetrieveByKey(dailydepositinterestchartid, String.Empty)

	End Function

	''' <summary>
	''' Overloaded method takes input as model class.</summary><param name="dataReader">Database dataReader object is passed in as parameter.</param>
	''' <returns>List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)</returns>
	Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		Dim l_b_dailydepositinterestchart As Pelravia.Bank.Model.b_DailyDepositInterestChart
		Dim values As New List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		While dataReader.Read()
			l_b_dailydepositinterestchart = New Pelravia.Bank.Model.b_DailyDepositInterestChart

			If Not IsDBNull(dataReader("DailyDepositInterestChartId")) Then
				l_b_dailydepositinterestchart.DailyDepositInterestChartId = CType(dataReader("DailyDepositInterestChartId"), Integer)
			End If
			If Not IsDBNull(dataReader("AccountHeadId")) Then
				l_b_dailydepositinterestchart.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
			End If
			If Not IsDBNull(dataReader("EffectiveFrom")) Then
				l_b_dailydepositinterestchart.EffectiveFrom = CType(dataReader("EffectiveFrom"), Date)
			End If
			If Not IsDBNull(dataReader("EffectiveTo")) Then
				l_b_dailydepositinterestchart.EffectiveTo = CType(dataReader("EffectiveTo"), Date)
			End If
			If Not IsDBNull(dataReader("EntryDate")) Then
				l_b_dailydepositinterestchart.EntryDate = CType(dataReader("EntryDate"), Date)
			End If
			If Not IsDBNull(dataReader("InterestRate")) Then
				l_b_dailydepositinterestchart.InterestRate = CType(dataReader("InterestRate"), Decimal)
			End If
			If Not IsDBNull(dataReader("MinimumInterestAmount")) Then
				l_b_dailydepositinterestchart.MinimumInterestAmount = CType(dataReader("MinimumInterestAmount"), Decimal)
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				l_b_dailydepositinterestchart.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				l_b_dailydepositinterestchart.CreatedOn = CType(dataReader("CreatedOn"), Date)
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				l_b_dailydepositinterestchart.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				l_b_dailydepositinterestchart.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
			End If
			values.Add(l_b_dailydepositinterestchart)
		End While

		Return values

	End Function

#End Region

#Region " GetModelObjects Derived From DataTable Methods "

	''' <summary>
	''' This method is used to get the record(s) from data table and populate the data to model collection.
	''' </summary>
	''' <param name="dt">Data table on basis of which model collection will be populated.</param>
	''' <returns>List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)</returns>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim rows As DataRowCollection = dt.Rows
		Dim model As Pelravia.Bank.Model.b_DailyDepositInterestChart
		Dim modelList As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		modelList = New List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)

		model = New Pelravia.Bank.Model.b_DailyDepositInterestChart

		Dim objectProperties() As PropertyInfo

		objectProperties = model.GetType().GetProperties()

		Dim dr As DataRow
		Dim rowIndex As Integer
		rowIndex = 0

		Do While rowIndex < dt.Rows.Count
			dr = rows(rowIndex)

			model = New Pelravia.Bank.Model.b_DailyDepositInterestChart

			For Each objectProperty As PropertyInfo In objectProperties
				If dr(objectProperty.Name) Is DBNull.Value Then
					objectProperty.SetValue(model, Nothing, Nothing)
				Else
					objectProperty.SetValue(model, dr(objectProperty.Name), Nothing)
				End If
			Next

			modelList.Add(model)
			rowIndex = rowIndex + 1

		Loop

		model = Nothing
		objectProperties = Nothing

		Return modelList

	End Function

#End Region

#Region " GetDataTable Derived From Model Methods "

	''' <summary>
	''' This method is used to get the data table as per the model collection provided in the parameter.
	''' </summary>
	''' <param name="b_dailydepositinterestchartList">Model collection is the input based on which a data table is generated having values from model.</param>
	''' <returns>DataTable</returns>
	Public Shared Function ToDataTable(ByVal b_dailydepositinterestchartList As List(Of Pelravia.Bank.Model.b_DailyDepositInterestChart)) As DataTable

		If b_dailydepositinterestchartList.Count = 0 Then
			Return Nothing
		End If

		Dim dr As DataRow
		Dim dt As DataTable
		Dim model As Pelravia.Bank.Model.b_DailyDepositInterestChart
		Dim rowIndex As Integer
		Dim objectProperties() As PropertyInfo

		objectProperties = b_dailydepositinterestchartList.Item(0).GetType().GetProperties()

		dt = New DataTable
		rowIndex = 0

		Do While rowIndex < objectProperties.Length
			Dim objectProperty As PropertyInfo
			objectProperty = objectProperties(rowIndex)

			If objectProperty.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(objectProperty.Name, System.Type.GetType(objectProperty.PropertyType.ToString.Substring(objectProperty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(objectProperty.Name, objectProperty.PropertyType))
			End If

			rowIndex = rowIndex + 1
		Loop

		rowIndex = 0
		Do While rowIndex < b_dailydepositinterestchartList.Count
			model = b_dailydepositinterestchartList.Item(rowIndex)

			dr = dt.NewRow()
			For Each objectProperty As PropertyInfo In objectProperties
				If objectProperty.GetValue(model, Nothing) Is Nothing Then
					dr(objectProperty.Name) = DBNull.Value
				Else
					dr(objectProperty.Name) = objectProperty.GetValue(model, Nothing)
				End If
			Next

			dt.Rows.Add(dr)
			rowIndex = rowIndex + 1
		Loop

		dr = Nothing
		objectProperties = Nothing

		Return dt

	End Function

#End Region

End Class

#End Region

End Namespace
