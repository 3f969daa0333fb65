Imports System
Imports System.Data

Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Imports Pelravia.Bank.Model


Namespace DataAccessLayer
Public Class i_ItemPurchaseDalc

#Region "Insert Overloads"

    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase)

        Insert(i_itempurchase, Nothing, String.Empty, Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="connectionStringName">The named connection string to use to connect to the database</param>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByVal connectionStringName As String)

        Insert(i_itempurchase, Nothing, connectionStringName, Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table 
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByRef ItempurchaseId As Int32)

        Insert(i_itempurchase, Nothing, String.Empty, ItempurchaseId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table using the specified connection string
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByVal connectionStringName As String, ByRef ItempurchaseId As Int32)

        Insert(i_itempurchase, Nothing, connectionStringName, ItempurchaseId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table within a transaction.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As DbTransaction, ByRef ItempurchaseId As Int32)

        Insert(i_itempurchase, transaction, String.Empty, ItempurchaseId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table within a transaction using the specified connection string.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">The named connection string to use to connect to the database</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

        Insert(i_itempurchase, transaction, connectionStringName, Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table within a transaction.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction)

        Insert(i_itempurchase, transaction, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Inserts a record into the i_ItemPurchase table within a transaction using the specified connection string.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to insert, cannot be null.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">The named connection string to use to connect to the database</param>
    ''' <remarks>
    ''' If i_itempurchase has a value for ItempurchaseId it will be ignored. To retrieve the newly inserted
    ''' record, query for the id using the last inserted id.
    ''' </remarks>
    Public Shared Sub Insert(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ItempurchaseId As Int32)

        Dim db As Database

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing


        Dim sb As New StringBuilder()

        sb.Append("insert into i_ItemPurchase(")

        sb.Append("[OrgElementId], [BillDate], [BillNumber], [SupplierId], [OrgElementDepartmentId], [Remarks], [TotalAmount], [PaymentMode], [ChequeDDNumber], [PaymentDate], [Type], [PassFlag], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PVNo]")

        sb.Append(") values( ")

        sb.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("BillDate"))
        sb.AppendFormat(", {0}", db.BuildParameterName("BillNumber"))
        sb.AppendFormat(", {0}", db.BuildParameterName("SupplierId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sb.AppendFormat(", {0}", db.BuildParameterName("TotalAmount"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PaymentMode"))
        sb.AppendFormat(", {0}", db.BuildParameterName("ChequeDDNumber"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PaymentDate"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Type"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PVNo"))
        sb.Append(")")
        sb.Append(" select scope_identity()")


        ' use a try/finally block to ensure that the command object gets disposed
        ' even if an exception occurs.
        Try

            ' create the DbCommand object from the sql statement
            dbCommand = db.GetSqlStringCommand(sb.ToString())

            ' iterate through the properties of the passed in 'i_itempurchase', adding parameters 
            ' to the SQL statement and setting the parameter value.

            Dim paramValue As Object

            '' Check for null values and handle appropriately


            If i_itempurchase.OrgElementId.HasValue Then
                paramValue = i_itempurchase.OrgElementId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)


            If i_itempurchase.BillDate.HasValue AndAlso i_itempurchase.BillDate.Value <> DateTime.MinValue Then
                paramValue = i_itempurchase.BillDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BillDate"), DbType.DateTime, paramValue)


            If Not i_itempurchase.BillNumber Is Nothing Then
                paramValue = i_itempurchase.BillNumber
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BillNumber"), DbType.String, paramValue)


            If i_itempurchase.SupplierId.HasValue Then
                paramValue = i_itempurchase.SupplierId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SupplierId"), DbType.Int32, paramValue)


            If i_itempurchase.OrgElementDepartmentId.HasValue Then
                paramValue = i_itempurchase.OrgElementDepartmentId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, paramValue)


            If Not i_itempurchase.Remarks Is Nothing Then
                paramValue = i_itempurchase.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)


            If i_itempurchase.TotalAmount.HasValue Then
                paramValue = i_itempurchase.TotalAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TotalAmount"), DbType.Decimal, paramValue)


            If i_itempurchase.PaymentMode.HasValue Then
                paramValue = i_itempurchase.PaymentMode
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PaymentMode"), DbType.Int32, paramValue)


            If Not i_itempurchase.ChequeDDNumber Is Nothing Then
                paramValue = i_itempurchase.ChequeDDNumber
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDDNumber"), DbType.String, paramValue)


            If i_itempurchase.PaymentDate.HasValue AndAlso i_itempurchase.PaymentDate.Value <> DateTime.MinValue Then
                paramValue = i_itempurchase.PaymentDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PaymentDate"), DbType.DateTime, paramValue)


            If i_itempurchase.Type.HasValue Then
                paramValue = i_itempurchase.Type
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, paramValue)


            If i_itempurchase.PassFlag.HasValue Then
                paramValue = i_itempurchase.PassFlag
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, paramValue)


            If i_itempurchase.PassedBy.HasValue Then
                paramValue = i_itempurchase.PassedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)


            If i_itempurchase.CreatedBy.HasValue Then
                paramValue = i_itempurchase.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


            If i_itempurchase.CreatedOn.HasValue AndAlso i_itempurchase.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = i_itempurchase.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


            If i_itempurchase.LastModifiedBy.HasValue Then
                paramValue = i_itempurchase.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)


            If i_itempurchase.LastModifiedOn.HasValue AndAlso i_itempurchase.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = i_itempurchase.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


            If Not i_itempurchase.PVNo Is Nothing Then
                paramValue = i_itempurchase.PVNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PVNo"), DbType.String, paramValue)


            ' execute the command
            If transaction Is Nothing Then
                ItempurchaseId = CType(db.ExecuteScalar(dbCommand), Int32)
            Else
                ItempurchaseId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
            End If

        Catch ex As Exception

            ' You could use a cancel rethrow here.
            ' See http://msdn2.microsoft.com/en-us/library/9h2273d9.aspx for details.
            Throw ex


        Finally

            ' Ensure that the DbCommand is properly disposed.

            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try


    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase) As Integer

        Dim affectedRecords As Integer = Update(i_itempurchase, Nothing, Nothing, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim affectedRecords As Integer = Update(i_itempurchase, Nothing, transaction, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">The named connection string to use to connect to the database</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Update(i_itempurchase, Nothing, transaction, connectionStringName)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <param name="criteria">Extra criteria for the update, eg: "FirstName = 'foo' and LastName = 'bar'"</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase, ByVal criteria As String) As Integer

        Dim affectedRecords As Integer = Update(i_itempurchase, criteria, Nothing, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <param name="criteria">Extra criteria for the update, eg: "FirstName = 'foo' and LastName = 'bar'"</param>
    ''' <param name="connectionStringName">The named connection string to use to connect to the database</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Update(i_itempurchase, criteria, Nothing, connectionStringName)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <param name="criteria">Extra criteria for the update, eg: "FirstName = 'foo' and LastName = 'bar'"</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim affectedRecords As Integer = Update(i_itempurchase, criteria, transaction, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Updates a record in the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to update.</param>
    ''' <param name="criteria">Extra criteria for the update, eg: "FirstName = 'foo' and LastName = 'bar'"</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">The named connection string to use to connect to the database</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal i_itempurchase As i_ItemPurchase, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing

        Dim sb As New StringBuilder()

        If Not i_itempurchase.OrgElementId Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))

        End If

        If Not i_itempurchase.BillDate Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("BillDate = {0}", db.BuildParameterName("BillDate"))

        End If

        If Not i_itempurchase.BillNumber Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("BillNumber = {0}", db.BuildParameterName("BillNumber"))

        End If

        If Not i_itempurchase.SupplierId Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("SupplierId = {0}", db.BuildParameterName("SupplierId"))

        End If

        If Not i_itempurchase.OrgElementDepartmentId Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))

        End If

        If Not i_itempurchase.Remarks Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))

        End If

        If Not i_itempurchase.TotalAmount Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TotalAmount = {0}", db.BuildParameterName("TotalAmount"))

        End If

        If Not i_itempurchase.PaymentMode Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PaymentMode = {0}", db.BuildParameterName("PaymentMode"))

        End If

        If Not i_itempurchase.ChequeDDNumber Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ChequeDDNumber = {0}", db.BuildParameterName("ChequeDDNumber"))

        End If

        If Not i_itempurchase.PaymentDate Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PaymentDate = {0}", db.BuildParameterName("PaymentDate"))

        End If

        If Not i_itempurchase.Type Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Type = {0}", db.BuildParameterName("Type"))

        End If

        If Not i_itempurchase.PassFlag Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))

        End If

        If Not i_itempurchase.PassedBy Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))

        End If

        If Not i_itempurchase.CreatedBy Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If Not i_itempurchase.CreatedOn Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If Not i_itempurchase.LastModifiedBy Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If Not i_itempurchase.LastModifiedOn Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        If Not i_itempurchase.PVNo Is Nothing Then
            If sb.ToString <> String.Empty Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PVNo = {0}", db.BuildParameterName("PVNo"))

        End If


        ' nothing to set, so no record is changed
        If sb.Length = 0 Then
            Return 0
        End If

        ' add the where clause to filter based on keys

        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  ItempurchaseId = {0}", db.BuildParameterName("ItempurchaseId"))

        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        ' add the update statement to the beginning of the statement
        sb.Insert(0, "update i_ItemPurchase set ")

        ' use a try/finally block to ensure that the command object gets disposed
        ' even if an exception occurs.
        Try

            Dim sqlCommand As String = sb.ToString

            ' create the DbCommand object from the sql statement
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' iterate through the properties of the passed in 'i_itempurchase', adding parameters 
            ' to the SQL statement and setting the parameter value.

            '' Check for null values and handle appropriately


            If Not i_itempurchase.OrgElementId Is Nothing Then
                If i_itempurchase.OrgElementId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, i_itempurchase.OrgElementId)
                End If
            End If

            If Not i_itempurchase.BillDate Is Nothing Then
                If i_itempurchase.BillDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BillDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BillDate"), DbType.DateTime, i_itempurchase.BillDate)
                End If
            End If

            If Not i_itempurchase.BillNumber Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BillNumber"), DbType.String, i_itempurchase.BillNumber)

            End If

            If Not i_itempurchase.SupplierId Is Nothing Then
                If i_itempurchase.SupplierId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SupplierId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SupplierId"), DbType.Int32, i_itempurchase.SupplierId)
                End If
            End If

            If Not i_itempurchase.OrgElementDepartmentId Is Nothing Then
                If i_itempurchase.OrgElementDepartmentId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, i_itempurchase.OrgElementDepartmentId)
                End If
            End If

            If Not i_itempurchase.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, i_itempurchase.Remarks)

            End If

            If Not i_itempurchase.TotalAmount Is Nothing Then
                If i_itempurchase.TotalAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalAmount"), DbType.Decimal, i_itempurchase.TotalAmount)
                End If
            End If

            If Not i_itempurchase.PaymentMode Is Nothing Then
                If i_itempurchase.PaymentMode = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentMode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentMode"), DbType.Int32, i_itempurchase.PaymentMode)
                End If
            End If

            If Not i_itempurchase.ChequeDDNumber Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeDDNumber"), DbType.String, i_itempurchase.ChequeDDNumber)

            End If

            If Not i_itempurchase.PaymentDate Is Nothing Then
                If i_itempurchase.PaymentDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentDate"), DbType.DateTime, i_itempurchase.PaymentDate)
                End If
            End If

            If Not i_itempurchase.Type Is Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, i_itempurchase.Type)

            End If

            If Not i_itempurchase.PassFlag Is Nothing Then

                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, i_itempurchase.PassFlag)

            End If

            If Not i_itempurchase.PassedBy Is Nothing Then
                If i_itempurchase.PassedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, i_itempurchase.PassedBy)
                End If
            End If

            If Not i_itempurchase.CreatedBy Is Nothing Then
                If i_itempurchase.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_itempurchase.CreatedBy)
                End If
            End If

            If Not i_itempurchase.CreatedOn Is Nothing Then
                If i_itempurchase.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_itempurchase.CreatedOn)
                End If
            End If

            If Not i_itempurchase.LastModifiedBy Is Nothing Then
                If i_itempurchase.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_itempurchase.LastModifiedBy)
                End If
            End If

            If Not i_itempurchase.LastModifiedOn Is Nothing Then
                If i_itempurchase.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_itempurchase.LastModifiedOn)
                End If
            End If

            If Not i_itempurchase.PVNo Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PVNo"), DbType.String, i_itempurchase.PVNo)

            End If


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ItempurchaseId"), DbType.Int32, i_itempurchase.ItempurchaseId)

            End If


            ' execute the command object

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception

            ' You could use a cancel rethrow here.
            ' See http://msdn2.microsoft.com/en-us/library/9h2273d9.aspx for details.
            Throw ex


        Finally

            ' Ensure that the DbCommand is properly disposed.

            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try


    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to delete.</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal i_itempurchase As i_ItemPurchase) As Integer

        Dim affectedRecords As Integer = Delete(i_itempurchase, Nothing, Nothing, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to delete.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim affectedRecords As Integer = Delete(i_itempurchase, Nothing, transaction, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to delete.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">Instance name of the database in the configuration file</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal i_itempurchase As i_ItemPurchase, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Delete(i_itempurchase, Nothing, transaction, connectionStringName)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="criteria">criteria for the delete, eg: "lastname = 'foo'"</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="criteria">criteria for the delete, eg: "lastname = 'foo'"</param>
    ''' <param name="connectionStringName">Instance name of database in the configuration file</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="criteria">criteria for the delete, eg: "lastname = 'foo'"</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim affectedRecords As Integer = Delete(Nothing, criteria, transaction, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Deletes a record from the i_ItemPurchase table.
    ''' </summary>
    ''' <param name="i_itempurchase">i_ItemPurchase to delete, cannot be null.</param>
    ''' <param name="criteria">criteria for the delete, eg: "lastname = 'foo'"</param>
    ''' <param name="transaction">transaction to execute within</param>
    ''' <param name="connectionStringName">The instance name of the database in the configuration file</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal i_itempurchase As i_ItemPurchase, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing

        Dim sb As New StringBuilder()

        sb.AppendFormat("delete from i_ItemPurchase")

        ' append where clause
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where ItempurchaseId =  {0}", db.BuildParameterName("ItempurchaseId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If


        ' use a try/finally block to ensure that the command object gets disposed
        ' even if an exception occurs.
        Try

            ' create the DbCommand object from the sql statement
            dbCommand = db.GetSqlStringCommand(sb.ToString())


            ' iterate through the properties of the passed in 'i_itempurchase', adding parameters 
            ' to the SQL statement and setting the parameter value.

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ItempurchaseId"), DbType.Int32, i_itempurchase.ItempurchaseId)

            End If


            ' execute the command object
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' Ensure that the DbCommand is properly disposed.

            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                If dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

    End Function

#End Region

#Region "Custom Methods"
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_ItemPurchase)

        Dim sqlCommand As String = "select * from i_ItemPurchase"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand + " where " + criteria
        End If

        Dim db As Database

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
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

            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If

        End Try

    End Function


    Public Shared Function Retrieve() As List(Of i_ItemPurchase)

        Dim i_itempurchaseList As List(Of i_ItemPurchase) = Retrieve(String.Empty, String.Empty)
        Return i_itempurchaseList

    End Function
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_ItemPurchase)

        Dim i_itempurchaseList As List(Of i_ItemPurchase) = Retrieve(criteria, String.Empty)
        Return i_itempurchaseList

    End Function

    Public Shared Function RetrieveByKey(ByVal itempurchaseid As Int32, ByVal connectionStringName As String) As i_ItemPurchase
        Dim i_itempurchaseList As List(Of i_ItemPurchase) = Retrieve(String.Format("ItempurchaseId = {0}", itempurchaseid), connectionStringName)
        If i_itempurchaseList.Count = 0 Then
            Return Nothing
        Else
            Return i_itempurchaseList(0)
        End If

    End Function
    Public Shared Function RetrieveByKey(ByVal itempurchaseid As Int32) As i_ItemPurchase
        Dim i_itempurchase As i_ItemPurchase = RetrieveByKey(itempurchaseid, String.Empty)
        Return i_itempurchase
    End Function
    ' Builds a i_itempurchaseList from the passed in DataReader.	
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_ItemPurchase)

        Dim i_itempurchaseList As New List(Of i_ItemPurchase)

        Do While dataReader.Read()

            Dim i_itempurchase As New i_ItemPurchase()

            '' Check for null values and handle appropriately

            If Not dataReader("ItempurchaseId") Is DBNull.Value Then
                i_itempurchase.ItempurchaseId = dataReader("ItempurchaseId")
            End If

            If Not dataReader("OrgElementId") Is DBNull.Value Then
                i_itempurchase.OrgElementId = dataReader("OrgElementId")
            End If

            If Not dataReader("BillDate") Is DBNull.Value Then
                i_itempurchase.BillDate = dataReader("BillDate")
            End If

            If Not dataReader("BillNumber") Is DBNull.Value Then
                i_itempurchase.BillNumber = dataReader("BillNumber")
            End If

            If Not dataReader("SupplierId") Is DBNull.Value Then
                i_itempurchase.SupplierId = dataReader("SupplierId")
            End If

            If Not dataReader("OrgElementDepartmentId") Is DBNull.Value Then
                i_itempurchase.OrgElementDepartmentId = dataReader("OrgElementDepartmentId")
            End If

            If Not dataReader("Remarks") Is DBNull.Value Then
                i_itempurchase.Remarks = dataReader("Remarks")
            End If

            If Not dataReader("TotalAmount") Is DBNull.Value Then
                i_itempurchase.TotalAmount = dataReader("TotalAmount")
            End If

            If Not dataReader("PaymentMode") Is DBNull.Value Then
                i_itempurchase.PaymentMode = dataReader("PaymentMode")
            End If

            If Not dataReader("ChequeDDNumber") Is DBNull.Value Then
                i_itempurchase.ChequeDDNumber = dataReader("ChequeDDNumber")
            End If

            If Not dataReader("PaymentDate") Is DBNull.Value Then
                i_itempurchase.PaymentDate = dataReader("PaymentDate")
            End If

            If Not dataReader("Type") Is DBNull.Value Then
                i_itempurchase.Type = dataReader("Type")
            End If

            If Not dataReader("PassFlag") Is DBNull.Value Then
                i_itempurchase.PassFlag = dataReader("PassFlag")
            End If

            If Not dataReader("PassedBy") Is DBNull.Value Then
                i_itempurchase.PassedBy = dataReader("PassedBy")
            End If

            If Not dataReader("CreatedBy") Is DBNull.Value Then
                i_itempurchase.CreatedBy = dataReader("CreatedBy")
            End If

            If Not dataReader("CreatedOn") Is DBNull.Value Then
                i_itempurchase.CreatedOn = dataReader("CreatedOn")
            End If

            If Not dataReader("LastModifiedBy") Is DBNull.Value Then
                i_itempurchase.LastModifiedBy = dataReader("LastModifiedBy")
            End If

            If Not dataReader("LastModifiedOn") Is DBNull.Value Then
                i_itempurchase.LastModifiedOn = dataReader("LastModifiedOn")
            End If

            If Not dataReader("PVNo") Is DBNull.Value Then
                i_itempurchase.PVNo = dataReader("PVNo")
            End If


            i_itempurchaseList.Add(i_itempurchase)
        Loop

        Return i_itempurchaseList

    End Function

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_ItemPurchase)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim i_itempurchaseList As New List(Of i_ItemPurchase)
        Dim i_itempurchase As New i_ItemPurchase()

        Dim propertyInfos As System.Reflection.PropertyInfo() = i_itempurchase.[GetType]().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1

            dr = dt.Rows(i)
            i_itempurchase = New i_ItemPurchase()

            For Each pi As System.Reflection.PropertyInfo In propertyInfos

                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(i_itempurchase, Nothing, Nothing)
                Else
                    pi.SetValue(i_itempurchase, dr(pi.Name), Nothing)
                End If
            Next
            i_itempurchaseList.Add(i_itempurchase)
        Next
        i_itempurchase = Nothing
        propertyInfos = Nothing
        Return i_itempurchaseList
    End Function
    Public Shared Function ToDataTable(ByVal i_itempurchaseList As List(Of i_ItemPurchase)) As DataTable

        If i_itempurchaseList.Count = 0 Then
            Return Nothing
        End If

        Dim propertyInfos As PropertyInfo() = i_itempurchaseList(0).[GetType]().GetProperties()

        Dim dt As New DataTable()
        Dim i As Integer = 0

        While i < propertyInfos.Length

            Dim pi As PropertyInfo = propertyInfos(i)


            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If


            i = i + 1
        End While

        Dim dr As DataRow

        For i = 0 To i_itempurchaseList.Count - 1
            Dim c As i_ItemPurchase = i_itempurchaseList(i)
            dr = dt.NewRow()

            For Each pi As PropertyInfo In propertyInfos
                If pi.GetValue(c, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(c, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
        Next

        dr = Nothing
        propertyInfos = Nothing
        Return dt
    End Function
#End Region
End Class

End Namespace
