#Region "Namespaces"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer


''' <summary> 
''' The data access class for c_SubAccountRepaymentSchedule
''' </summary> 
Public Class c_SubAccountRepaymentScheduleDalc
	#Region "Insert Methods"

    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table. 
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
	Public Shared Sub Insert(c_subaccountrepaymentschedule As c_SubAccountRepaymentSchedule)
		Dim identityVal As Integer = 0

		Insert(c_subaccountrepaymentschedule, Nothing, String.Empty, identityVal)
	End Sub

    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table.
    ''' A connection string name can be specified.
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, connectionStringName As String)
		Dim identityVal As Integer = 0

		Insert(c_subaccountrepaymentschedule, Nothing, connectionStringName, identityVal)
	End Sub
    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table.
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="SubAccountRepaymentScheduleId">Out parameter that returns ID of the row that was inserted.</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, ByRef SubAccountRepaymentScheduleId As Integer)

		Insert(c_subaccountrepaymentschedule, Nothing, String.Empty, SubAccountRepaymentScheduleId)
	End Sub
	
	''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table.
    ''' A connection string name can be specified.
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="SubAccountRepaymentScheduleId">Out parameter that returns ID of the row that was inserted.</param>
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, connectionStringName As String, ByRef SubAccountRepaymentScheduleId As Integer)

		Insert(c_subaccountrepaymentschedule, Nothing, connectionStringName, SubAccountRepaymentScheduleId)
	End Sub

    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table. 
    ''' A transaction is passed in and the insert becomes a part of that transaction
    ''' </summary> 
    ''' <param name="transaction">Database Transaction to which this insert becomes a part of</param> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="SubAccountRepaymentScheduleId">Out parameter that returns ID of the row that was inserted.</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction, ByRef SubAccountRepaymentScheduleId As Integer)

		Insert(c_subaccountrepaymentschedule, transaction, String.Empty, SubAccountRepaymentScheduleId)
	End Sub

    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table.
    ''' A connection string name can be specified.
    ''' A transaction is passed in and the insert becomes a part of that transaction
    ''' </summary> 
    ''' <param name="transaction">Database Transaction to which this insert becomes a part of</param> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction, connectionStringName As String)
		Dim identityVal As Integer = 0

		Insert(c_subaccountrepaymentschedule, transaction, connectionStringName, identityVal)
	End Sub

    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table.
    ''' A transaction is passed in and the insert becomes a part of that transaction
    ''' </summary> 
    ''' <param name="transaction">Database Transaction to which this insert becomes a part of</param> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction)
		Dim identityVal As Integer = 0

		Insert(c_subaccountrepaymentschedule, transaction, String.Empty, identityVal)
    End Sub

    ''' <summary> 
    ''' This method inserts a record into the c_SubAccountRepaymentSchedule table.
    ''' A connection string name can be specified.
    ''' A transaction is passed in and the insert becomes a part of that transaction
    ''' </summary> 
    ''' <param name="transaction">Database Transaction to which this insert becomes a part of</param> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
    ''' <param name="SubAccountRepaymentScheduleId">Out parameter that returns ID of the row that was inserted.</param>
	Public Shared Sub Insert(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction, connectionStringName As String, ByRef SubAccountRepaymentScheduleId As Integer)
		Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder()
        sqlCommand.Append("insert into c_SubAccountRepaymentSchedule(")

        sqlCommand.Append("[SubAccountId], [ExpectedDate], [TotalInstallments], [CurrentInstallmentNumber], [EMI], [ExpectedBalance], [InterestRate], [ExpectedInterestAmount], [PrincipalAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("SubAccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExpectedDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TotalInstallments"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CurrentInstallmentNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EMI"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExpectedBalance"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExpectedInterestAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrincipalAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        sqlCommand.Append(" select scope_identity()")

        command = db.GetSqlStringCommand(sqlCommand.ToString())
        Dim dbParameterValue As Object

        If c_subaccountrepaymentschedule.SubAccountId.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.SubAccountId
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("SubAccountId"), DbType.Int32, dbParameterValue)

        If c_subaccountrepaymentschedule.ExpectedDate.HasValue AndAlso c_subaccountrepaymentschedule.ExpectedDate.Value <> DateTime.MinValue Then
            dbParameterValue = c_subaccountrepaymentschedule.ExpectedDate
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ExpectedDate"), DbType.DateTime, dbParameterValue)

        If c_subaccountrepaymentschedule.TotalInstallments.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.TotalInstallments
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("TotalInstallments"), DbType.Int32, dbParameterValue)

        If c_subaccountrepaymentschedule.CurrentInstallmentNumber.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.CurrentInstallmentNumber
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, dbParameterValue)

        If c_subaccountrepaymentschedule.EMI.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.EMI
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("EMI"), DbType.Decimal, dbParameterValue)

        If c_subaccountrepaymentschedule.ExpectedBalance.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.ExpectedBalance
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ExpectedBalance"), DbType.Decimal, dbParameterValue)

        If c_subaccountrepaymentschedule.InterestRate.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.InterestRate
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, dbParameterValue)

        If c_subaccountrepaymentschedule.ExpectedInterestAmount.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.ExpectedInterestAmount
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, dbParameterValue)

        If c_subaccountrepaymentschedule.PrincipalAmount.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.PrincipalAmount
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, dbParameterValue)

        If c_subaccountrepaymentschedule.CreatedBy.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.CreatedBy
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParameterValue)

        If c_subaccountrepaymentschedule.CreatedOn.HasValue AndAlso c_subaccountrepaymentschedule.CreatedOn.Value <> DateTime.MinValue Then
            dbParameterValue = c_subaccountrepaymentschedule.CreatedOn
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParameterValue)

        If c_subaccountrepaymentschedule.LastModifiedBy.HasValue Then
            dbParameterValue = c_subaccountrepaymentschedule.LastModifiedBy
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParameterValue)

        If c_subaccountrepaymentschedule.LastModifiedOn.HasValue AndAlso c_subaccountrepaymentschedule.LastModifiedOn.Value <> DateTime.MinValue Then
            dbParameterValue = c_subaccountrepaymentschedule.LastModifiedOn
        Else
            dbParameterValue = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParameterValue)


        Try
            If transaction Is Nothing Then
                SubAccountRepaymentScheduleId = CInt(db.ExecuteScalar(command))
            Else
                SubAccountRepaymentScheduleId = CInt(db.ExecuteScalar(command, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Sub

    #End Region

	#Region "Update Methods"

    ''' <summary> 
    ''' This method updates a record in the c_SubAccountRepaymentSchedule table. 
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
	Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule) As Integer
		Dim rowsAffected As Integer = Update(c_subaccountrepaymentschedule, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
		Return rowsAffected
	End Function
    ''' <summary> 
    ''' This method updates a record in the c_SubAccountRepaymentSchedule table. 
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="transaction">Transaction that the update becomes party of</param> 
	Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(c_subaccountrepaymentschedule, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function
    ''' <summary> 
    ''' This method updates a record in the c_SubAccountRepaymentSchedule table. 
    ''' A connection string name can be specified. 
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="transaction">Transaction that the update becomes party of</param> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(c_subaccountrepaymentschedule, Nothing, transaction, connectionStringName)
		Return rowsAffected
    End Function

#Region "Update by criteria methods"

    ''' <summary>
    ''' This method updates records in the c_SubAccountRepaymentSchedule table based on the criteria passed 
    ''' </summary>
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param>
    ''' <param name="criteria">Specifies which records to update as well as the values to be set.Pass in "Where ..." and the update statement is prefixed before the criteria.</param> 
    Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, criteria As String) As Integer
        Dim rowsAffected As Integer = Update(c_subaccountrepaymentschedule, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method updates records in the c_SubAccountRepaymentSchedule table based on the criteria passed 
    ''' A connection string Name can be specified
    ''' </summary>
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param>
    ''' <param name="criteria">Specifies which records to update as well as the values to be set.Pass in "Where ..." and the update statement is prefixed before the criteria.</param> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, criteria As String, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Update(c_subaccountrepaymentschedule, criteria, Nothing, connectionStringName)
		Return rowsAffected
	End Function

    ''' <summary>
    ''' This method updates records in the c_SubAccountRepaymentSchedule table based on the criteria passed.
    ''' A transaction is passed in and the update becomes a part of that transaction. 
    ''' </summary>
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="criteria">Specifies which records to update as well as the values to be set.Pass in "Where ..." and the update statement is prefixed before the criteria.</param> 
    ''' <param name="transaction">Database Transaction to which this update becomes a part of</param>
	Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, criteria As String, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Update(c_subaccountrepaymentschedule, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

    ''' <summary>
    ''' This method updates records in the c_SubAccountRepaymentSchedule table based on the criteria passed.
    ''' A connection string name can be specified. A transaction is passed in and the update becomes part of the transaction.
    ''' </summary>
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="criteria">Specifies which records to update as well as the values to be set.Pass in "Where ..." and the update statement is prefixed before the criteria.</param>
    ''' <param name="transaction">Database Transaction to which this update becomes a part of</param>
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Function Update(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = 0
		Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand
        Dim sqlCommand As New StringBuilder()

        If c_subaccountrepaymentschedule.SubAccountId.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SubAccountId = {0}", db.BuildParameterName("SubAccountId"))
        End If
        If c_subaccountrepaymentschedule.ExpectedDate.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExpectedDate = {0}", db.BuildParameterName("ExpectedDate"))
        End If
        If c_subaccountrepaymentschedule.TotalInstallments.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TotalInstallments = {0}", db.BuildParameterName("TotalInstallments"))
        End If
        If c_subaccountrepaymentschedule.CurrentInstallmentNumber.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CurrentInstallmentNumber = {0}", db.BuildParameterName("CurrentInstallmentNumber"))
        End If
        If c_subaccountrepaymentschedule.EMI.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EMI = {0}", db.BuildParameterName("EMI"))
        End If
        If c_subaccountrepaymentschedule.ExpectedBalance.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExpectedBalance = {0}", db.BuildParameterName("ExpectedBalance"))
        End If
        If c_subaccountrepaymentschedule.InterestRate.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
        End If
        If c_subaccountrepaymentschedule.ExpectedInterestAmount.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExpectedInterestAmount = {0}", db.BuildParameterName("ExpectedInterestAmount"))
        End If
        If c_subaccountrepaymentschedule.PrincipalAmount.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PrincipalAmount = {0}", db.BuildParameterName("PrincipalAmount"))
        End If
        If c_subaccountrepaymentschedule.CreatedBy.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If c_subaccountrepaymentschedule.CreatedOn.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If c_subaccountrepaymentschedule.LastModifiedBy.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If c_subaccountrepaymentschedule.LastModifiedOn.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  SubAccountRepaymentScheduleId = {0}", db.BuildParameterName("SubAccountRepaymentScheduleId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand.Insert(0, "update c_SubAccountRepaymentSchedule set ")

        command = db.GetSqlStringCommand(sqlCommand.ToString())
        If c_subaccountrepaymentschedule.SubAccountId.HasValue Then
            If c_subaccountrepaymentschedule.SubAccountId.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("SubAccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("SubAccountId"), DbType.Int32, c_subaccountrepaymentschedule.SubAccountId)
            End If
        End If
        If c_subaccountrepaymentschedule.ExpectedDate.HasValue Then
			If c_subaccountrepaymentschedule.ExpectedDate.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("ExpectedDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("ExpectedDate"), DbType.DateTime, c_subaccountrepaymentschedule.ExpectedDate)
			End If
        End If
        If c_subaccountrepaymentschedule.TotalInstallments.HasValue Then
            If c_subaccountrepaymentschedule.TotalInstallments.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("TotalInstallments"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("TotalInstallments"), DbType.Int32, c_subaccountrepaymentschedule.TotalInstallments)
            End If
        End If
        If c_subaccountrepaymentschedule.CurrentInstallmentNumber.HasValue Then
            If c_subaccountrepaymentschedule.CurrentInstallmentNumber.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, c_subaccountrepaymentschedule.CurrentInstallmentNumber)
            End If
        End If
        If c_subaccountrepaymentschedule.EMI.HasValue Then
            If c_subaccountrepaymentschedule.EMI.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("EMI"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("EMI"), DbType.Decimal, c_subaccountrepaymentschedule.EMI)
            End If
        End If
        If c_subaccountrepaymentschedule.ExpectedBalance.HasValue Then
            If c_subaccountrepaymentschedule.ExpectedBalance.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("ExpectedBalance"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("ExpectedBalance"), DbType.Decimal, c_subaccountrepaymentschedule.ExpectedBalance)
            End If
        End If
        If c_subaccountrepaymentschedule.InterestRate.HasValue Then
            If c_subaccountrepaymentschedule.InterestRate.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, c_subaccountrepaymentschedule.InterestRate)
            End If
        End If
        If c_subaccountrepaymentschedule.ExpectedInterestAmount.HasValue Then
            If c_subaccountrepaymentschedule.ExpectedInterestAmount.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, c_subaccountrepaymentschedule.ExpectedInterestAmount)
            End If
        End If
        If c_subaccountrepaymentschedule.PrincipalAmount.HasValue Then
            If c_subaccountrepaymentschedule.PrincipalAmount.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, c_subaccountrepaymentschedule.PrincipalAmount)
            End If
        End If
        If c_subaccountrepaymentschedule.CreatedBy.HasValue Then
            If c_subaccountrepaymentschedule.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, c_subaccountrepaymentschedule.CreatedBy)
            End If
        End If
        If c_subaccountrepaymentschedule.CreatedOn.HasValue Then
			If c_subaccountrepaymentschedule.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_subaccountrepaymentschedule.CreatedOn)
			End If
        End If
        If c_subaccountrepaymentschedule.LastModifiedBy.HasValue Then
            If c_subaccountrepaymentschedule.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_subaccountrepaymentschedule.LastModifiedBy)
            End If
        End If
        If c_subaccountrepaymentschedule.LastModifiedOn.HasValue Then
			If c_subaccountrepaymentschedule.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_subaccountrepaymentschedule.LastModifiedOn)
			End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("SubAccountRepaymentScheduleId"), DbType.Int32, c_subaccountrepaymentschedule.SubAccountRepaymentScheduleId)
        End If

        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(command)
            Else
                rowsAffected = db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

        Return rowsAffected
    End Function

#End Region

    #End Region

	#Region "Delete Methods"

    ''' <summary> 
    ''' This method deletes a record from the c_SubAccountRepaymentSchedule table by its primary key.
    ''' </summary>
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
	Public Shared Function Delete(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule) As Integer
		Dim rowsAffected As Integer = Delete(c_subaccountrepaymentschedule, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
		Return rowsAffected
	End Function
    ''' <summary> 
    ''' This method deletes a record from the c_SubAccountRepaymentSchedule table by its primary key.
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="transaction">Database Transaction to which this delete becomes a part of</param>
	Public Shared Function Delete(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(c_subaccountrepaymentschedule, Nothing, transaction, String.Empty)
		Return rowsAffected
	End Function

    ''' <summary> 
    ''' This method deletes a record from the c_SubAccountRepaymentSchedule table by its primary key.
    ''' A connection string name can be specified.
    ''' </summary> 
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param> 
    ''' <param name="transaction">Database Transaction to which this delete becomes a part of</param>
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Function Delete(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(c_subaccountrepaymentschedule, Nothing, transaction, connectionStringName)
		Return rowsAffected
	End Function

	 #Region "Delete by criteria methods"
    ''' <summary> 
    ''' This method deletes records from the c_SubAccountRepaymentSchedule table based on the criteria passed 
    ''' </summary>
    ''' <param name="criteria">Specifies which records to delete</param> 
	Public Shared Function Delete(criteria As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
		Return rowsAffected
	End Function
	''' <summary> 
    ''' This method deletes records from the c_SubAccountRepaymentSchedule table based on the criteria passed
    ''' A connection string name can be specified.
    ''' </summary>
    ''' <param name="criteria">Specifies which records to delete</param> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
	Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
		Return rowsAffected
	End Function
    ''' <summary>
    ''' This method deletes records from the c_SubAccountRepaymentSchedule table based on the criteria passed
    ''' A transaction is passed in and the delete becomes part of that transacton
    ''' </summary>
    ''' <param name="criteria">Specifies which records to delete</param> 
    ''' <param name="transaction">Database Transaction to which this delete becomes a part of</param>
	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
		Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
		Return rowsAffected
	End Function

    ''' <summary>
    ''' This method deletes records from the c_SubAccountRepaymentSchedule table based on the criteria passed
    ''' A transaction is passed in and the delete becomes part of that transacton
    ''' A connection string name can be specified.
    ''' </summary>
    ''' <param name="c_subaccountrepaymentschedule">Entity - c_SubAccountRepaymentSchedule</param>
    ''' <param name="criteria">Specifies which records to delete</param> 
    ''' <param name="transaction">Database Transaction to which this delete becomes a part of</param>
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
    Public Shared Function Delete(c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim rowsAffected As Integer
		Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

       
        Dim command As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder()
        sqlCommand.AppendFormat("delete from c_SubAccountRepaymentSchedule")

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where SubAccountRepaymentScheduleId =  {0}", db.BuildParameterName("SubAccountRepaymentScheduleId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        command = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("SubAccountRepaymentScheduleId"), DbType.Int32, c_subaccountrepaymentschedule.SubAccountRepaymentScheduleId)
        End If

        Try
            If transaction Is Nothing Then
			    rowsAffected = db.ExecuteNonQuery(command)
            Else
                rowsAffected = db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

        Return rowsAffected

	End Function
	#End Region

#End Region

	 #Region "Retrieve Methods"

    ''' <summary> 
    ''' This method retrieves records from the c_SubAccountRepaymentSchedule table based on the 
    ''' criteria passed. 
    ''' A connection string name can be specified.
    ''' </summary> 
    ''' <param name="criteria">Specifies which records to retrieve. Pass in "Where ..." and a select statement is prefixed before the criteria.</param> 
	''' <param name="connectionStringName">Name of the connection string to be used</param> 
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of C_SubAccountRepaymentSchedule)
        Dim listObject As List(Of C_SubAccountRepaymentSchedule)
        Dim sqlCommand As String = "select * from c_SubAccountRepaymentSchedule"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
        Dim dataReader As DbDataReader = Nothing
        Try

            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            listObject = BuildList(dataReader)

        Catch ex As Exception

            Throw ex

        Finally

            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If

		End Try

        Return listObject
	End Function
	 #Region "Retrieve method overloads"

    ''' <summary> 
    ''' This method retrieves all records from the c_SubAccountRepaymentSchedule table.
    ''' </summary> 
    Public Shared Function Retrieve() As List(Of C_SubAccountRepaymentSchedule)
		Return Retrieve(String.Empty, String.Empty)
	End Function
    ''' <summary> 
    ''' This method retrieves records from the c_SubAccountRepaymentSchedule table based on the 
    ''' criteria passed.
    ''' </summary> 
    ''' <param name="criteria">Specifies which records to retrieve. Pass in "Where ..." and a select statement is prefixed before the criteria.</param> 
	Public Shared Function Retrieve(criteria As String) As List(Of C_SubAccountRepaymentSchedule)
		Return Retrieve(criteria, String.Empty)

	End Function

	#End Region

	 #Region "Retrieve by key methods"

    ''' <summary> 
    ''' This method retrieves a record from the c_SubAccountRepaymentSchedule table based on the 
    ''' primary key
    ''' A connection string name can be specified.
    ''' </summary> 
    ''' <param name="connectionStringName">Name of the connection string to be used</param>
    Public Shared Function RetrieveByKey(subaccountrepaymentscheduleid As Integer, connectionStringName As String) As C_SubAccountRepaymentSchedule
        Dim listBuild = Retrieve(String.Format("SubAccountRepaymentScheduleId = {0}", subaccountrepaymentscheduleid), connectionStringName)

        If listBuild.Count = 0 Then
            Return Nothing
        End If
        Return listBuild(0)
    End Function
    
    Public Shared Function RetrieveByKey(subaccountrepaymentscheduleid As Integer) As C_SubAccountRepaymentSchedule
        Dim listBuild = RetrieveByKey(subaccountrepaymentscheduleid, String.Empty)
        
        Return listBuild
    End Function

	
	#End Region

	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of C_SubAccountRepaymentSchedule)
		Dim listObject As List(Of C_SubAccountRepaymentSchedule) = New List(Of C_SubAccountRepaymentSchedule)()
		Dim c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule

        While dataReader.Read()
            c_subaccountrepaymentschedule = New C_SubAccountRepaymentSchedule()

            If Not IsDBNull(dataReader("SubAccountRepaymentScheduleId")) Then
                c_subaccountrepaymentschedule.SubAccountRepaymentScheduleId = CInt(dataReader("SubAccountRepaymentScheduleId"))
            End If
            If Not IsDBNull(dataReader("SubAccountId")) Then
                c_subaccountrepaymentschedule.SubAccountId = CInt(dataReader("SubAccountId"))
            End If
            If Not IsDBNull(dataReader("ExpectedDate")) Then
                c_subaccountrepaymentschedule.ExpectedDate = CDate(dataReader("ExpectedDate"))
            End If
            If Not IsDBNull(dataReader("TotalInstallments")) Then
                c_subaccountrepaymentschedule.TotalInstallments = CInt(dataReader("TotalInstallments"))
            End If
            If Not IsDBNull(dataReader("CurrentInstallmentNumber")) Then
                c_subaccountrepaymentschedule.CurrentInstallmentNumber = CInt(dataReader("CurrentInstallmentNumber"))
            End If
            If Not IsDBNull(dataReader("EMI")) Then
                c_subaccountrepaymentschedule.EMI = CDec(dataReader("EMI"))
            End If
            If Not IsDBNull(dataReader("ExpectedBalance")) Then
                c_subaccountrepaymentschedule.ExpectedBalance = CDec(dataReader("ExpectedBalance"))
            End If
            If Not IsDBNull(dataReader("InterestRate")) Then
                c_subaccountrepaymentschedule.InterestRate = CDec(dataReader("InterestRate"))
            End If
            If Not IsDBNull(dataReader("ExpectedInterestAmount")) Then
                c_subaccountrepaymentschedule.ExpectedInterestAmount = CDec(dataReader("ExpectedInterestAmount"))
            End If
            If Not IsDBNull(dataReader("PrincipalAmount")) Then
                c_subaccountrepaymentschedule.PrincipalAmount = CDec(dataReader("PrincipalAmount"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                c_subaccountrepaymentschedule.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                c_subaccountrepaymentschedule.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                c_subaccountrepaymentschedule.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                c_subaccountrepaymentschedule.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            listObject.Add(c_subaccountrepaymentschedule)
        End While

		Return listObject
	End Function

    #End Region

	#Region "ToList Method"

    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of C_SubAccountRepaymentSchedule)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim listObject As List(Of C_SubAccountRepaymentSchedule) = New List(Of C_SubAccountRepaymentSchedule)
        Dim c_subaccountrepaymentschedule = New C_SubAccountRepaymentSchedule()
        Dim objectPropertyInfo = c_subaccountrepaymentschedule.[GetType]().GetProperties()
        Dim dr As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            c_subaccountrepaymentschedule = New C_SubAccountRepaymentSchedule()
            For Each prop In objectPropertyInfo
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(c_subaccountrepaymentschedule, Nothing, Nothing)
                Else
                    prop.SetValue(c_subaccountrepaymentschedule, dr(prop.Name), Nothing)
                End If
            Next
            listObject.Add(c_subaccountrepaymentschedule)
        Next
        c_subaccountrepaymentschedule = Nothing
        objectPropertyInfo = Nothing
        Return listObject
    End Function

    Public Shared Function ToDataTable(c_subaccountrepaymentscheduleList As List(Of C_SubAccountRepaymentSchedule)) As DataTable
        If c_subaccountrepaymentscheduleList.Count = 0 Then
            Return Nothing
        End If
        Dim objectPropertyInfo = c_subaccountrepaymentscheduleList(0).[GetType]().GetProperties()
        Dim dt As DataTable = New DataTable()

        Dim i As Integer = 0
        While i < objectPropertyInfo.Length
            Dim [property] As PropertyInfo = objectPropertyInfo(i)
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        Dim dr As DataRow
        Dim c_subaccountrepaymentschedule As C_SubAccountRepaymentSchedule

        For i = 0 To c_subaccountrepaymentscheduleList.Count - 1
            c_subaccountrepaymentschedule = c_subaccountrepaymentscheduleList(i)
            dr = dt.NewRow()
            For Each prop In objectPropertyInfo
                If prop.GetValue(c_subaccountrepaymentschedule, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(c_subaccountrepaymentschedule, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        objectPropertyInfo = Nothing
        Return dt
    End Function

	#End Region

End Class



End Namespace
