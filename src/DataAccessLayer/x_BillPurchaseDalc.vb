Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer

Public Class x_BillPurchaseDalc
#Region " Insert method "
    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase)
        Insert(x_billpurchase, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByVal connectionStringName As String)

        Insert(x_billpurchase, Nothing, connectionStringName, 0)

    End Sub

    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    ''' <param name="BillPurchaseId">This uses the primary key.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByRef BillPurchaseId As Integer)
        Insert(x_billpurchase, Nothing, String.Empty, BillPurchaseId)
    End Sub

    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    ''' <param name="BillPurchaseId">This uses the primary key.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByVal connectionStringName As String, ByRef BillPurchaseId As Integer)
        Insert(x_billpurchase, Nothing, connectionStringName, BillPurchaseId)
    End Sub

    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    ''' <param name="BillPurchaseId">This uses the primary key.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByRef BillPurchaseId As Integer)
        Insert(x_billpurchase, transaction, String.Empty, BillPurchaseId)
    End Sub

    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(x_billpurchase, transaction, connectionStringName, 0)

    End Sub

    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction)

        Insert(x_billpurchase, transaction, String.Empty, 0)
    End Sub
    ''' <summary>
    ''' This method uses a model to insert records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the insert.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    ''' <param name="BillPurchaseId">This uses the primary key.</param>
    Public Shared Sub Insert(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef BillPurchaseId As Integer)

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        Dim sqlCommand As New StringBuilder()
        Dim value As Object
        sqlCommand.Append("insert into x_BillPurchase(")
        sqlCommand.Append("[BillCollectionId], [ClearingTransactionId], [PurchaseAmount], [IsCommisionOrInterest], [AmountCharge], [Remarks], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [LoanAccountId], [BillPurchaseDate]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("BillCollectionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ClearingTransactionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PurchaseAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsCommisionOrInterest"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AmountCharge"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoanAccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BillPurchaseDate"))
        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If x_billpurchase.BillCollectionId IsNot Nothing Then
            value = x_billpurchase.BillCollectionId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BillCollectionId"), DbType.Int32, value)

        If x_billpurchase.ClearingTransactionId IsNot Nothing Then
            value = x_billpurchase.ClearingTransactionId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, value)

        If x_billpurchase.PurchaseAmount IsNot Nothing Then
            value = x_billpurchase.PurchaseAmount
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PurchaseAmount"), DbType.Decimal, value)

        If x_billpurchase.IsCommisionOrInterest IsNot Nothing Then
            value = x_billpurchase.IsCommisionOrInterest
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsCommisionOrInterest"), DbType.Boolean, value)

        If x_billpurchase.AmountCharge IsNot Nothing Then
            value = x_billpurchase.AmountCharge
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AmountCharge"), DbType.Decimal, value)

        If x_billpurchase.Remarks IsNot Nothing Then
            value = x_billpurchase.Remarks
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, value)

        If x_billpurchase.EnteredBy IsNot Nothing Then
            value = x_billpurchase.EnteredBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, value)

        If x_billpurchase.PassedBy IsNot Nothing Then
            value = x_billpurchase.PassedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, value)

        If x_billpurchase.CreatedBy IsNot Nothing Then
            value = x_billpurchase.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If x_billpurchase.CreatedOn IsNot Nothing AndAlso x_billpurchase.CreatedOn.Value <> DateTime.MinValue Then
            value = x_billpurchase.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If x_billpurchase.LastModifiedBy IsNot Nothing Then
            value = x_billpurchase.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        If x_billpurchase.LastModifiedOn IsNot Nothing AndAlso x_billpurchase.LastModifiedOn.Value <> DateTime.MinValue Then
            value = x_billpurchase.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        If x_billpurchase.LoanAccountId IsNot Nothing Then
            value = x_billpurchase.LoanAccountId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, value)

        If x_billpurchase.BillPurchaseDate IsNot Nothing AndAlso x_billpurchase.BillPurchaseDate.Value <> DateTime.MinValue Then
            value = x_billpurchase.BillPurchaseDate
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BillPurchaseDate"), DbType.DateTime, value)
        Try
            If transaction Is Nothing Then
                BillPurchaseId = CType(db.ExecuteScalar(dbCommand), Integer)
            Else
                BillPurchaseId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub
#End Region

#Region "Update Method "
    ''' <summary>
    ''' This method uses a model to update records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the update.</param>
    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase) As Integer
        Update = Update(x_billpurchase, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses a model to update records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the update.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Update = Update(x_billpurchase, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses a model to update records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the update.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(x_billpurchase, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses a model to update records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the update.</param>
    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase, ByVal criteria As String) As Integer
        Update = Update(x_billpurchase, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method uses a model to update records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the update.</param>
    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase, ByVal criteria As String, connectionStringName As String) As Integer
        Update = Update(x_billpurchase, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Update = Update(x_billpurchase, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses a model to update records in the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the update.</param>
    ''' <param name="criteria">===================================================================================
    '''                                            Be carefull using this argument.
    '''                                            It will override the default criteria - primary key based where clause.
    ''' ===================================================================================
    ''' </param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Update(ByVal x_billpurchase As x_BillPurchase, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing

        Dim sqlCommand As New StringBuilder()

        If x_billpurchase.BillCollectionId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BillCollectionId = {0}", db.BuildParameterName("BillCollectionId"))
        End If

        If x_billpurchase.ClearingTransactionId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClearingTransactionId = {0}", db.BuildParameterName("ClearingTransactionId"))
        End If

        If x_billpurchase.PurchaseAmount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PurchaseAmount = {0}", db.BuildParameterName("PurchaseAmount"))
        End If

        If x_billpurchase.IsCommisionOrInterest IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsCommisionOrInterest = {0}", db.BuildParameterName("IsCommisionOrInterest"))
        End If

        If x_billpurchase.AmountCharge IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AmountCharge = {0}", db.BuildParameterName("AmountCharge"))
        End If

        If x_billpurchase.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If x_billpurchase.EnteredBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If

        If x_billpurchase.PassedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If

        If x_billpurchase.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_billpurchase.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_billpurchase.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_billpurchase.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If x_billpurchase.LoanAccountId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LoanAccountId = {0}", db.BuildParameterName("LoanAccountId"))
        End If

        If x_billpurchase.BillPurchaseDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BillPurchaseDate = {0}", db.BuildParameterName("BillPurchaseDate"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  BillPurchaseId = {0}", db.BuildParameterName("BillPurchaseId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update x_BillPurchase set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If x_billpurchase.BillCollectionId IsNot Nothing Then
            If x_billpurchase.BillCollectionId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BillCollectionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BillCollectionId"), DbType.Int32, x_billpurchase.BillCollectionId)
            End If
        End If

        If x_billpurchase.ClearingTransactionId IsNot Nothing Then
            If x_billpurchase.ClearingTransactionId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, x_billpurchase.ClearingTransactionId)
            End If
        End If

        If x_billpurchase.PurchaseAmount IsNot Nothing Then
            If x_billpurchase.PurchaseAmount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PurchaseAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PurchaseAmount"), DbType.Decimal, x_billpurchase.PurchaseAmount)
            End If
        End If

        If x_billpurchase.IsCommisionOrInterest IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsCommisionOrInterest"), DbType.Boolean, x_billpurchase.IsCommisionOrInterest)
        End If

        If x_billpurchase.AmountCharge IsNot Nothing Then
            If x_billpurchase.AmountCharge = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AmountCharge"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AmountCharge"), DbType.Decimal, x_billpurchase.AmountCharge)
            End If
        End If

        If x_billpurchase.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_billpurchase.Remarks)
        End If

        If x_billpurchase.EnteredBy IsNot Nothing Then
            If x_billpurchase.EnteredBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_billpurchase.EnteredBy)
            End If
        End If

        If x_billpurchase.PassedBy IsNot Nothing Then
            If x_billpurchase.PassedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_billpurchase.PassedBy)
            End If
        End If

        If x_billpurchase.CreatedBy IsNot Nothing Then
            If x_billpurchase.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_billpurchase.CreatedBy)
            End If
        End If

        If x_billpurchase.CreatedOn IsNot Nothing Then
            If x_billpurchase.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_billpurchase.CreatedOn)
            End If
        End If

        If x_billpurchase.LastModifiedBy IsNot Nothing Then
            If x_billpurchase.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_billpurchase.LastModifiedBy)
            End If
        End If

        If x_billpurchase.LastModifiedOn IsNot Nothing Then
            If x_billpurchase.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_billpurchase.LastModifiedOn)
            End If
        End If

        If x_billpurchase.LoanAccountId IsNot Nothing Then
            If x_billpurchase.LoanAccountId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, x_billpurchase.LoanAccountId)
            End If
        End If

        If x_billpurchase.BillPurchaseDate IsNot Nothing Then
            If x_billpurchase.BillPurchaseDate = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BillPurchaseDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BillPurchaseDate"), DbType.DateTime, x_billpurchase.BillPurchaseDate)
            End If
        End If
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BillPurchaseId"), DbType.Int32, x_billpurchase.BillPurchaseId)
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
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Delete method "
    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the delete.</param>
    Public Shared Function Delete(ByVal x_billpurchase As x_BillPurchase) As Integer
        Delete = Delete(x_billpurchase, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the delete.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Delete(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Delete = Delete(x_billpurchase, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the delete.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Delete(ByVal x_billpurchase As x_BillPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(x_billpurchase, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="criteria">This uses the where clause to delete records from the database.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="criteria">This uses the where clause to delete records from the database.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="criteria">This uses the where clause to delete records from the database.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses a model to delete records from the database.
    ''' </summary>
    ''' <param name="x_billpurchase">This uses the model object mapped for the delete.</param>
    ''' <param name="criteria">This uses the where clause to delete records from the database.</param>
    ''' <param name="transaction">This uses the transaction object to execute the command.</param>
    Public Shared Function Delete(ByVal x_billpurchase As x_BillPurchase, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        Dim sqlCommand As New StringBuilder

        sqlCommand.AppendFormat("delete from x_BillPurchase")

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where BillPurchaseId =  {0}", db.BuildParameterName("BillPurchaseId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BillPurchaseId"), DbType.Int32, x_billpurchase.BillPurchaseId)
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
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Retrieve methods "
    ''' <summary>
    ''' Retrieves records based on the where clause.
    ''' </summary>
    ''' <param name="criteria">It contains the where clause condition.
    '''                        If a null value is supplied it will retrieve all the records.
    ''' </param>
    ''' <returns>Collection of x_billpurchase records that satisfy the where clause condititons.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_BillPurchase)

        Dim sqlCommand As String = "select * from x_BillPurchase"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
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
    ''' Retrieves records based on the where clause.
    ''' </summary>
    ''' <returns>Collection of x_billpurchase records that satisfy the where clause condititons.</returns>
    Public Shared Function Retrieve() As List(Of x_BillPurchase)

        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function
    ''' <summary>
    ''' Retrieves records based on the where clause.
    ''' </summary>
    ''' <param name="criteria">It contains the where clause condition.
    '''                        If a null value is supplied it will retrieve all the records.
    ''' </param>
    ''' <returns>Collection of x_billpurchase records that satisfy the where clause condititons.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_BillPurchase)

        Retrieve = Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieves a record based on the primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal billpurchaseid As Integer, ByVal connectionStringName As String) As x_BillPurchase

        Dim returnValue As List(Of x_BillPurchase) = Retrieve(String.Format("BillPurchaseId = {0}", billpurchaseid), connectionStringName)

        If returnValue.Count = 0 Then
            Return Nothing
        End If

        Return returnValue(0)
    End Function

    ''' <summary>
    ''' Retrieves a record based on the primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal billpurchaseid As Integer) As x_BillPurchase
        Return RetrieveByKey(billpurchaseid, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a list of model objects with the values retrieved from the database.
    ''' </summary>
    ''' <param name="dataReader">Holds the data read from the database.</param>
    ''' <returns>Collection of x_billpurchase records that are read from the database.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_BillPurchase)

        Dim recordList As New List(Of x_BillPurchase)

        While dataReader.Read()

            Dim billPurchase As New x_BillPurchase()

            If Not IsDBNull(dataReader("BillPurchaseId")) Then
                billPurchase.BillPurchaseId = CType(dataReader("BillPurchaseId"), Integer)
            End If

            If Not IsDBNull(dataReader("BillCollectionId")) Then
                billPurchase.BillCollectionId = CType(dataReader("BillCollectionId"), Integer)
            End If

            If Not IsDBNull(dataReader("ClearingTransactionId")) Then
                billPurchase.ClearingTransactionId = CType(dataReader("ClearingTransactionId"), Integer)
            End If

            If Not IsDBNull(dataReader("PurchaseAmount")) Then
                billPurchase.PurchaseAmount = CType(dataReader("PurchaseAmount"), Decimal)
            End If

            If Not IsDBNull(dataReader("IsCommisionOrInterest")) Then
                billPurchase.IsCommisionOrInterest = CType(dataReader("IsCommisionOrInterest"), Boolean)
            End If

            If Not IsDBNull(dataReader("AmountCharge")) Then
                billPurchase.AmountCharge = CType(dataReader("AmountCharge"), Decimal)
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                billPurchase.Remarks = CType(dataReader("Remarks"), String)
            End If

            If Not IsDBNull(dataReader("EnteredBy")) Then
                billPurchase.EnteredBy = CType(dataReader("EnteredBy"), Integer)
            End If

            If Not IsDBNull(dataReader("PassedBy")) Then
                billPurchase.PassedBy = CType(dataReader("PassedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                billPurchase.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                billPurchase.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                billPurchase.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                billPurchase.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If

            If Not IsDBNull(dataReader("LoanAccountId")) Then
                billPurchase.LoanAccountId = CType(dataReader("LoanAccountId"), Integer)
            End If

            If Not IsDBNull(dataReader("BillPurchaseDate")) Then
                billPurchase.BillPurchaseDate = CType(dataReader("BillPurchaseDate"), Date)
            End If

            recordList.Add(billPurchase)

        End While

        Return recordList

    End Function
#End Region

#Region "GetList/DataTable Methods"
    ''' <summary>
    '''  This method returns list of object from the datatable passed as a parameter.
    ''' </summary>
    ''' <param name="dt">datatable</param>
    ''' <returns>List of model objects</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_BillPurchase)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim x_billpurchaseList As List(Of x_BillPurchase) = New List(Of x_BillPurchase)
        Dim billPurchase As x_BillPurchase = New x_BillPurchase()

        Dim propertyInfo() As PropertyInfo = billPurchase.GetType().GetProperties()

        Dim dr As DataRow
        For introw As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(introw)
            billPurchase = New x_BillPurchase()
            For Each Info As PropertyInfo In propertyInfo

                If dr(Info.Name) Is DBNull.Value Then
                    Info.SetValue(billPurchase, Nothing, Nothing)
                Else
                    Info.SetValue(billPurchase, dr(Info.Name), Nothing)
                End If
            Next

            x_billpurchaseList.Add(billPurchase)
        Next
        billPurchase = Nothing
        propertyInfo = Nothing
        Return x_billpurchaseList
    End Function

    ''' <summary>
    ''' This method converts the list collection into datatable.
    ''' </summary>
    ''' <param name="x_billpurchaseList">It contains the list of objects.</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(ByVal x_billpurchaseList As List(Of x_BillPurchase)) As DataTable

        If x_billpurchaseList.Count = 0 Then
            Return Nothing
        End If
        Dim Info() As PropertyInfo = x_billpurchaseList(0).GetType.GetProperties

        Dim dt As DataTable = New DataTable

        Dim introw As Integer = 0

        For introw = 0 To Info.Length - 1

            Dim pi As PropertyInfo = Info(introw)
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If

        Next

        introw = 0
        Dim dr As DataRow
        For introw = 0 To x_billpurchaseList.Count - 1
            Dim billPurchase As x_BillPurchase
            billPurchase = x_billpurchaseList(introw)
            dr = dt.NewRow
            For Each pi As PropertyInfo In Info

                If pi.GetValue(billPurchase, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else

                    dr(pi.Name) = pi.GetValue(billPurchase, Nothing)
                End If

            Next

            dt.Rows.Add(dr)
        Next
        dr = Nothing
        Info = Nothing
        Return dt
    End Function
#End Region

End Class 'End of Class


End Namespace
