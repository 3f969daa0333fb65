Imports System.Data.Common
Imports System.Text

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

#Region "i_InventoryRegisterDalc"

''' <summary>
''' A data access component class for core database table i_InventoryRegister
''' </summary>
Public Class i_InventoryRegisterDalc

#Region "Insert Method"

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister)
        Insert(i_inventoryregister, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByVal connectionStringName As String)
        Insert(i_inventoryregister, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    ''' <param name="InventoryRegisterId">outputs newly generated InventoryRegisterId</param>    
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByRef InventoryRegisterId As Integer)
        Insert(i_inventoryregister, Nothing, String.Empty, InventoryRegisterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    ''' <param name="InventoryRegisterId">outputs newly generated InventoryRegisterId</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByVal connectionStringName As String, ByRef InventoryRegisterId As Integer)
        Insert(i_inventoryregister, Nothing, connectionStringName, InventoryRegisterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    ''' <param name="transaction">Transaction to run this insert command under</param>
    ''' <param name="InventoryRegisterId">outputs newly generated InventoryRegisterId</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction, ByRef InventoryRegisterId As Integer)
        Insert(i_inventoryregister, transaction, String.Empty, InventoryRegisterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(i_inventoryregister, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction)
        Insert(i_inventoryregister, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts a record into the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to insert</param>
    ''' <param name="transaction">Transaction to run this insert command under</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    ''' <param name="InventoryRegisterId">outputs newly generated InventoryRegisterId</param>
    Public Overloads Shared Sub Insert(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InventoryRegisterId As Integer)
        ' Create a database
        Dim db As Database
        ' Check if connectionStringName is empty or null
        If String.IsNullOrEmpty(connectionStringName) Then
            ' Create default database
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' Create database with connectionstring name
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As String = String.Empty
        ' Create Sql Statement
        Dim sqlCommandBuilder As New StringBuilder
        sqlCommandBuilder.Append("insert into i_InventoryRegister(")
        sqlCommandBuilder.Append("[TransactionDate], [ModeOfTransaction], [TransactionType], [OrgElementId], [OrgElementDepartmentId], [Type], [Remarks], [GroupId], [PurchaseFlag], [ItemPurchaseId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommandBuilder.Append(") values( ")
        sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("TransactionDate"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("ModeOfTransaction"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentId"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Type"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("GroupId"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("PurchaseFlag"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("ItemPurchaseId"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommandBuilder.Append(")")
        sqlCommandBuilder.Append(" select scope_identity()")

        ' Retrieve the generated SQL Statement
        sqlCommand = sqlCommandBuilder.ToString()

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand)
        Dim paramvalue As Object
        ' Map params

        If i_inventoryregister.TransactionDate.HasValue AndAlso i_inventoryregister.TransactionDate.Value <> DateTime.MinValue Then
            paramvalue = i_inventoryregister.TransactionDate
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, paramvalue)

        If i_inventoryregister.ModeOfTransaction.HasValue Then
            paramvalue = i_inventoryregister.ModeOfTransaction
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, paramvalue)

        If i_inventoryregister.TransactionType.HasValue Then
            paramvalue = i_inventoryregister.TransactionType
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, paramvalue)

        If i_inventoryregister.OrgElementId.HasValue Then
            paramvalue = i_inventoryregister.OrgElementId
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, paramvalue)

        If i_inventoryregister.OrgElementDepartmentId.HasValue Then
            paramvalue = i_inventoryregister.OrgElementDepartmentId
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, paramvalue)

        If i_inventoryregister.Type.HasValue Then
            paramvalue = i_inventoryregister.Type
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, paramvalue)

        If i_inventoryregister.Remarks IsNot Nothing Then
            paramvalue = i_inventoryregister.Remarks
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramvalue)

        If i_inventoryregister.GroupId.HasValue Then
            paramvalue = i_inventoryregister.GroupId
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, paramvalue)

        If i_inventoryregister.PurchaseFlag IsNot Nothing Then
            paramvalue = i_inventoryregister.PurchaseFlag
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PurchaseFlag"), DbType.String, paramvalue)

        If i_inventoryregister.ItemPurchaseId.HasValue Then
            paramvalue = i_inventoryregister.ItemPurchaseId
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ItemPurchaseId"), DbType.Int32, paramvalue)

        If i_inventoryregister.CreatedBy.HasValue Then
            paramvalue = i_inventoryregister.CreatedBy
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramvalue)

        If i_inventoryregister.CreatedOn.HasValue AndAlso i_inventoryregister.CreatedOn.Value <> DateTime.MinValue Then
            paramvalue = i_inventoryregister.CreatedOn
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramvalue)

        If i_inventoryregister.LastModifiedBy.HasValue Then
            paramvalue = i_inventoryregister.LastModifiedBy
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramvalue)

        If i_inventoryregister.LastModifiedOn.HasValue AndAlso i_inventoryregister.LastModifiedOn.Value <> DateTime.MinValue Then
            paramvalue = i_inventoryregister.LastModifiedOn
        Else
            paramvalue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramvalue)

        Try
            ' Execute the query
            If transaction Is Nothing Then
                InventoryRegisterId = CInt(db.ExecuteScalar(dbCommand))
            Else
                InventoryRegisterId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Updates a record in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to update</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister) As Integer
        Return Update(i_inventoryregister, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to update</param>
    ''' <param name="transaction">Transaction to run this update command under</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction) As Integer
        Return Update(i_inventoryregister, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to update</param>
    ''' <param name="transaction">Transaction to run this update command under</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(i_inventoryregister, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates records in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">Values to update</param>
    ''' <param name="criteria">Where clause selecting the records to update</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister, ByVal criteria As String) As Integer
        Return Update(i_inventoryregister, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates records in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">Values to update</param>
    ''' <param name="criteria">Where clause selecting the records to update</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(i_inventoryregister, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates records in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">Values to update</param>
    ''' <param name="criteria">Where clause selecting the records to update</param>
    ''' <param name="transaction">Transaction to run this update command under</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(i_inventoryregister, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates records in the i_InventoryRegister table
    ''' </summary>
    ''' <param name="i_inventoryregister">Values to update</param>
    ''' <param name="criteria">Where clause selecting the records to update; when empty the record with the entity's key is updated</param>
    ''' <param name="transaction">Transaction to run this update command under</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    Public Overloads Shared Function Update(ByVal i_inventoryregister As i_InventoryRegister, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Create a database
        Dim db As Database
        ' Check if connectionStringName is empty or null
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As String = String.Empty
        ' Create Sql Statement
        Dim sqlCommandBuilder As New StringBuilder


        If i_inventoryregister.TransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If

        If i_inventoryregister.ModeOfTransaction.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("ModeOfTransaction = {0}", db.BuildParameterName("ModeOfTransaction"))
        End If

        If i_inventoryregister.TransactionType.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
        End If

        If i_inventoryregister.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If

        If i_inventoryregister.OrgElementDepartmentId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
        End If

        If i_inventoryregister.Type.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
        End If

        If i_inventoryregister.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If i_inventoryregister.GroupId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
        End If

        If i_inventoryregister.PurchaseFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("PurchaseFlag = {0}", db.BuildParameterName("PurchaseFlag"))
        End If

        If i_inventoryregister.ItemPurchaseId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("ItemPurchaseId = {0}", db.BuildParameterName("ItemPurchaseId"))
        End If

        If i_inventoryregister.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If i_inventoryregister.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If i_inventoryregister.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If i_inventoryregister.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString()) Then
                sqlCommandBuilder.Append(", ")
            End If
            sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        If sqlCommandBuilder.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommandBuilder.AppendFormat("  where  InventoryRegisterId = {0}", db.BuildParameterName("InventoryRegisterId"))
        Else
            sqlCommandBuilder.AppendFormat(" where {0}", criteria)
        End If
        sqlCommandBuilder.Insert(0, "update i_InventoryRegister set ")
        ' Retrieve the generated SQL Statement
        sqlCommand = sqlCommandBuilder.ToString()

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand)

        If i_inventoryregister.TransactionDate.HasValue Then
            If i_inventoryregister.TransactionDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, i_inventoryregister.TransactionDate)
            End If
        End If

        If i_inventoryregister.ModeOfTransaction.HasValue Then
            If i_inventoryregister.ModeOfTransaction.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransaction"), DbType.Int32, i_inventoryregister.ModeOfTransaction)
            End If
        End If

        If i_inventoryregister.TransactionType.HasValue Then
            If i_inventoryregister.TransactionType.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, i_inventoryregister.TransactionType)
            End If
        End If

        If i_inventoryregister.OrgElementId.HasValue Then
            If i_inventoryregister.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, i_inventoryregister.OrgElementId)
            End If
        End If

        If i_inventoryregister.OrgElementDepartmentId.HasValue Then
            If i_inventoryregister.OrgElementDepartmentId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, i_inventoryregister.OrgElementDepartmentId)
            End If
        End If

        If i_inventoryregister.Type.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.Boolean, i_inventoryregister.Type)
        End If

        If i_inventoryregister.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, i_inventoryregister.Remarks)
        End If

        If i_inventoryregister.GroupId.HasValue Then
            If i_inventoryregister.GroupId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, i_inventoryregister.GroupId)
            End If
        End If

        If i_inventoryregister.PurchaseFlag IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PurchaseFlag"), DbType.String, i_inventoryregister.PurchaseFlag)
        End If

        If i_inventoryregister.ItemPurchaseId.HasValue Then
            If i_inventoryregister.ItemPurchaseId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ItemPurchaseId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ItemPurchaseId"), DbType.Int32, i_inventoryregister.ItemPurchaseId)
            End If
        End If

        If i_inventoryregister.CreatedBy.HasValue Then
            If i_inventoryregister.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_inventoryregister.CreatedBy)
            End If
        End If

        If i_inventoryregister.CreatedOn.HasValue Then
            If i_inventoryregister.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_inventoryregister.CreatedOn)
            End If
        End If

        If i_inventoryregister.LastModifiedBy.HasValue Then
            If i_inventoryregister.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_inventoryregister.LastModifiedBy)
            End If
        End If

        If i_inventoryregister.LastModifiedOn.HasValue Then
            If i_inventoryregister.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_inventoryregister.LastModifiedOn)
            End If
        End If


        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterId"), DbType.Int32, i_inventoryregister.InventoryRegisterId)
        End If

        Dim returnValue As Integer
        Try
            ' Execute the query
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return returnValue
    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' Deletes a record from the i_InventoryRegister table by its primary key
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to delete</param>
    Public Overloads Shared Function Delete(ByVal i_inventoryregister As i_InventoryRegister) As Integer
        Return Delete(i_inventoryregister, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the i_InventoryRegister table by its primary key
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to delete</param>
    ''' <param name="transaction">Transaction to run this delete command under</param>
    Public Overloads Shared Function Delete(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction) As Integer
        Return Delete(i_inventoryregister, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a record from the i_InventoryRegister table by its primary key
    ''' </summary>
    ''' <param name="i_inventoryregister">i_InventoryRegister to delete</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    ''' <param name="transaction">Transaction to run this delete command under</param>
    Public Overloads Shared Function Delete(ByVal i_inventoryregister As i_InventoryRegister, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(i_inventoryregister, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes records from the i_InventoryRegister table
    ''' </summary>
    ''' <param name="criteria">Where clause selecting the records to delete</param>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the i_InventoryRegister table
    ''' </summary>
    ''' <param name="criteria">Where clause selecting the records to delete</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes records from the i_InventoryRegister table
    ''' </summary>
    ''' <param name="criteria">Where clause selecting the records to delete</param>
    ''' <param name="transaction">Transaction to run this delete command under</param>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes records from the i_InventoryRegister table
    ''' </summary>
    ''' <param name="criteria">Where clause selecting the records to delete; when empty the record with the entity's key is deleted</param>
    ''' <param name="i_inventoryregister">i_InventoryRegister to delete</param>
    ''' <param name="transaction">Transaction to run this delete command under</param>
    ''' <param name="connectionStringName">Name of the connection string found under connectionStrings element in configuration element of config file</param>
    Public Overloads Shared Function Delete(ByVal i_inventoryregister As i_InventoryRegister, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Create a database
        Dim db As Database
        ' Check if connectionStringName is empty or null
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim sqlCommand As String = String.Empty
        ' Create Sql Statement
        Dim sqlCommandBuilder As New StringBuilder
        sqlCommandBuilder.AppendFormat("delete from i_InventoryRegister")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommandBuilder.AppendFormat(" where InventoryRegisterId =  {0}", db.BuildParameterName("InventoryRegisterId"))
        Else
            sqlCommandBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' Retrieve the generated SQL Statement
        sqlCommand = sqlCommandBuilder.ToString()

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand)

        ' Map params
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InventoryRegisterId"), DbType.Int32, i_inventoryregister.InventoryRegisterId)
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
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return returnValue
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_InventoryRegister)
        Dim sqlCommand As String = "select * from i_InventoryRegister"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        Dim db As Database
        ' Check if connectionStringName is empty or null
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Overloads Shared Function Retrieve() As List(Of i_InventoryRegister)
        Dim i_inventoryregisterList As List(Of i_InventoryRegister) = Retrieve(String.Empty, String.Empty)
        Return i_inventoryregisterList
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of i_InventoryRegister)
        Dim i_inventoryregisterList As List(Of i_InventoryRegister) = Retrieve(criteria, String.Empty)
        Return i_inventoryregisterList
    End Function

    Public Overloads Shared Function RetrieveByKey(ByVal inventoryregisterid As Integer, ByVal connectionStringName As String) As i_InventoryRegister
        Dim i_inventoryregisterList As List(Of i_InventoryRegister) = Retrieve(String.Format("InventoryRegisterId = {0}", inventoryregisterid), connectionStringName)

        If i_inventoryregisterList.Count = 0 Then
            Return Nothing
        End If

        Return i_inventoryregisterList(0)
    End Function

    Public Overloads Shared Function RetrieveByKey(ByVal inventoryregisterid As Integer) As i_InventoryRegister
        Return RetrieveByKey(inventoryregisterid, String.Empty)
    End Function

#End Region

#Region "BuildList Method"

    ''' <summary>
    ''' Retrieves a list of inventory register entries from the open data reader
    ''' </summary>
    ''' <returns>List of inventory register entries</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_InventoryRegister)
        Dim i_inventoryregisterList As New List(Of i_InventoryRegister)
        While dataReader.Read()
            Dim i_inventoryregister As New i_InventoryRegister()
            If Not IsDBNull(dataReader("InventoryRegisterId")) Then _
                i_inventoryregister.InventoryRegisterId = CInt(dataReader("InventoryRegisterId"))
            If Not IsDBNull(dataReader("TransactionDate")) Then _
                i_inventoryregister.TransactionDate = CDate(dataReader("TransactionDate"))
            If Not IsDBNull(dataReader("ModeOfTransaction")) Then _
                i_inventoryregister.ModeOfTransaction = CInt(dataReader("ModeOfTransaction"))
            If Not IsDBNull(dataReader("TransactionType")) Then _
                i_inventoryregister.TransactionType = CInt(dataReader("TransactionType"))
            If Not IsDBNull(dataReader("OrgElementId")) Then _
                i_inventoryregister.OrgElementId = CInt(dataReader("OrgElementId"))
            If Not IsDBNull(dataReader("OrgElementDepartmentId")) Then _
                i_inventoryregister.OrgElementDepartmentId = CInt(dataReader("OrgElementDepartmentId"))
            If Not IsDBNull(dataReader("Type")) Then _
                i_inventoryregister.Type = CBool(dataReader("Type"))
            If Not IsDBNull(dataReader("Remarks")) Then _
                i_inventoryregister.Remarks = CStr(dataReader("Remarks"))
            If Not IsDBNull(dataReader("GroupId")) Then _
                i_inventoryregister.GroupId = CInt(dataReader("GroupId"))
            If Not IsDBNull(dataReader("PurchaseFlag")) Then _
                i_inventoryregister.PurchaseFlag = CStr(dataReader("PurchaseFlag"))
            If Not IsDBNull(dataReader("ItemPurchaseId")) Then _
                i_inventoryregister.ItemPurchaseId = CInt(dataReader("ItemPurchaseId"))
            If Not IsDBNull(dataReader("CreatedBy")) Then _
                i_inventoryregister.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then _
                i_inventoryregister.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                i_inventoryregister.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                i_inventoryregister.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            i_inventoryregisterList.Add(i_inventoryregister)
        End While
        Return i_inventoryregisterList
    End Function

#End Region

#Region "ListToDataTable Method"

    ''' <summary>
    ''' Converts a table to the corresponding list of objects
    ''' </summary>
    ''' <param name="dt">DataTable to convert</param>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_InventoryRegister)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim i_inventoryregisterList As New List(Of i_InventoryRegister)
        Dim row As DataRow
        Dim i_inventoryregister As New i_InventoryRegister()
        Dim obFields As Reflection.PropertyInfo() = i_inventoryregister.GetType().GetProperties()
        Dim i As Integer
        'Get Total DataRows to be converted
        For i = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            'Create and initialize each property of object
            i_inventoryregister = New i_InventoryRegister()

            For Each objFields As Reflection.PropertyInfo In obFields
                If (row(objFields.Name) Is DBNull.Value) Then
                    objFields.SetValue(i_inventoryregister, Nothing, Nothing)
                Else
                    objFields.SetValue(i_inventoryregister, row(objFields.Name), Nothing)
                End If
            Next

            'Add the created object to List
            i_inventoryregisterList.Add(i_inventoryregister)
        Next
        i_inventoryregister = Nothing
        obFields = Nothing
        Return i_inventoryregisterList
    End Function

    ''' <summary>
    ''' Converts a list of objects to the corresponding table
    ''' </summary>
    ''' <param name="i_inventoryregisterList">List of objects to convert</param>
    Public Shared Function ToDataTable(ByVal i_inventoryregisterList As List(Of i_InventoryRegister)) As DataTable
        If i_inventoryregisterList.Count = 0 Then Return Nothing
        Dim properties As Reflection.PropertyInfo() = i_inventoryregisterList(0).GetType().GetProperties()
        Dim table As New DataTable
        Dim i As Integer = 0
        While i < properties.Length
            Dim propertyInfo As System.Reflection.PropertyInfo = properties(i)
            If propertyInfo.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
            i = i + 1
        End While

        i = 0
        Dim row As DataRow
        While i < i_inventoryregisterList.Count
            Dim entity As i_InventoryRegister = i_inventoryregisterList(i)
            row = table.NewRow()
            Dim j As Integer = 0
            While j < properties.Length
                Dim propertyInfo As System.Reflection.PropertyInfo = properties(j)
                If propertyInfo.GetValue(entity, Nothing) Is Nothing Then
                    row(propertyInfo.Name) = DBNull.Value
                Else
                    row(propertyInfo.Name) = propertyInfo.GetValue(entity, Nothing)
                End If
                j = j + 1
            End While
            table.Rows.Add(row)
            i = i + 1
        End While
        row = Nothing
        properties = Nothing
        Return table
    End Function

#End Region

End Class

#End Region

End Namespace
