#Region "Namespace"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
#Region "x_ExternalTransaction Dalc"
	Public Class x_ExternalTransactionDalc

#Region "Public Methods"

#Region "Insert Method"
		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction)
			Dim ExternalTransactionId As Integer = 0
			Insert(x_externaltransaction, Nothing, String.Empty, ExternalTransactionId)
		End Sub

		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByVal connectionStringName As String)
			Dim ExternalTransactionId As Integer = 0
			Insert(x_externaltransaction, Nothing, connectionStringName, ExternalTransactionId)
		End Sub

#Region "Insert with database transaction"
		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="ExternalTransactionId">Variable parameter will return Autogenearted value.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByRef ExternalTransactionId As Int32)
			Insert(x_externaltransaction, Nothing, String.Empty, ExternalTransactionId)
		End Sub


		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		''' <param name="ExternalTransactionId">Variable parameter will return Autogenearted value.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByVal connectionStringName As String, ByRef ExternalTransactionId As Int32)
			Insert(x_externaltransaction, Nothing, connectionStringName, ExternalTransactionId)
		End Sub
		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="transaction">Database transaction object.</param>
		''' <param name="ExternalTransactionId">Variable parameter will return Autogenearted value.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction, ByRef ExternalTransactionId As Int32)

			Insert(x_externaltransaction, transaction, String.Empty, ExternalTransactionId)

		End Sub


		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="transaction">Database transaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

			Dim ExternalTransactionId As Integer = 0
			Insert(x_externaltransaction, transaction, connectionStringName, ExternalTransactionId)

		End Sub


#End Region
		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="transaction">Database transaction object.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction)

			Dim ExternalTransactionId As Integer = 0
			Insert(x_externaltransaction, transaction, String.Empty, ExternalTransactionId)

		End Sub

		''' <summary>
		''' This method is used to insert x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be inserted.</param>
		''' <param name="transaction">Database transaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		''' <param name="ExternalTransactionId">Variable parameter will return Autogenearted value.</param>
		Public Shared Sub Insert(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ExternalTransactionId As Int32)


			Dim database As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim strBuilder As StringBuilder = New StringBuilder()
			strBuilder.Append("insert into x_ExternalTransaction(")
			strBuilder.Append("[OrgElementId], [AccountHeadId], [AccountId], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [EnteredBy], [EnteredOn], [Remarks], [AcceptedBy], [TransactionId], [TransactionDate], [Source], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			strBuilder.Append(") values( ")
			strBuilder.AppendFormat("{0}", database.BuildParameterName("OrgElementId"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("AccountHeadId"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("AccountId"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("TransactionType"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("TransactionAmount"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("ModeOfTransactionCode"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("TransactionDescriptionId"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("EnteredBy"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("EnteredOn"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("AcceptedBy"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("TransactionId"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("TransactionDate"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("Source"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			strBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			strBuilder.Append(")")
			strBuilder.Append(" select scope_identity()")


			cmd = database.GetSqlStringCommand(strBuilder.ToString())
			Dim param As Object
			If x_externaltransaction.OrgElementId.HasValue Then
				param = x_externaltransaction.OrgElementId
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, param)
			If x_externaltransaction.AccountHeadId.HasValue Then
				param = x_externaltransaction.AccountHeadId
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, param)
			If x_externaltransaction.AccountId.HasValue Then
				param = x_externaltransaction.AccountId
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("AccountId"), DbType.Int32, param)
			If x_externaltransaction.TransactionType.HasValue Then
				param = x_externaltransaction.TransactionType
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Boolean, param)
			If x_externaltransaction.TransactionAmount.HasValue Then
				param = x_externaltransaction.TransactionAmount
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, param)
			If x_externaltransaction.ModeOfTransactionCode.HasValue Then
				param = x_externaltransaction.ModeOfTransactionCode
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, param)
			If x_externaltransaction.TransactionDescriptionId.HasValue Then
				param = x_externaltransaction.TransactionDescriptionId
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, param)
			If x_externaltransaction.EnteredBy.HasValue Then
				param = x_externaltransaction.EnteredBy
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, param)
			If x_externaltransaction.EnteredOn.HasValue AndAlso x_externaltransaction.EnteredOn.Value <> DateTime.MinValue Then
				param = x_externaltransaction.EnteredOn
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("EnteredOn"), DbType.DateTime, param)
			If Not (x_externaltransaction.Remarks Is Nothing) Then
				param = x_externaltransaction.Remarks
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, param)
			If x_externaltransaction.AcceptedBy.HasValue Then
				param = x_externaltransaction.AcceptedBy
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("AcceptedBy"), DbType.Int32, param)
			If x_externaltransaction.TransactionId.HasValue Then
				param = x_externaltransaction.TransactionId
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionId"), DbType.Int32, param)
			If x_externaltransaction.TransactionDate.HasValue AndAlso x_externaltransaction.TransactionDate.Value <> DateTime.MinValue Then
				param = x_externaltransaction.TransactionDate
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionDate"), DbType.DateTime, param)
			If x_externaltransaction.Source.HasValue Then
				param = x_externaltransaction.Source
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Source"), DbType.Int32, param)
			If x_externaltransaction.CreatedBy.HasValue Then
				param = x_externaltransaction.CreatedBy
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, param)
			If x_externaltransaction.CreatedOn.HasValue AndAlso x_externaltransaction.CreatedOn.Value <> DateTime.MinValue Then
				param = x_externaltransaction.CreatedOn
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, param)
			If x_externaltransaction.LastModifiedBy.HasValue Then
				param = x_externaltransaction.LastModifiedBy
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, param)
			If x_externaltransaction.LastModifiedOn.HasValue AndAlso x_externaltransaction.LastModifiedOn.Value <> DateTime.MinValue Then
				param = x_externaltransaction.LastModifiedOn
			Else
				param = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

			Try
				If transaction Is Nothing Then
					ExternalTransactionId = CType(database.ExecuteScalar(cmd), Integer)
				Else
					ExternalTransactionId = CType(database.ExecuteScalar(cmd, transaction), Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If

			End Try
		End Sub
#End Region

#Region "Update Method"

		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction) As Integer
			Return Update(x_externaltransaction, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		''' <param name="transaction">DbTransaction object.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction) As Integer
			Return Update(x_externaltransaction, Nothing, transaction, String.Empty)
		End Function


		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		''' <param name="transaction">DbTransaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_externaltransaction, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		''' <param name="criteria">criteria to be applied.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction, ByVal criteria As String) As Integer
			Return Update(x_externaltransaction, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		''' <param name="criteria">criteria to be applied.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_externaltransaction, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		''' <param name="criteria">criteria to be applied.</param>
		''' <param name="transaction">DbTransaction object.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_externaltransaction, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method is used to update x_externaltransaction object into the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be updated.</param>
		''' <param name="criteria">criteria to be applied.</param>
		''' <param name="transaction">DbTransaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Update(ByVal x_externaltransaction As x_ExternalTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim database As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim strBuilder As StringBuilder = New StringBuilder()
			If Not (x_externaltransaction.OrgElementId Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("OrgElementId = {0}", database.BuildParameterName("OrgElementId"))
			End If
			If Not (x_externaltransaction.AccountHeadId Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("AccountHeadId = {0}", database.BuildParameterName("AccountHeadId"))
			End If
			If Not (x_externaltransaction.AccountId Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
			End If
			If Not (x_externaltransaction.TransactionType Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("TransactionType = {0}", database.BuildParameterName("TransactionType"))
			End If
			If Not (x_externaltransaction.TransactionAmount Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("TransactionAmount = {0}", database.BuildParameterName("TransactionAmount"))
			End If
			If Not (x_externaltransaction.ModeOfTransactionCode Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("ModeOfTransactionCode = {0}", database.BuildParameterName("ModeOfTransactionCode"))
			End If
			If Not (x_externaltransaction.TransactionDescriptionId Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("TransactionDescriptionId = {0}", database.BuildParameterName("TransactionDescriptionId"))
			End If
			If Not (x_externaltransaction.EnteredBy Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("EnteredBy = {0}", database.BuildParameterName("EnteredBy"))
			End If
			If Not (x_externaltransaction.EnteredOn Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("EnteredOn = {0}", database.BuildParameterName("EnteredOn"))
			End If
			If Not (x_externaltransaction.Remarks Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If
			If Not (x_externaltransaction.AcceptedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("AcceptedBy = {0}", database.BuildParameterName("AcceptedBy"))
			End If
			If Not (x_externaltransaction.TransactionId Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("TransactionId = {0}", database.BuildParameterName("TransactionId"))
			End If
			If Not (x_externaltransaction.TransactionDate Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("TransactionDate = {0}", database.BuildParameterName("TransactionDate"))
			End If
			If Not (x_externaltransaction.Source Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("Source = {0}", database.BuildParameterName("Source"))
			End If
			If Not (x_externaltransaction.CreatedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
			If Not (x_externaltransaction.CreatedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
			If Not (x_externaltransaction.LastModifiedBy Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
			If Not (x_externaltransaction.LastModifiedOn Is Nothing) Then
				If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
					strBuilder.Append(", ")
				End If
				strBuilder.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If

			If strBuilder.Length = 0 Then
				Return 0
			End If

			If (String.IsNullOrEmpty(criteria)) Then
				strBuilder.AppendFormat("  where  ExternalTransactionId = {0}", database.BuildParameterName("ExternalTransactionId"))
			Else
				strBuilder.AppendFormat(" where {0}", criteria)
			End If


			strBuilder.Insert(0, "update x_ExternalTransaction set ")
			cmd = database.GetSqlStringCommand(strBuilder.ToString())

			If Not (x_externaltransaction.OrgElementId Is Nothing) Then
				If (x_externaltransaction.OrgElementId = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, x_externaltransaction.OrgElementId)
				End If
			End If
			If Not (x_externaltransaction.AccountHeadId Is Nothing) Then
				If (x_externaltransaction.AccountHeadId = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, x_externaltransaction.AccountHeadId)
				End If
			End If
			If Not (x_externaltransaction.AccountId Is Nothing) Then
				If (x_externaltransaction.AccountId = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("AccountId"), DbType.Int32, x_externaltransaction.AccountId)
				End If
			End If
			If Not (x_externaltransaction.TransactionType Is Nothing) Then
				database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Boolean, x_externaltransaction.TransactionType)
			End If
			If Not (x_externaltransaction.TransactionAmount Is Nothing) Then
				If (x_externaltransaction.TransactionAmount = Decimal.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, x_externaltransaction.TransactionAmount)
				End If
			End If
			If Not (x_externaltransaction.ModeOfTransactionCode Is Nothing) Then
				If (x_externaltransaction.ModeOfTransactionCode = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_externaltransaction.ModeOfTransactionCode)
				End If
			End If
			If Not (x_externaltransaction.TransactionDescriptionId Is Nothing) Then
				If (x_externaltransaction.TransactionDescriptionId = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_externaltransaction.TransactionDescriptionId)
				End If
			End If
			If Not (x_externaltransaction.EnteredBy Is Nothing) Then
				If (x_externaltransaction.EnteredBy = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, x_externaltransaction.EnteredBy)
				End If
			End If
			If Not (x_externaltransaction.EnteredOn Is Nothing) Then
				If x_externaltransaction.EnteredOn = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("EnteredOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("EnteredOn"), DbType.DateTime, x_externaltransaction.EnteredOn)
				End If
			End If
			If Not (x_externaltransaction.Remarks Is Nothing) Then
				database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, x_externaltransaction.Remarks)
			End If
			If Not (x_externaltransaction.AcceptedBy Is Nothing) Then
				If (x_externaltransaction.AcceptedBy = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("AcceptedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("AcceptedBy"), DbType.Int32, x_externaltransaction.AcceptedBy)
				End If
			End If
			If Not (x_externaltransaction.TransactionId Is Nothing) Then
				If (x_externaltransaction.TransactionId = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionId"), DbType.Int32, x_externaltransaction.TransactionId)
				End If
			End If
			If Not (x_externaltransaction.TransactionDate Is Nothing) Then
				If x_externaltransaction.TransactionDate = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionDate"), DbType.DateTime, x_externaltransaction.TransactionDate)
				End If
			End If
			If Not (x_externaltransaction.Source Is Nothing) Then
				If (x_externaltransaction.Source = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("Source"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("Source"), DbType.Int32, x_externaltransaction.Source)
				End If
			End If
			If Not (x_externaltransaction.CreatedBy Is Nothing) Then
				If (x_externaltransaction.CreatedBy = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, x_externaltransaction.CreatedBy)
				End If
			End If
			If Not (x_externaltransaction.CreatedOn Is Nothing) Then
				If x_externaltransaction.CreatedOn = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_externaltransaction.CreatedOn)
				End If
			End If
			If Not (x_externaltransaction.LastModifiedBy Is Nothing) Then
				If (x_externaltransaction.LastModifiedBy = Int32.MinValue) Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_externaltransaction.LastModifiedBy)
				End If
			End If
			If Not (x_externaltransaction.LastModifiedOn Is Nothing) Then
				If x_externaltransaction.LastModifiedOn = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_externaltransaction.LastModifiedOn)
				End If
			End If
			If (String.IsNullOrEmpty(criteria)) Then
				database.AddInParameter(cmd, database.BuildParameterName("ExternalTransactionId"), DbType.Int32, x_externaltransaction.ExternalTransactionId)
			End If

			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(cmd)
				Else
					Return database.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If

			End Try
		End Function
#End Region

#Region "Delete Method"

		''' <summary>
		''' This method is used to delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be deleted.</param>
		Public Shared Function Delete(ByVal x_externaltransaction As x_ExternalTransaction) As Integer
			Return Delete(x_externaltransaction, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method is used to delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be deleted.</param>
		''' <param name="transaction">DbTransaction object.</param>
		Public Shared Function Delete(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_externaltransaction, Nothing, transaction, String.Empty)
		End Function


		''' <summary>
		''' This method is used to delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be deleted.</param>
		''' <param name="transaction">DbTransaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Delete(ByVal x_externaltransaction As x_ExternalTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_externaltransaction, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Overloaded method Delete(ByVal criteria As String ) is used to Delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="criteria">criteria to be applied</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Overloaded method Delete(ByVal criteria As String ) is used to Delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="criteria">criteria to be applied</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Overloaded method Delete(ByVal criteria As String ) is used to Delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="criteria">criteria to be applied</param>
		''' <param name="transaction">DbTransaction object.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' This overloaded method is used to delete x_externaltransaction object from the database.
		''' </summary>
		''' <param name="x_externaltransaction">Object of type x_ExternalTransaction to be deleted.</param>
		''' <param name="criteria">criteria to be applied.</param>
		''' <param name="transaction">DbTransaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Delete(ByVal x_externaltransaction As x_ExternalTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim database As Database
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim strBuilder As StringBuilder = New StringBuilder()
			strBuilder.AppendFormat("delete from x_ExternalTransaction")
			If (String.IsNullOrEmpty(criteria)) Then
				strBuilder.AppendFormat(" where ExternalTransactionId =  {0}", database.BuildParameterName("ExternalTransactionId"))
			Else
				strBuilder.AppendFormat(" where {0}", criteria)
			End If


			cmd = database.GetSqlStringCommand(strBuilder.ToString())
			If (String.IsNullOrEmpty(criteria)) Then
				database.AddInParameter(cmd, database.BuildParameterName("ExternalTransactionId"), DbType.Int32, x_externaltransaction.ExternalTransactionId)
			End If


			Try
				If transaction Is Nothing Then
					Return database.ExecuteNonQuery(cmd)
				Else
					Return database.ExecuteNonQuery(cmd, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
					cmd.Connection.Close()
				End If
			End Try
		End Function

#End Region

#Region "Retrieve Method"

		''' <summary>
		''' This method is used to retrieve x_externaltransaction objects from the database.
		''' </summary>
		''' <param name="criteria">criteria to be applied.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ExternalTransaction)
			Dim database As Database
			Dim reader As DbDataReader
			Dim sql As String = "select * from x_ExternalTransaction"
			If Not String.IsNullOrEmpty(criteria) Then
				sql = sql & " where " & criteria
			End If
			If (String.IsNullOrEmpty(connectionStringName)) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			reader = Nothing
			Try
				reader = CType(database.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(reader)
			Catch ex As Exception
				Throw ex
			Finally
				If (Not reader Is Nothing) AndAlso (Not reader.IsClosed) Then
					reader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' This method is used to retrieve all x_externaltransaction objects from the database.
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_ExternalTransaction)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' This method is used to retrieve x_externaltransaction objects from the database.
		''' </summary>
		''' <param name="criteria">criteria to be applied.</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ExternalTransaction)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' This method is used to retrieve a x_externaltransaction object by its key.
		''' </summary>
		''' <param name="externaltransactionid">Key of the x_ExternalTransaction object.</param>
		''' <param name="connectionStringName">This module is used for making connection to the related database.</param>
		Public Shared Function RetrieveByKey(ByVal externaltransactionid As Integer, ByVal connectionStringName As String) As x_ExternalTransaction
			Dim x_externaltransactionList As List(Of x_ExternalTransaction) = Retrieve(String.Format("ExternalTransactionId = {0}", externaltransactionid), connectionStringName)
			If x_externaltransactionList.Count = 0 Then
				Return Nothing
			Else
				Return x_externaltransactionList(0)
			End If
		End Function

		''' <summary>
		''' This method is used to retrieve a x_externaltransaction object by its key.
		''' </summary>
		''' <param name="externaltransactionid">Key of the x_ExternalTransaction object.</param>
		Public Shared Function RetrieveByKey(ByVal externaltransactionid As Integer) As x_ExternalTransaction
			Return RetrieveByKey(externaltransactionid, String.Empty)
		End Function

		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ExternalTransaction)
			Dim x_externaltransaction As x_ExternalTransaction
			Dim x_externaltransactionList As List(Of x_ExternalTransaction) = New List(Of x_ExternalTransaction)()
			While dataReader.Read()
				x_externaltransaction = New x_ExternalTransaction()
				If Not IsDBNull(dataReader("ExternalTransactionId")) Then
					x_externaltransaction.ExternalTransactionId = CInt(dataReader("ExternalTransactionId"))
				End If
				If Not IsDBNull(dataReader("OrgElementId")) Then
					x_externaltransaction.OrgElementId = CInt(dataReader("OrgElementId"))
				End If
				If Not IsDBNull(dataReader("AccountHeadId")) Then
					x_externaltransaction.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If Not IsDBNull(dataReader("AccountId")) Then
					x_externaltransaction.AccountId = CInt(dataReader("AccountId"))
				End If
				If Not IsDBNull(dataReader("TransactionType")) Then
					x_externaltransaction.TransactionType = CBool(dataReader("TransactionType"))
				End If
				If Not IsDBNull(dataReader("TransactionAmount")) Then
					x_externaltransaction.TransactionAmount = CDec(dataReader("TransactionAmount"))
				End If
				If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then
					x_externaltransaction.ModeOfTransactionCode = CInt(dataReader("ModeOfTransactionCode"))
				End If
				If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
					x_externaltransaction.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
				End If
				If Not IsDBNull(dataReader("EnteredBy")) Then
					x_externaltransaction.EnteredBy = CInt(dataReader("EnteredBy"))
				End If
				If Not IsDBNull(dataReader("EnteredOn")) Then
					x_externaltransaction.EnteredOn = CDate(dataReader("EnteredOn"))
				End If
				If Not IsDBNull(dataReader("Remarks")) Then
					x_externaltransaction.Remarks = CStr(dataReader("Remarks"))
				End If
				If Not IsDBNull(dataReader("AcceptedBy")) Then
					x_externaltransaction.AcceptedBy = CInt(dataReader("AcceptedBy"))
				End If
				If Not IsDBNull(dataReader("TransactionId")) Then
					x_externaltransaction.TransactionId = CInt(dataReader("TransactionId"))
				End If
				If Not IsDBNull(dataReader("TransactionDate")) Then
					x_externaltransaction.TransactionDate = CDate(dataReader("TransactionDate"))
				End If
				If Not IsDBNull(dataReader("Source")) Then
					x_externaltransaction.Source = CInt(dataReader("Source"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					x_externaltransaction.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					x_externaltransaction.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifiedBy")) Then
					x_externaltransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					x_externaltransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				x_externaltransactionList.Add(x_externaltransaction)
			End While
			Return x_externaltransactionList
		End Function

#End Region


#Region "ToListOfObjects Function"


		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ExternalTransaction)
			If dt.Rows.Count = 0 Then
				Return Nothing
			Else
				Dim x_externaltransactionList As List(Of x_ExternalTransaction) = New List(Of x_ExternalTransaction)()
				Dim dr As DataRow
				Dim i As Integer
				Dim x_externaltransaction = New x_ExternalTransaction()
				Dim props = x_externaltransaction.GetType().GetProperties()
				For i = 0 To dt.Rows.Count - 1 Step +1
					dr = dt.Rows(i)
					x_externaltransaction = New x_ExternalTransaction()
					For Each pinfo As System.Reflection.PropertyInfo In props
						If dr(pinfo.Name) Is DBNull.Value Then
							pinfo.SetValue(x_externaltransaction, Nothing, Nothing)
						Else
							pinfo.SetValue(x_externaltransaction, dr(pinfo.Name), Nothing)
						End If
					Next
					x_externaltransactionList.Add(x_externaltransaction)
				Next
				x_externaltransaction = Nothing
				props = Nothing
				Return x_externaltransactionList
			End If
		End Function
#End Region

#Region "ToDataTable Function"

		Public Shared Function ToDataTable(ByVal x_externaltransactionList As List(Of x_ExternalTransaction)) As DataTable
			If x_externaltransactionList.Count = 0 Then
				Return Nothing
			Else
				Dim props = x_externaltransactionList(0).GetType().GetProperties()
				Dim dt As DataTable = New DataTable()
				Dim dr As DataRow

				Dim i As Integer = 0
				Do While i < props.Length
					Dim pinfo As System.Reflection.PropertyInfo = props(i)
					If pinfo.PropertyType.IsGenericType Then
						dt.Columns.Add(New DataColumn(pinfo.Name, Type.GetType(pinfo.PropertyType.ToString().Substring(pinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
					Else
						dt.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
					End If
					i = i + 1
				Loop

				i = 0
				Do While i < x_externaltransactionList.Count
					Dim inObject = x_externaltransactionList(i)
					dr = dt.NewRow()
					For Each pinfo As System.Reflection.PropertyInfo In props
						If (pinfo.GetValue(inObject, Nothing) Is Nothing) Then
							dr(pinfo.Name) = DBNull.Value
						Else
							dr(pinfo.Name) = pinfo.GetValue(inObject, Nothing)
						End If
					Next
					dt.Rows.Add(dr)
					i = i + 1
				Loop
				dr = Nothing
				props = Nothing
				Return dt
			End If
		End Function

#End Region

#End Region

	End Class
#End Region
End Namespace
