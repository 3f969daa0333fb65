Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is created to perform CRUD operations on table x_ChargeForMinimumBalanceProvision.
	''' </summary>
	Public Class x_ChargeForMinimumBalanceProvisionDalc

	#Region "Public methods"


		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision)
			Insert(x_chargeforminimumbalanceprovision, Nothing, _
				String.Empty, 0)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal connectionStringName As String)
			Insert(x_chargeforminimumbalanceprovision, Nothing, _
				connectionStringName, 0)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="ChargeForMinimumBalanceProvisionId">Holds the value of ChargeForMinimumBalanceProvisionId after insert.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByRef ChargeForMinimumBalanceProvisionId As Int32)
			Insert(x_chargeforminimumbalanceprovision, Nothing, _
				String.Empty, ChargeForMinimumBalanceProvisionId)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <param name="ChargeForMinimumBalanceProvisionId">Holds the value of ChargeForMinimumBalanceProvisionId after insert.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal connectionStringName As String, ByRef ChargeForMinimumBalanceProvisionId As Int32)
			Insert(x_chargeforminimumbalanceprovision, Nothing, _
				connectionStringName, ChargeForMinimumBalanceProvisionId)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="ChargeForMinimumBalanceProvisionId">Holds the value of ChargeForMinimumBalanceProvisionId after insert.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction, ByRef ChargeForMinimumBalanceProvisionId As Int32)
			Insert(x_chargeforminimumbalanceprovision, transaction, _
				String.Empty, ChargeForMinimumBalanceProvisionId)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(x_chargeforminimumbalanceprovision, transaction, _
				connectionStringName, 0)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction)
			Insert(x_chargeforminimumbalanceprovision, transaction, _
				String.Empty, 0)
		End Sub

		''' <summary>
		''' Adds a new record into the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">A <see cref=" x_ChargeForMinimumBalanceProvision"/> instance to be added.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <param name="ChargeForMinimumBalanceProvisionId">Holds the value of ChargeForMinimumBalanceProvisionId after insert.</param>
		Public Overloads Shared Sub Insert(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChargeForMinimumBalanceProvisionId As Int32)

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into x_ChargeForMinimumBalanceProvision(")
			sqlCommand.Append("[OrgElementId], [AccountHeadId], [AccountId], [Balance], [MinimumBalance], [Occurance], [Charge], [FromDate], [TODate], [IsCloseAccountIfZeroBalance], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", database.BuildParameterName("OrgElementId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("AccountId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Balance"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("MinimumBalance"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Occurance"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Charge"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("FromDate"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("TODate"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("IsCloseAccountIfZeroBalance"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")

			Dim dbCommand As DbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			Dim fieldValue As Object

			If x_chargeforminimumbalanceprovision.OrgElementId.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.OrgElementId
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("OrgElementId"), DbType.Int32, fieldValue)

			If x_chargeforminimumbalanceprovision.AccountHeadId.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.AccountHeadId
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, fieldValue)

			If x_chargeforminimumbalanceprovision.AccountId.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.AccountId
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, fieldValue)

			If x_chargeforminimumbalanceprovision.Balance.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.Balance
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Balance"), DbType.Decimal, fieldValue)

			If x_chargeforminimumbalanceprovision.MinimumBalance.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.MinimumBalance
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("MinimumBalance"), DbType.Decimal, fieldValue)

			If x_chargeforminimumbalanceprovision.Occurance.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.Occurance
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Occurance"), DbType.Int32, fieldValue)

			If x_chargeforminimumbalanceprovision.Charge.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.Charge
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Charge"), DbType.Decimal, fieldValue)

			If x_chargeforminimumbalanceprovision.FromDate.HasValue AndAlso x_chargeforminimumbalanceprovision.FromDate.Value <> DateTime.MinValue Then
				fieldValue = x_chargeforminimumbalanceprovision.FromDate
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("FromDate"), DbType.DateTime, fieldValue)

			If x_chargeforminimumbalanceprovision.TODate.HasValue AndAlso x_chargeforminimumbalanceprovision.TODate.Value <> DateTime.MinValue Then
				fieldValue = x_chargeforminimumbalanceprovision.TODate
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("TODate"), DbType.DateTime, fieldValue)

			If x_chargeforminimumbalanceprovision.IsCloseAccountIfZeroBalance.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.IsCloseAccountIfZeroBalance
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("IsCloseAccountIfZeroBalance"), DbType.Boolean, fieldValue)

			If x_chargeforminimumbalanceprovision.CreatedBy.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.CreatedBy
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, fieldValue)

			If x_chargeforminimumbalanceprovision.CreatedOn.HasValue AndAlso x_chargeforminimumbalanceprovision.CreatedOn.Value <> DateTime.MinValue Then
				fieldValue = x_chargeforminimumbalanceprovision.CreatedOn
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, fieldValue)

			If x_chargeforminimumbalanceprovision.LastModifiedBy.HasValue Then
				fieldValue = x_chargeforminimumbalanceprovision.LastModifiedBy
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, fieldValue)

			If x_chargeforminimumbalanceprovision.LastModifiedOn.HasValue AndAlso x_chargeforminimumbalanceprovision.LastModifiedOn.Value <> DateTime.MinValue Then
				fieldValue = x_chargeforminimumbalanceprovision.LastModifiedOn
			Else
				fieldValue = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, fieldValue)

			Try
				If transaction Is Nothing Then
					ChargeForMinimumBalanceProvisionId = CInt(database.ExecuteScalar(dbCommand))

				Else
					ChargeForMinimumBalanceProvisionId = CInt(database.ExecuteScalar(dbCommand, transaction))

				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()

				End If
			End Try
		End Sub


		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision) As Int32
			Return Update(x_chargeforminimumbalanceprovision, Nothing, Nothing, _
				String.Empty)
		End Function


		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction) As Int32
			Return Update(x_chargeforminimumbalanceprovision, Nothing, transaction, _
				String.Empty)
		End Function


		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(x_chargeforminimumbalanceprovision, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Update conditions.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal criteria As String) As Int32
			Return Update(x_chargeforminimumbalanceprovision, criteria, Nothing, _
				String.Empty)
		End Function


		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Update conditions.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(x_chargeforminimumbalanceprovision, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Update conditions.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(x_chargeforminimumbalanceprovision, criteria, transaction, _
				String.Empty)
		End Function


		''' <summary>
		''' Updates a record in the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that contains the values to be updated.</param>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Update conditions.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Update(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New StringBuilder()
			If (x_chargeforminimumbalanceprovision.OrgElementId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("OrgElementId = {0}", database.BuildParameterName("OrgElementId"))
			End If
			If (x_chargeforminimumbalanceprovision.AccountHeadId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountHeadId = {0}", database.BuildParameterName("AccountHeadId"))
			End If
			If (x_chargeforminimumbalanceprovision.AccountId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
			End If
			If (x_chargeforminimumbalanceprovision.Balance.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Balance = {0}", database.BuildParameterName("Balance"))
			End If
			If (x_chargeforminimumbalanceprovision.MinimumBalance.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("MinimumBalance = {0}", database.BuildParameterName("MinimumBalance"))
			End If
			If (x_chargeforminimumbalanceprovision.Occurance.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Occurance = {0}", database.BuildParameterName("Occurance"))
			End If
			If (x_chargeforminimumbalanceprovision.Charge.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Charge = {0}", database.BuildParameterName("Charge"))
			End If
			If (x_chargeforminimumbalanceprovision.FromDate.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("FromDate = {0}", database.BuildParameterName("FromDate"))
			End If
			If (x_chargeforminimumbalanceprovision.TODate.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("TODate = {0}", database.BuildParameterName("TODate"))
			End If
			If (x_chargeforminimumbalanceprovision.IsCloseAccountIfZeroBalance.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("IsCloseAccountIfZeroBalance = {0}", database.BuildParameterName("IsCloseAccountIfZeroBalance"))
			End If
			If (x_chargeforminimumbalanceprovision.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If (x_chargeforminimumbalanceprovision.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If (x_chargeforminimumbalanceprovision.LastModifiedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If (x_chargeforminimumbalanceprovision.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If


			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  ChargeForMinimumBalanceProvisionId = {0}", database.BuildParameterName("ChargeForMinimumBalanceProvisionId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand.Insert(0, "update x_ChargeForMinimumBalanceProvision set ")

			Dim dbCommand As DbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

			If (x_chargeforminimumbalanceprovision.OrgElementId.HasValue) Then
				If (x_chargeforminimumbalanceprovision.OrgElementId.Value = Int32.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("OrgElementId"), DbType.Int32, x_chargeforminimumbalanceprovision.OrgElementId)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.AccountHeadId.HasValue) Then
				If (x_chargeforminimumbalanceprovision.AccountHeadId.Value = Int32.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountHeadId"), DbType.Int32, x_chargeforminimumbalanceprovision.AccountHeadId)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.AccountId.HasValue) Then
				If (x_chargeforminimumbalanceprovision.AccountId.Value = Int32.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("AccountId"), DbType.Int32, x_chargeforminimumbalanceprovision.AccountId)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.Balance.HasValue) Then
				If (x_chargeforminimumbalanceprovision.Balance.Value = Decimal.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("Balance"), DbType.Decimal, x_chargeforminimumbalanceprovision.Balance)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.MinimumBalance.HasValue) Then
				If (x_chargeforminimumbalanceprovision.MinimumBalance.Value = Decimal.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("MinimumBalance"), DbType.Decimal, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("MinimumBalance"), DbType.Decimal, x_chargeforminimumbalanceprovision.MinimumBalance)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.Occurance.HasValue) Then
				If (x_chargeforminimumbalanceprovision.Occurance.Value = Int32.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("Occurance"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("Occurance"), DbType.Int32, x_chargeforminimumbalanceprovision.Occurance)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.Charge.HasValue) Then
				If (x_chargeforminimumbalanceprovision.Charge.Value = Decimal.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("Charge"), DbType.Decimal, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("Charge"), DbType.Decimal, x_chargeforminimumbalanceprovision.Charge)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.FromDate.HasValue) Then
				If (x_chargeforminimumbalanceprovision.FromDate.Value = DateTime.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("FromDate"), DbType.DateTime, x_chargeforminimumbalanceprovision.FromDate)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.TODate.HasValue) Then
				If (x_chargeforminimumbalanceprovision.TODate.Value = DateTime.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("TODate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("TODate"), DbType.DateTime, x_chargeforminimumbalanceprovision.TODate)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.IsCloseAccountIfZeroBalance.HasValue) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("IsCloseAccountIfZeroBalance"), DbType.Boolean, x_chargeforminimumbalanceprovision.IsCloseAccountIfZeroBalance)
			End If
			If (x_chargeforminimumbalanceprovision.CreatedBy.HasValue) Then
				If (x_chargeforminimumbalanceprovision.CreatedBy.Value = Int32.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, x_chargeforminimumbalanceprovision.CreatedBy)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.CreatedOn.HasValue) Then
				If (x_chargeforminimumbalanceprovision.CreatedOn.Value = DateTime.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_chargeforminimumbalanceprovision.CreatedOn)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.LastModifiedBy.HasValue) Then
				If (x_chargeforminimumbalanceprovision.LastModifiedBy.Value = Int32.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chargeforminimumbalanceprovision.LastModifiedBy)
				End If
			End If
			If (x_chargeforminimumbalanceprovision.LastModifiedOn.HasValue) Then
				If (x_chargeforminimumbalanceprovision.LastModifiedOn.Value = DateTime.MinValue) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chargeforminimumbalanceprovision.LastModifiedOn)
				End If
			End If


			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("ChargeForMinimumBalanceProvisionId"), DbType.Int32, x_chargeforminimumbalanceprovision.ChargeForMinimumBalanceProvisionId)
			End If
			Dim returnValue As Int32
			Try
				If transaction Is Nothing Then
					returnValue = database.ExecuteNonQuery(dbCommand)
				Else
					returnValue = database.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()

				End If
			End Try
			Return returnValue
		End Function


		''' <summary>
		''' Deletes a record from the x_ChargeForMinimumBalanceProvision table by its primary key.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that identifies the record to be deleted.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision) As Int32
			Return Delete(x_chargeforminimumbalanceprovision, Nothing, Nothing, _
				String.Empty)
		End Function


		''' <summary>
		''' Deletes a record from the x_ChargeForMinimumBalanceProvision table by its primary key.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that identifies the record to be deleted.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction) As Int32
			Return Delete(x_chargeforminimumbalanceprovision, Nothing, transaction, _
				String.Empty)
		End Function


		''' <summary>
		''' Deletes a record from the x_ChargeForMinimumBalanceProvision table by its primary key.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that identifies the record to be deleted.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Delete(x_chargeforminimumbalanceprovision, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Deletes records from the x_ChargeForMinimumBalanceProvision table that match the given conditions.
		''' </summary>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Delete conditions.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Deletes records from the x_ChargeForMinimumBalanceProvision table that match the given conditions.
		''' </summary>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Delete conditions.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function


		''' <summary>
		''' Deletes records from the x_ChargeForMinimumBalanceProvision table that match the given conditions.
		''' </summary>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Delete conditions.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <returns>An <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes records from the x_ChargeForMinimumBalanceProvision table by primary key or by the given conditions.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovision">An <see cref="x_ChargeForMinimumBalanceProvision"/> instance that identifies the record to be deleted when no conditions are given.</param>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the Delete conditions.</param>
		''' <param name="transaction">A <see cref="System.Data.Common.DbTransaction"/> object.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A <see cref="System.Int32"/> value.</returns>
		Public Overloads Shared Function Delete(ByVal x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from x_ChargeForMinimumBalanceProvision")

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where ChargeForMinimumBalanceProvisionId =  {0}", database.BuildParameterName("ChargeForMinimumBalanceProvisionId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If


			Dim dbCommand As DbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(dbCommand, database.BuildParameterName("ChargeForMinimumBalanceProvisionId"), DbType.Int32, x_chargeforminimumbalanceprovision.ChargeForMinimumBalanceProvisionId)
			End If

			Dim returnValue As Int32

			Try
				If (transaction Is Nothing) Then
					returnValue = database.ExecuteNonQuery(dbCommand)

				Else
					returnValue = database.ExecuteNonQuery(dbCommand, transaction)

				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()

				End If
			End Try

			Return returnValue
		End Function


		''' <summary>
		''' Selects records from the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the select conditions.</param>
		''' <param name="connectionStringName">A <see cref="System.String"/>, represent connectionString Name.</param>
		''' <returns>A list of <see cref=" x_ChargeForMinimumBalanceProvision"/> instances.</returns>
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChargeForMinimumBalanceProvision)

			Dim sqlCommand As String = "select * from x_ChargeForMinimumBalanceProvision"

			If String.IsNullOrEmpty(criteria) = False Then
				sqlCommand = (sqlCommand + (" where " + criteria))
			End If

			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As DbDataReader = Nothing

			Try
				dataReader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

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
		''' Selects records from the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <param name="criteria">A <see cref="System.String"/> instance that contains the select conditions.</param>
		''' <returns>A list of <see cref=" x_ChargeForMinimumBalanceProvision"/> instances.</returns>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChargeForMinimumBalanceProvision)
			Return Retrieve(criteria, String.Empty)
		End Function


		''' <summary>
		''' Selects all records from the x_ChargeForMinimumBalanceProvision table.
		''' </summary>
		''' <returns>A list of <see cref=" x_ChargeForMinimumBalanceProvision"/> instances.</returns>
		Public Overloads Shared Function Retrieve() As List(Of x_ChargeForMinimumBalanceProvision)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal chargeforminimumbalanceprovisionid As Int32, ByVal connectionStringName As String) As x_ChargeForMinimumBalanceProvision
			Dim x_chargeforminimumbalanceprovisionList As List(Of x_ChargeForMinimumBalanceProvision) = Retrieve(String.Format("ChargeForMinimumBalanceProvisionId = {0}", chargeforminimumbalanceprovisionid), connectionStringName)
			If x_chargeforminimumbalanceprovisionList.Count = 0 Then
				Return Nothing
			End If
			Return x_chargeforminimumbalanceprovisionList.Item(0)
		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal chargeforminimumbalanceprovisionid As Int32) As x_ChargeForMinimumBalanceProvision
			Return RetrieveByKey(chargeforminimumbalanceprovisionid, String.Empty)
		End Function


		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ChargeForMinimumBalanceProvision)
			Dim x_chargeforminimumbalanceprovisionList As New List(Of x_ChargeForMinimumBalanceProvision)

			Do While (dataReader.Read() = True)
				Dim x_chargeforminimumbalanceprovision As New x_ChargeForMinimumBalanceProvision()

				If (IsDBNull(dataReader("ChargeForMinimumBalanceProvisionId")) = False) Then
					x_chargeforminimumbalanceprovision.ChargeForMinimumBalanceProvisionId = CInt(dataReader("ChargeForMinimumBalanceProvisionId"))
				End If
				If (IsDBNull(dataReader("OrgElementId")) = False) Then
					x_chargeforminimumbalanceprovision.OrgElementId = CInt(dataReader("OrgElementId"))
				End If
				If (IsDBNull(dataReader("AccountHeadId")) = False) Then
					x_chargeforminimumbalanceprovision.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If (IsDBNull(dataReader("AccountId")) = False) Then
					x_chargeforminimumbalanceprovision.AccountId = CInt(dataReader("AccountId"))
				End If
				If (IsDBNull(dataReader("Balance")) = False) Then
					x_chargeforminimumbalanceprovision.Balance = CDec(dataReader("Balance"))
				End If
				If (IsDBNull(dataReader("MinimumBalance")) = False) Then
					x_chargeforminimumbalanceprovision.MinimumBalance = CDec(dataReader("MinimumBalance"))
				End If
				If (IsDBNull(dataReader("Occurance")) = False) Then
					x_chargeforminimumbalanceprovision.Occurance = CInt(dataReader("Occurance"))
				End If
				If (IsDBNull(dataReader("Charge")) = False) Then
					x_chargeforminimumbalanceprovision.Charge = CDec(dataReader("Charge"))
				End If
				If (IsDBNull(dataReader("FromDate")) = False) Then
					x_chargeforminimumbalanceprovision.FromDate = CDate(dataReader("FromDate"))
				End If
				If (IsDBNull(dataReader("TODate")) = False) Then
					x_chargeforminimumbalanceprovision.TODate = CDate(dataReader("TODate"))
				End If
				If (IsDBNull(dataReader("IsCloseAccountIfZeroBalance")) = False) Then
					x_chargeforminimumbalanceprovision.IsCloseAccountIfZeroBalance = CBool(dataReader("IsCloseAccountIfZeroBalance"))
				End If
				If (IsDBNull(dataReader("CreatedBy")) = False) Then
					x_chargeforminimumbalanceprovision.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If (IsDBNull(dataReader("CreatedOn")) = False) Then
					x_chargeforminimumbalanceprovision.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If (IsDBNull(dataReader("LastModifiedBy")) = False) Then
					x_chargeforminimumbalanceprovision.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If (IsDBNull(dataReader("LastModifiedOn")) = False) Then
					x_chargeforminimumbalanceprovision.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If

				x_chargeforminimumbalanceprovisionList.Add(x_chargeforminimumbalanceprovision)
			Loop

			Return x_chargeforminimumbalanceprovisionList
		End Function

		''' <summary>
		''' Converts DataTable to List&lt;Entity&gt;.
		''' </summary>
		''' <param name="dt">DataTable that contains the rows to be converted to List&lt;Entity&gt;</param>
		''' <returns>List&lt;Entity&gt;.</returns>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChargeForMinimumBalanceProvision)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim entityList As List(Of x_ChargeForMinimumBalanceProvision) = New List(Of x_ChargeForMinimumBalanceProvision)
			Dim entity As x_ChargeForMinimumBalanceProvision = New x_ChargeForMinimumBalanceProvision()
			Dim properties As Reflection.PropertyInfo() = entity.GetType().GetProperties()
			Dim dr As DataRow
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				entity = New x_ChargeForMinimumBalanceProvision()

				For Each pi As Reflection.PropertyInfo In properties
					If (dr.Item(pi.Name) Is DBNull.Value) Then
						pi.SetValue(entity, Nothing, Nothing)
					Else

						pi.SetValue(entity, dr.Item(pi.Name), Nothing)

					End If
				Next

				entityList.Add(entity)
			Next
			entity = Nothing
			properties = Nothing
			Return entityList
		End Function

		''' <summary>
		''' Converts List&lt;Entity&gt; to DataTable.
		''' </summary>
		''' <param name="x_chargeforminimumbalanceprovisionList">List&lt;Entity&gt; that contains the objects to be converted to DataTable</param>
		''' <returns>DataTable.</returns>
		Public Shared Function ToDataTable(ByVal x_chargeforminimumbalanceprovisionList As List(Of x_ChargeForMinimumBalanceProvision)) As DataTable
			If x_chargeforminimumbalanceprovisionList.Count = 0 Then
				Return Nothing
			End If

			Dim x_chargeforminimumbalanceprovisionListType As Reflection.PropertyInfo() = x_chargeforminimumbalanceprovisionList(0).GetType.GetProperties()
			Dim dt As New DataTable
			Dim i As Integer = 0
			While i < x_chargeforminimumbalanceprovisionListType.Length
				Dim prop As Reflection.PropertyInfo = x_chargeforminimumbalanceprovisionListType(i)
				If (prop.PropertyType.IsGenericType) Then
					dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
				i += 1
			End While

			i = 0
			Dim x_chargeforminimumbalanceprovision As x_ChargeForMinimumBalanceProvision
			Dim dr As DataRow
			While i < x_chargeforminimumbalanceprovisionList.Count
				x_chargeforminimumbalanceprovision = x_chargeforminimumbalanceprovisionList.Item(i)
				dr = dt.NewRow()

				For index As Integer = 0 To x_chargeforminimumbalanceprovisionListType.Length - 1
					Dim prop As Reflection.PropertyInfo = x_chargeforminimumbalanceprovisionListType(index)

					If prop.GetValue(x_chargeforminimumbalanceprovision, Nothing) Is Nothing Then
						dr(prop.Name) = DBNull.Value
					Else
						dr(prop.Name) = prop.GetValue(x_chargeforminimumbalanceprovision, Nothing)
					End If

				Next
				dt.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			x_chargeforminimumbalanceprovisionListType = Nothing
			Return dt

		End Function


	#End Region

	End Class
End Namespace
