#Region " Namespaces "

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
#End Region

' ReSharper disable CheckNamespace

Namespace DataAccessLayer
#Region " x_ChestCashierLedgerDalc Class "

    Public Class x_ChestCashierLedgerDalc
        #Region " Insert Functions "
		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger)
			Insert(x_chestcashierledger, Nothing, String.Empty, 0)
        End Sub
		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal connectionStringName As String)
            Insert(x_chestcashierledger, Nothing, connectionStringName, 0)
        End Sub

		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="ChestCashierLedgerId">Receives the identity of the inserted record.</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByRef ChestCashierLedgerId As Int32)
			Insert(x_chestcashierledger, Nothing, String.Empty, ChestCashierLedgerId)
		End Sub

		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
        ''' <param name="ChestCashierLedgerId">Receives the identity of the inserted record.</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal connectionStringName As String, ByRef ChestCashierLedgerId As Int32)
			Insert(x_chestcashierledger, Nothing, connectionStringName, ChestCashierLedgerId)
		End Sub

		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction, ByRef ChestCashierLedgerId As Int32)
			Insert(x_chestcashierledger, transaction, string.Empty,ChestCashierLedgerId)
		End Sub
		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim ChestCashierLedgerId as Int32
			Insert (x_chestcashierledger,transaction, connectionStringName,ChestCashierLedgerId)
		End Sub

		''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
		Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction)
			Insert(x_chestcashierledger, transaction, String.Empty, 0)
		End Sub

        ''' <summary >
        ''' Inserts a record into the x_ChestCashierLedger table.
        ''' </summary>
        ''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
        Public Overloads Shared Sub Insert(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChestCashierLedgerId As Int32)
			Dim database As Database
			If string.IsNullOrEmpty(connectionStringName ) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
			Dim objValue As Object
			Dim sql As StringBuilder = new StringBuilder

			sql.Append("insert into x_ChestCashierLedger(")
			sql.Append("[OrgElementId], [CashierId], [TransactionNumber], [TransactionDate], [TransactionType], [TransactionAmount], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [AccountHeadId], [accountId]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", database.BuildParameterName("OrgElementId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("CashierId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionNumber"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionDate"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionType"))
			sql.AppendFormat(", {0}", database.BuildParameterName("TransactionAmount"))
			sql.AppendFormat(", {0}", database.BuildParameterName("EnteredBy"))
			sql.AppendFormat(", {0}", database.BuildParameterName("PassedBy"))
			sql.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			sql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sql.AppendFormat(", {0}", database.BuildParameterName("AccountHeadId"))
			sql.AppendFormat(", {0}", database.BuildParameterName("accountId"))
			sql.Append(")")
            sql.Append(" select scope_identity()")

			cmd = database.GetSqlStringCommand(sql.ToString())

			If x_chestcashierledger.OrgElementId isnot Nothing Then
				objValue = x_chestcashierledger.OrgElementId
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, objValue)

			If x_chestcashierledger.CashierId isnot Nothing Then
				objValue = x_chestcashierledger.CashierId
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("CashierId"), DbType.Int32, objValue)

			If x_chestcashierledger.TransactionNumber isnot Nothing Then
				objValue = x_chestcashierledger.TransactionNumber
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("TransactionNumber"), DbType.Int32, objValue)

			If x_chestcashierledger.TransactionDate isnot Nothing AndAlso x_chestcashierledger.TransactionDate.Value <> DateTime.MinValue Then
				objValue = x_chestcashierledger.TransactionDate
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("TransactionDate"), DbType.DateTime, objValue)

			If x_chestcashierledger.TransactionType isnot Nothing Then
				objValue = x_chestcashierledger.TransactionType
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Boolean, objValue)

			If x_chestcashierledger.TransactionAmount isnot Nothing Then
				objValue = x_chestcashierledger.TransactionAmount
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, objValue)

			If x_chestcashierledger.EnteredBy isnot Nothing Then
				objValue = x_chestcashierledger.EnteredBy
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, objValue)

			If x_chestcashierledger.PassedBy isnot Nothing Then
				objValue = x_chestcashierledger.PassedBy
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("PassedBy"), DbType.Int32, objValue)

			If x_chestcashierledger.CreatedBy isnot Nothing Then
				objValue = x_chestcashierledger.CreatedBy
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

			If x_chestcashierledger.CreatedOn isnot Nothing AndAlso x_chestcashierledger.CreatedOn.Value <> DateTime.MinValue Then
				objValue = x_chestcashierledger.CreatedOn
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

			If x_chestcashierledger.LastModifiedBy isnot Nothing Then
				objValue = x_chestcashierledger.LastModifiedBy
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

			If x_chestcashierledger.LastModifiedOn isnot Nothing AndAlso x_chestcashierledger.LastModifiedOn.Value <> DateTime.MinValue Then
				objValue = x_chestcashierledger.LastModifiedOn
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

			If x_chestcashierledger.AccountHeadId isnot Nothing Then
				objValue = x_chestcashierledger.AccountHeadId
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, objValue)

			If x_chestcashierledger.accountId isnot Nothing Then
				objValue = x_chestcashierledger.accountId
			Else
				objValue = DBNull.Value
			End If

			database.AddInParameter(cmd, database.BuildParameterName("accountId"), DbType.Int32, objValue)


			Try
                If transaction Is Nothing Then
                    ChestCashierLedgerId = CType(database.ExecuteScalar(cmd), Int32)
                Else
                    ChestCashierLedgerId = CType(database.ExecuteScalar(cmd, transaction), Int32)
                End If

			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then

					If (cmd.Connection IsNot Nothing) Then
						If (cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
					End If

				End If
			End Try

		End Sub

        #End Region

        #Region " Update Functions "
		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
		Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger) As Int32
			Dim rowsAffected as Int32
			rowsAffected = Update(x_chestcashierledger, Nothing, Nothing, String.Empty)
			Update = rowsAffected
		End Function
		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction) As Int32
            Dim intResult As Int32
            intResult = Update(x_chestcashierledger, Nothing, transaction, String.Empty)
            Update = intResult
        End Function
		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
        Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim intResult As Int32
            intResult = Update(x_chestcashierledger, Nothing, transaction, connectionStringName)
            Update = intResult
        End Function
		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="criteria">The criteria for record(s) to be updated.  The criteria should be in relation to x_ChestCashierLedger table.</param>
		Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal criteria As String ) As Int32
			Dim rowsAffected as Int32
			rowsAffected = Update(x_chestcashierledger, criteria, Nothing, string.Empty)
			Update = rowsAffected
		End Function
		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="criteria">The criteria for record(s) to be updated.  The criteria should be in relation to x_ChestCashierLedger table.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Dim rowsAffected as Int32
			rowsAffected = Update(x_chestcashierledger, criteria, Nothing, connectionStringName)
			Update = rowsAffected
        End Function
		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="criteria">The criteria for record(s) to be updated.  The criteria should be in relation to x_ChestCashierLedger table.</param>
        ''' <param name="transaction">Transaction object.</param>
		Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
		    Dim rowsAffected as Int32
		    rowsAffected = Update(x_chestcashierledger, criteria, transaction, string.Empty)
			Update = rowsAffected
		End Function

		''' <summary >
        ''' Updates a record in the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="x_chestcashierledger">A x_ChestCashierLedger object.</param>
        ''' <param name="criteria">The criteria for record(s) to be updated.  The criteria should be in relation to x_ChestCashierLedger table.</param>
		''' <param name="transaction">A Transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Function Update(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal criteria As String , ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim database As Database

			If string.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sql as StringBuilder = new StringBuilder()

			If x_chestcashierledger.OrgElementId isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("OrgElementId = {0}",database.BuildParameterName("OrgElementId"))
			End If

			If x_chestcashierledger.CashierId isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("CashierId = {0}",database.BuildParameterName("CashierId"))
			End If

			If x_chestcashierledger.TransactionNumber isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("TransactionNumber = {0}",database.BuildParameterName("TransactionNumber"))
			End If

			If x_chestcashierledger.TransactionDate isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("TransactionDate = {0}",database.BuildParameterName("TransactionDate"))
			End If

			If x_chestcashierledger.TransactionType isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("TransactionType = {0}",database.BuildParameterName("TransactionType"))
			End If

			If x_chestcashierledger.TransactionAmount isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("TransactionAmount = {0}",database.BuildParameterName("TransactionAmount"))
			End If

			If x_chestcashierledger.EnteredBy isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("EnteredBy = {0}",database.BuildParameterName("EnteredBy"))
			End If

			If x_chestcashierledger.PassedBy isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("PassedBy = {0}",database.BuildParameterName("PassedBy"))
			End If

			If x_chestcashierledger.CreatedBy isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("CreatedBy = {0}",database.BuildParameterName("CreatedBy"))
			End If

			If x_chestcashierledger.CreatedOn isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("CreatedOn = {0}",database.BuildParameterName("CreatedOn"))
			End If

			If x_chestcashierledger.LastModifiedBy isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("LastModifiedBy = {0}",database.BuildParameterName("LastModifiedBy"))
			End If

			If x_chestcashierledger.LastModifiedOn isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("LastModifiedOn = {0}",database.BuildParameterName("LastModifiedOn"))
			End If

			If x_chestcashierledger.AccountHeadId isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("AccountHeadId = {0}",database.BuildParameterName("AccountHeadId"))
			End If

			If x_chestcashierledger.accountId isnot Nothing Then
				If Not string.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
				sql.AppendFormat("accountId = {0}",database.BuildParameterName("accountId"))
			End If


			If sql.Length = 0 Then
				Return 0
			End If

			If string.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  ChestCashierLedgerId = {0}", database.BuildParameterName("ChestCashierLedgerId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			sql.Insert(0, "update x_ChestCashierLedger set ")
			cmd = database.GetSqlStringCommand(sql.ToString())

			If x_chestcashierledger.OrgElementId isnot Nothing Then

				If x_chestcashierledger.OrgElementId = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32,x_chestcashierledger.OrgElementId)
				End If

			End If

			If x_chestcashierledger.CashierId isnot Nothing Then

				If x_chestcashierledger.CashierId = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CashierId"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CashierId"), DbType.Int32,x_chestcashierledger.CashierId)
				End If

			End If

			If x_chestcashierledger.TransactionNumber isnot Nothing Then

				If x_chestcashierledger.TransactionNumber = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionNumber"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionNumber"), DbType.Int32,x_chestcashierledger.TransactionNumber)
				End If

			End If

			If x_chestcashierledger.TransactionDate isnot Nothing Then

				If x_chestcashierledger.TransactionDate = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionDate"), DbType.DateTime,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionDate"), DbType.DateTime,x_chestcashierledger.TransactionDate)
				End If

			End If

			If x_chestcashierledger.TransactionType isnot Nothing Then
				database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Boolean, x_chestcashierledger.TransactionType)
			End If

			If x_chestcashierledger.TransactionAmount isnot Nothing Then

				If x_chestcashierledger.TransactionAmount = Decimal.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal,x_chestcashierledger.TransactionAmount)
				End If

			End If

			If x_chestcashierledger.EnteredBy isnot Nothing Then

				If x_chestcashierledger.EnteredBy = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32,x_chestcashierledger.EnteredBy)
				End If

			End If

			If x_chestcashierledger.PassedBy isnot Nothing Then

				If x_chestcashierledger.PassedBy = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("PassedBy"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("PassedBy"), DbType.Int32,x_chestcashierledger.PassedBy)
				End If

			End If

			If x_chestcashierledger.CreatedBy isnot Nothing Then

				If x_chestcashierledger.CreatedBy = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32,x_chestcashierledger.CreatedBy)
				End If

			End If

			If x_chestcashierledger.CreatedOn isnot Nothing Then

				If x_chestcashierledger.CreatedOn = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime,x_chestcashierledger.CreatedOn)
				End If

			End If

			If x_chestcashierledger.LastModifiedBy isnot Nothing Then

				If x_chestcashierledger.LastModifiedBy = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32,x_chestcashierledger.LastModifiedBy)
				End If

			End If

			If x_chestcashierledger.LastModifiedOn isnot Nothing Then

				If x_chestcashierledger.LastModifiedOn = DateTime.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime,x_chestcashierledger.LastModifiedOn)
				End If

			End If

			If x_chestcashierledger.AccountHeadId isnot Nothing Then

				If x_chestcashierledger.AccountHeadId = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32,x_chestcashierledger.AccountHeadId)
				End If

			End If

			If x_chestcashierledger.accountId isnot Nothing Then

				If x_chestcashierledger.accountId = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("accountId"), DbType.Int32,DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("accountId"), DbType.Int32,x_chestcashierledger.accountId)
				End If

			End If


			If string.IsNullOrEmpty(criteria) Then

				database.AddInParameter(cmd, database.BuildParameterName("ChestCashierLedgerId"), DbType.Int32, x_chestcashierledger.ChestCashierLedgerId)

			End If

			Try

                If transaction Is Nothing Then
                    update = database.ExecuteNonQuery(cmd)
                Else
                    update = database.ExecuteNonQuery(cmd, transaction)
                End If

			Catch ex As Exception
                Throw ex
			Finally
				If (transaction Is Nothing) Then

					If (cmd.Connection IsNot Nothing) Then
						If (cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
					End If

				End If
			End Try

		End Function

        #End Region

        #Region " Delete Functions "
		''' <summary >
        ''' Deletes a record from the x_ChestCashierLedger table by its primary key.
		''' </summary>
		''' <param name="x_chestcashierledger">x_ChestCashierLedger object.</param>
		Public Overloads Shared Function Delete(ByVal x_chestcashierledger As x_ChestCashierLedger) As Int32
			Dim rowsAffected as Int32
            rowsAffected = Delete(x_chestcashierledger, Nothing, Nothing, string.Empty)
			Delete = rowsAffected
		End Function
		''' <summary >
        ''' Deletes a record from the x_ChestCashierLedger table by its primary key.
		''' </summary>
		''' <param name="x_chestcashierledger">x_ChestCashierLedger object.</param>
		''' <param name="transaction">Transaction object.</param>
		Public Overloads Shared Function Delete(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction) As Int32
			Dim rowsAffected as Int32
            rowsAffected = Delete(x_chestcashierledger, Nothing, transaction, string.Empty)
			Delete = rowsAffected
        End Function

		''' <summary >
        ''' Deletes a record from the x_ChestCashierLedger table by its primary key.
		''' </summary>
		''' <param name="x_chestcashierledger">x_ChestCashierLedger object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Function Delete(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim rowsAffected As Int32
            rowsAffected = Delete(x_chestcashierledger, Nothing, transaction, connectionStringName)
            Delete = rowsAffected
        End Function
		''' <summary >
        ''' Deletes record(s) from the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="criteria">The criteria for record(s) to be deleted.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String ) As Int32
			Dim rowsAffected as Int32
			rowsAffected = Delete(nothing, criteria, Nothing, string.Empty)
			Delete = rowsAffected
        End Function
		''' <summary >
        ''' Deletes record(s) from the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="criteria">The criteria for record(s) to be deleted.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Function Delete(ByVal criteria as String, ByVal connectionStringName as String) As Int32
			Dim rowsAffected as Int32
			rowsAffected = Delete(nothing, criteria, Nothing, connectionStringName)
			Delete = rowsAffected
		End Function
		''' <summary >
        ''' Deletes record(s) from the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="criteria">The criteria for record(s) to be deleted.</param>
        ''' <param name="transaction">Transaction object.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction as DbTransaction) As Int32
			Dim rowsAffected as Int32
			rowsAffected = Delete(nothing, criteria, transaction, string.Empty)
			Delete = rowsAffected
        End Function

		''' <summary >
        ''' Deletes record(s) from the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="x_chestcashierledger">x_ChestCashierLedger object. </param>
		''' <param name="criteria">The criteria for record(s) to be deleted.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads Shared Function Delete(ByVal x_chestcashierledger As x_ChestCashierLedger, ByVal criteria as String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) As Int32

			Dim database As Database

			If string.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
            Dim sql as StringBuilder = new StringBuilder()
			sql.AppendFormat("delete from x_ChestCashierLedger")
			If string.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where ChestCashierLedgerId =  {0}",database.BuildParameterName("ChestCashierLedgerId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			cmd = database.GetSqlStringCommand(sql.ToString())
			If string.IsNullOrEmpty(criteria) Then

				database.AddInParameter(cmd, database.BuildParameterName("ChestCashierLedgerId"), DbType.Int32, x_chestcashierledger.ChestCashierLedgerId)

			End If
			Try

                If transaction Is Nothing Then
                    delete = database.ExecuteNonQuery(cmd)
                Else
                    delete = database.ExecuteNonQuery(cmd, transaction)
                End If
			Catch ex As Exception
                Throw ex
			Finally
				If (transaction Is Nothing) Then

					If (cmd.Connection IsNot Nothing) Then
						If (cmd.Connection.State = ConnectionState.Open) Then
							cmd.Connection.Close()
						End If
					End If

				End If
			End Try

        End Function

        #End Region

        #Region " Select Functions "

		''' <summary >
        ''' Selects records from the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="criteria">The criteria for record(s) to be selected.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
        Public Overloads Shared Function Retrieve(ByVal criteria As String , ByVal connectionStringName as String ) As List(Of x_ChestCashierLedger)

            Dim sql As String = "select * from x_ChestCashierLedger"

            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " & criteria
            End If
			Dim database As Database 

			If string.IsNullOrEmpty(connectionStringName)Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim reader As DbDataReader = Nothing
            Try
				reader = database.ExecuteReader(CommandType.Text, sql.ToString)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally

                If Not reader Is Nothing AndAlso Not reader.IsClosed Then
                    reader.Close()
                End If
			End Try
        End Function

		''' <summary >
        ''' Selects all records from the x_ChestCashierLedger table.
		''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of x_ChestCashierLedger)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary >
        ''' Selects records from the x_ChestCashierLedger table.
        ''' </summary>
        ''' <param name="criteria">The criteria for record(s) to be selected.</param>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChestCashierLedger)
            Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary >
        ''' Selects a single record from the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="chestcashierledgerid">The key of the x_ChestCashierLedger record.</param>
        ''' <param name="connectionStringName">Name of the connection string which is to be read from config file</param>
		Public Overloads shared Function RetrieveByKey(ByVal chestcashierledgerid As integer, ByVal connectionStringName as String) As x_ChestCashierLedger
			Dim x_chestcashierledgerList As List(Of x_ChestCashierLedger)
			Dim x_chestcashierledger As x_ChestCashierLedger

			x_chestcashierledgerList = Retrieve (string.Format("ChestCashierLedgerId = {0}", chestcashierledgerid), connectionStringName)

			If x_chestcashierledgerList.Count = 0 Then
				x_chestcashierledger =  nothing
			Else
				x_chestcashierledger = x_chestcashierledgerList(0)
			End If

			return x_chestcashierledger

		End Function

		''' <summary >
        ''' Selects a single record from the x_ChestCashierLedger table.
		''' </summary>
		''' <param name="chestcashierledgerid">The key of the x_ChestCashierLedger record.</param>
        Public Overloads Shared Function RetrieveByKey(ByVal chestcashierledgerid As Integer) As x_ChestCashierLedger
            Return RetrieveByKey(chestcashierledgerid, String.Empty)
        End Function

        #End Region

        #Region " BuildList Functions "

		''' <summary >
        ''' Builds a List of x_ChestCashierLedger objects from the x_ChestCashierLedger table.
		''' </summary>
        ''' <param name="dataReader">.NET DbDataReader which contains records from x_ChestCashierLedger. </param>
		private shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ChestCashierLedger)
			Dim x_chestcashierledgerList As List(Of x_ChestCashierLedger) = new List(Of x_ChestCashierLedger)

			Do While dataReader.Read()
				Dim x_chestcashierledger As New x_ChestCashierLedger

				If not Convert.IsDBNull(dataReader("ChestCashierLedgerId")) Then
					x_chestcashierledger.ChestCashierLedgerId = CType(dataReader("ChestCashierLedgerId"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("OrgElementId")) Then
					x_chestcashierledger.OrgElementId = CType(dataReader("OrgElementId"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("CashierId")) Then
					x_chestcashierledger.CashierId = CType(dataReader("CashierId"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("TransactionNumber")) Then
					x_chestcashierledger.TransactionNumber = CType(dataReader("TransactionNumber"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("TransactionDate")) Then
					x_chestcashierledger.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
				End If

				If not Convert.IsDBNull(dataReader("TransactionType")) Then
                    x_chestcashierledger.TransactionType = CType(dataReader("TransactionType"), Boolean)
				End If

				If not Convert.IsDBNull(dataReader("TransactionAmount")) Then
					x_chestcashierledger.TransactionAmount = CType(dataReader("TransactionAmount"), Decimal)
				End If

				If not Convert.IsDBNull(dataReader("EnteredBy")) Then
					x_chestcashierledger.EnteredBy = CType(dataReader("EnteredBy"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("PassedBy")) Then
					x_chestcashierledger.PassedBy = CType(dataReader("PassedBy"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("CreatedBy")) Then
					x_chestcashierledger.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("CreatedOn")) Then
					x_chestcashierledger.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If

				If not Convert.IsDBNull(dataReader("LastModifiedBy")) Then
					x_chestcashierledger.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("LastModifiedOn")) Then
					x_chestcashierledger.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				If not Convert.IsDBNull(dataReader("AccountHeadId")) Then
					x_chestcashierledger.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
				End If

				If not Convert.IsDBNull(dataReader("accountId")) Then
					x_chestcashierledger.accountId = CType(dataReader("accountId"), Int32)
				End If


				x_chestcashierledgerList.Add(x_chestcashierledger)
			Loop

			BuildList = x_chestcashierledgerList

		End Function

        #End Region

        #Region "Conversion Functions"

		''' <summary >
        ''' Builds a x_ChestCashierLedger List from the x_ChestCashierLedger DataTable.
		''' </summary>
		''' <param name="dt">. DataTable containing x_ChestCashierLedger objects.</param>
		public shared Function ToListOfObjects(Dt as DataTable ) as List(Of x_ChestCashierLedger)
			If Dt.Rows.Count = 0 Then Return Nothing

			Dim row as DataRow
			Dim x_chestcashierledgerList as List(Of x_ChestCashierLedger) = new List(Of x_ChestCashierLedger)
			Dim x_chestcashierledger as x_ChestCashierLedger
			Dim properties as PropertyInfo()
			x_chestcashierledger = new x_ChestCashierLedger
			properties = x_chestcashierledger.GetType().GetProperties()
			For i as Integer = 0 to Dt.Rows.Count - 1
				row = Dt.Rows(i)
                x_chestcashierledger = New x_ChestCashierLedger

				For each [property] as PropertyInfo in properties
					If (row([property].Name) Is DBNull.Value) Then
						[property].SetValue(x_chestcashierledger, Nothing, Nothing)
					Else
						[property].SetValue(x_chestcashierledger, row([property].Name), Nothing)
					End If
				Next

				x_chestcashierledgerList.Add(x_chestcashierledger)
			Next

			x_chestcashierledger = Nothing
			properties = Nothing
			return x_chestcashierledgerList

		End Function

		''' <summary >
		''' Builds a x_ChestCashierLedger DataTable from a x_ChestCashierLedger List.
		''' </summary>
		''' <param name="x_chestcashierledgerList">. List(of x_ChestCashierLedger) containing x_ChestCashierLedger objects.</param>
		public shared Function ToDataTable(x_chestcashierledgerList as List(Of x_ChestCashierLedger)) as DataTable
			If x_chestcashierledgerList.Count = 0 Then Return Nothing

			Dim properties as PropertyInfo() = x_chestcashierledgerList(0).GetType().GetProperties()
			Dim dt as DataTable = new DataTable()
            Dim i As Integer

			For i = 0 to properties.Length - 1
				Dim [property] As PropertyInfo = properties(i)
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), false, true)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
			Next

			Dim row as DataRow
			Dim x_chestcashierledger as x_ChestCashierLedger
			For i = 0 to x_chestcashierledgerList.Count - 1
				x_chestcashierledger = x_chestcashierledgerList(i)
				row = dt.NewRow()

				For Each [property] As PropertyInfo In properties
					If([property].GetValue(x_chestcashierledger, Nothing) Is Nothing) then
						row([property].Name) = DBNull.Value
					Else
						row([property].Name) = [property].GetValue(x_chestcashierledger, Nothing)
					End If
				Next

				dt.Rows.Add(row)
			Next

			row = Nothing
			properties = Nothing

			return dt

		End Function

        #End Region

    End Class

#End Region

End Namespace
