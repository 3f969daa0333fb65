#Region " Namespace "
Option Strict On
Option Explicit On
Option Infer On
Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

#Region " b_NPAMasterDalc "
Namespace DataAccessLayer
''' <summary>
'''The data access layer class that contains methods to insert, update, delete,
''' list and retreive records from the database.
''' </summary>
Public Class b_NPAMasterDalc

#Region "Insert Method"

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster)
        Dim NPAMasterId As Int32 = 0
        Insert(b_npamaster, Nothing, String.Empty, NPAMasterId)
    End Sub

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal connectionStringName As String)
        Dim NPAMasterId As Int32 = 0
        Insert(b_npamaster, Nothing, connectionStringName, NPAMasterId)
    End Sub

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByRef NPAMasterId As Int32)
        Insert(b_npamaster, Nothing, String.Empty, NPAMasterId)
    End Sub

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal connectionStringName As String, ByRef NPAMasterId As Int32)
        Insert(b_npamaster, Nothing, connectionStringName, NPAMasterId)
    End Sub

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction, ByRef NPAMasterId As Int32)
        Insert(b_npamaster, transaction, String.Empty, NPAMasterId)
    End Sub

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim NPAMasterId As Int32 = 0
        Insert(b_npamaster, transaction, connectionStringName, NPAMasterId)
    End Sub

    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction)
        Dim NPAMasterId As Int32 = 0
        Insert(b_npamaster, transaction, String.Empty, NPAMasterId)
    End Sub

    ''' <summary>
    '''The insert method that inserts values of the b_NPAMaster object in the database.
    ''' </summary>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object to be inserted in the database.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <param name="NPAMasterId">
    ''' The auto increment primary key of the table to be inserted.
    ''' </param>
    ''' <remarks>
    ''' If the transaction object is Nothing then an transactionless execution of command object is done.
    ''' If the connection overriding needs to be done then the parameter connectionString is used,
    ''' otherwise the default connectionString from configuration file is used.
    ''' </remarks>
    Public Shared Sub Insert(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NPAMasterId As Int32)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmdText As StringBuilder = New StringBuilder

        cmdText.Append("insert into b_NPAMaster(")
        cmdText.Append("[NPAClassMasterId], [PeriodFrom], [PeriodTo], [SecuredProvision], [UnSecuredProvision], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [NonPeriodFrom], [NonPeriodTo]")
        cmdText.Append(") values( ")
        cmdText.AppendFormat("{0}", db.BuildParameterName("NPAClassMasterId"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("PeriodFrom"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("PeriodTo"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("SecuredProvision"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("UnSecuredProvision"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("NonPeriodFrom"))
        cmdText.AppendFormat(", {0}", db.BuildParameterName("NonPeriodTo"))
        cmdText.Append(")")

        cmdText.Append(" select scope_identity()")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(cmdText.ToString())

        Dim cmdParamValue As Object
        If b_npamaster.NPAClassMasterId IsNot Nothing Then
            cmdParamValue = b_npamaster.NPAClassMasterId
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, cmdParamValue)

        If b_npamaster.PeriodFrom IsNot Nothing Then
            cmdParamValue = b_npamaster.PeriodFrom
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PeriodFrom"), DbType.Int32, cmdParamValue)

        If b_npamaster.PeriodTo IsNot Nothing Then
            cmdParamValue = b_npamaster.PeriodTo
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PeriodTo"), DbType.Int32, cmdParamValue)

        If b_npamaster.SecuredProvision IsNot Nothing Then
            cmdParamValue = b_npamaster.SecuredProvision
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SecuredProvision"), DbType.Decimal, cmdParamValue)

        If b_npamaster.UnSecuredProvision IsNot Nothing Then
            cmdParamValue = b_npamaster.UnSecuredProvision
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, cmdParamValue)

        If b_npamaster.CreatedBy IsNot Nothing Then
            cmdParamValue = b_npamaster.CreatedBy
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, cmdParamValue)

        If b_npamaster.CreatedOn IsNot Nothing AndAlso b_npamaster.CreatedOn.Value <> DateTime.MinValue Then
            cmdParamValue = b_npamaster.CreatedOn
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, cmdParamValue)

        If b_npamaster.LastModifiedBy IsNot Nothing Then
            cmdParamValue = b_npamaster.LastModifiedBy
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, cmdParamValue)

        If b_npamaster.LastModifiedOn IsNot Nothing AndAlso b_npamaster.LastModifiedOn.Value <> DateTime.MinValue Then
            cmdParamValue = b_npamaster.LastModifiedOn
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, cmdParamValue)

        If b_npamaster.NonPeriodFrom IsNot Nothing Then
            cmdParamValue = b_npamaster.NonPeriodFrom
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NonPeriodFrom"), DbType.Int32, cmdParamValue)

        If b_npamaster.NonPeriodTo IsNot Nothing Then
            cmdParamValue = b_npamaster.NonPeriodTo
        Else
            cmdParamValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NonPeriodTo"), DbType.Int32, cmdParamValue)

        Try
            If transaction Is Nothing Then
                ' get the primary key
                NPAMasterId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ' get the primary key
                NPAMasterId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster object in the database.
    ''' </summary>
    ''' <remarks>
    ''' No transaction and the default connectionstring from configuration will be used.
    ''' The field b_npamaster.NPAMasterId will be used in the update clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster) As Integer
        Dim affectedRows As Integer = Update(b_npamaster, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster object in the database.
    ''' </summary>
    ''' <remarks>
    ''' The default connectionstring from configuration will be used.
    ''' The field b_npamaster.NPAMasterId will be used in the update clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Update(b_npamaster, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster object in the database.
    ''' </summary>
    ''' <remarks>
    ''' The connectionstring overriding can be done through parameter connectionStringName.
    ''' The field b_npamaster.NPAMasterId will be used in the update clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Update(b_npamaster, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster object in the database.
    ''' </summary>
    ''' <remarks>
    ''' No transaction and the default connectionstring from configuration will be used.
    ''' Values of Object b_npamaster will be used in the update clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' The object criteria can be used to update the values of the object in the database.
    ''' </param>
    ''' <param name="criteria">
    ''' The custom criteria to be used as where clause in the update command.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal criteria As String) As Integer
        Dim affectedRows As Integer = Update(b_npamaster, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster object in the database.
    ''' </summary>
    ''' <remarks>
    ''' No transaction is used to execute this update method.
    ''' Values of Object b_npamaster will be used in the update clause.
    ''' The connectionstring overriding can be done through parameter connectionStringName.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' The object criteria can be used to update the values of the object in the database.
    ''' </param>
    ''' <param name="criteria">
    ''' The custom criteria to be used as where clause in the update command.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Update(b_npamaster, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster object in the database.
    ''' </summary>
    ''' <remarks>
    ''' The default connectionstring from configuration will be used.
    ''' Values of Object b_npamaster will be used in the update clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' The object criteria can be used to update the values of the object in the database.
    ''' </param>
    ''' <param name="criteria">
    ''' The custom criteria to be used as where clause in the update command.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Update(b_npamaster, criteria, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The update method that updates values of b_NPAMaster objects in the database.
    ''' </summary>
    ''' <remarks>
    ''' If the transaction object is Nothing then an transactionless execution of command object is done.
    ''' If the connection overriding needs to be done then the parameter connectionString is used,
    ''' otherwise the default connectionString from configuration file is used.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to updated in the database.
    ''' The object criteria can be used to update the values of the object in the database.
    ''' </param>
    ''' <param name="criteria">
    ''' The custom criteria to be used as where clause in the update command.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Update(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql As New StringBuilder

        If (b_npamaster.NPAClassMasterId IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("NPAClassMasterId = {0}", db.BuildParameterName("NPAClassMasterId"))
        End If

        If (b_npamaster.PeriodFrom IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("PeriodFrom = {0}", db.BuildParameterName("PeriodFrom"))
        End If

        If (b_npamaster.PeriodTo IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("PeriodTo = {0}", db.BuildParameterName("PeriodTo"))
        End If

        If (b_npamaster.SecuredProvision IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("SecuredProvision = {0}", db.BuildParameterName("SecuredProvision"))
        End If

        If (b_npamaster.UnSecuredProvision IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("UnSecuredProvision = {0}", db.BuildParameterName("UnSecuredProvision"))
        End If

        If (b_npamaster.CreatedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If (b_npamaster.CreatedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If (b_npamaster.LastModifiedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If (b_npamaster.LastModifiedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If (b_npamaster.NonPeriodFrom IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("NonPeriodFrom = {0}", db.BuildParameterName("NonPeriodFrom"))
        End If

        If (b_npamaster.NonPeriodTo IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("NonPeriodTo = {0}", db.BuildParameterName("NonPeriodTo"))
        End If

        If sql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  NPAMasterId = {0}", db.BuildParameterName("NPAMasterId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sql.Insert(0, "update b_NPAMaster set ")

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
        If (b_npamaster.NPAClassMasterId IsNot Nothing) Then
            If b_npamaster.NPAClassMasterId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, b_npamaster.NPAClassMasterId)
            End If
        End If

        If (b_npamaster.PeriodFrom IsNot Nothing) Then
            If b_npamaster.PeriodFrom = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PeriodFrom"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PeriodFrom"), DbType.Int32, b_npamaster.PeriodFrom)
            End If
        End If

        If (b_npamaster.PeriodTo IsNot Nothing) Then
            If b_npamaster.PeriodTo = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PeriodTo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PeriodTo"), DbType.Int32, b_npamaster.PeriodTo)
            End If
        End If

        If (b_npamaster.SecuredProvision IsNot Nothing) Then
            If b_npamaster.SecuredProvision = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SecuredProvision"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SecuredProvision"), DbType.Decimal, b_npamaster.SecuredProvision)
            End If
        End If

        If (b_npamaster.UnSecuredProvision IsNot Nothing) Then
            If b_npamaster.UnSecuredProvision = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("UnSecuredProvision"), DbType.Decimal, b_npamaster.UnSecuredProvision)
            End If
        End If

        If (b_npamaster.CreatedBy IsNot Nothing) Then
            If b_npamaster.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_npamaster.CreatedBy)
            End If
        End If

        If (b_npamaster.CreatedOn IsNot Nothing) Then
            If b_npamaster.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_npamaster.CreatedOn)
            End If
        End If

        If (b_npamaster.LastModifiedBy IsNot Nothing) Then
            If b_npamaster.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_npamaster.LastModifiedBy)
            End If
        End If

        If (b_npamaster.LastModifiedOn IsNot Nothing) Then
            If b_npamaster.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_npamaster.LastModifiedOn)
            End If
        End If

        If (b_npamaster.NonPeriodFrom IsNot Nothing) Then
            If b_npamaster.NonPeriodFrom = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NonPeriodFrom"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("NonPeriodFrom"), DbType.Int32, b_npamaster.NonPeriodFrom)
            End If
        End If

        If (b_npamaster.NonPeriodTo IsNot Nothing) Then
            If b_npamaster.NonPeriodTo = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NonPeriodTo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("NonPeriodTo"), DbType.Int32, b_npamaster.NonPeriodTo)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("NPAMasterId"), DbType.Int32, b_npamaster.NPAMasterId)
        End If

        Dim affectedRows As Integer
        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(dbCommand)
            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
        Return affectedRows
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' No transaction and the default connectionstring from configuration will be used.
    ''' The field b_npamaster.NPAMasterId will be used in the delete clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to deleted in the database.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster) As Integer
        Dim affectedRows As Integer = Delete(b_npamaster, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' The default connectionstring from configuration will be used.
    ''' The field b_npamaster.NPAMasterId will be used in the delete clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to deleted in the database.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(b_npamaster, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' The connectionstring overriding can be done through parameter connectionStringName.
    ''' The field b_npamaster.NPAMasterId will be used in the delete clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to deleted in the database.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(b_npamaster, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' No transaction and the default connectionstring from configuration will be used.
    ''' The parameters in criteria string will be used in delete clause.
    ''' </remarks>
    ''' <param name="criteria">
    ''' The criteria can be used to delete values of object from the database.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' No transaction is used to execute this delete method.
    ''' The connectionStringName overriding can be done through parameter connectionStringName.
    ''' The parameters in criteria string will be used in delete clause.
    ''' </remarks>
    ''' <param name="criteria">
    ''' The criteria can be used to delete values of object from the database.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' The default connectionstring from configuration will be used.
    ''' The parameters in criteria string will be used in delete clause.
    ''' </remarks>
    ''' <param name="criteria">
    ''' The criteria can be used to delete values of object from the database.
    ''' </param>
    ''' <param name="transaction">
    ''' The DbTransaction object to be used to execute this command.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The delete method deletes values of b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' If the transaction object is Nothing then an transactionless execution of command object is done.
    ''' If the connection overriding needs to be done then the parameter connectionString is used,
    ''' otherwise the default connectionString from configuration file is used.
    ''' The parameters in criteria string and the values from object will be used in delete clause.
    ''' </remarks>
    ''' <param name="b_npamaster">
    ''' The b_NPAMaster object that need to deleted in the database.
    ''' </param>
    ''' <param name="criteria">
    ''' The criteria can be used to delete values of object from the database.
    ''' </param>
    ''' <returns>No of rows affected as integer.</returns>
    Public Shared Function Delete(ByVal b_npamaster As Pelravia.Bank.Model.b_NPAMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sql As New StringBuilder
        sql.AppendFormat("delete from b_NPAMaster")
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where NPAMasterId =  {0}", db.BuildParameterName("NPAMasterId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("NPAMasterId"), DbType.Int32, b_npamaster.NPAMasterId)
        End If
        Dim affectedRows As Integer
        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(dbCommand)

            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)

            End If
        Catch ex As Exception
            Throw ex

        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
        Return affectedRows
    End Function

#End Region

#Region "ExecuteList method"

    ''' <summary>
    ''' The method that execute list of b_NPAMaster objects from the database.
    ''' </summary>
    ''' <remarks>
    ''' If there are no records in the database then the method returns a empty list.
    ''' </remarks>
    ''' <param name="criteria">
    ''' The method uses the custom criteria string to select values from the database.
    ''' This is a dynamic list generated on the values of criteria.
    ''' </param>
    ''' <param name="connectionStringName">
    ''' The connection string name to override the default connection.
    ''' </param>
    ''' <returns>List of b_NPAMaster objects</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_NPAMaster)
        Dim cmdText As String = "select * from b_NPAMaster"
        If Not String.IsNullOrEmpty(criteria) Then
            cmdText &= " where " & criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dr As DbDataReader = Nothing
        Try
            dr = CType(db.ExecuteReader(CommandType.Text, cmdText), DbDataReader)
            Return BuildList(dr)

        Catch ex As Exception
            Throw ex

        Finally
            If (dr IsNot Nothing) AndAlso (Not dr.IsClosed) Then
                dr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The method that execute list of b_NPAMaster objects from the database.
    ''' </summary>
    ''' <remarks>
    ''' If there are no records in the database then the method returns a empty list.
    ''' </remarks>
    ''' <returns>List of b_NPAMaster objects</returns>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_NPAMaster)
        Dim b_npamasterList As List(Of Pelravia.Bank.Model.b_NPAMaster) = Retrieve(String.Empty, String.Empty)
        Return b_npamasterList
    End Function

    ''' <summary>
    ''' The method that execute list of b_NPAMaster objects from the database.
    ''' </summary>
    ''' <remarks>
    ''' If there are no records in the database then the method returns a empty list.
    ''' </remarks>
    ''' <param name="criteria">The method uses the custom criteria string to select values from the database.
    ''' This is a dynamic list generated on the values of criteria.
    ''' </param>
    ''' <returns>List of b_NPAMaster objects</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_NPAMaster)
        Dim b_npamasterList As List(Of Pelravia.Bank.Model.b_NPAMaster) = Retrieve(criteria, String.Empty)
        Return b_npamasterList
    End Function

#End Region

#Region "Retrieve method"

    ''' <summary>
    ''' The method that retrieves values of specified b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' If there are no records in the database, than a null value for the object is returned.
    ''' </remarks>
    ''' <returns>The b_NPAMaster object matching the key values.</returns>
    Public Shared Function RetrieveByKey(ByVal npamasterid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_NPAMaster
        Dim b_npamasterList As List(Of Pelravia.Bank.Model.b_NPAMaster) = Retrieve(String.Format("NPAMasterId = {0}", npamasterid), connectionStringName)
        If (b_npamasterList.Count = 0) Then
            Return Nothing
        End If
        Return b_npamasterList(0)
    End Function

    ''' <summary>
    ''' The method that retrieves values of specified b_NPAMaster object from the database.
    ''' </summary>
    ''' <remarks>
    ''' If there are no records in the database, than a null value for the object is returned.
    ''' </remarks>
    ''' <returns>The b_NPAMaster object matching the key values.</returns>
    Public Shared Function RetrieveByKey(ByVal npamasterid As Int32) As Pelravia.Bank.Model.b_NPAMaster
        Dim b_npamaster As Pelravia.Bank.Model.b_NPAMaster = RetrieveByKey(npamasterid, String.Empty)
        Return b_npamaster
    End Function

#End Region
#Region "BuildList"

    ''' <summary>
    ''' The method returns a list of b_NPAMaster objects from datareader.
    ''' </summary>
    ''' <param name="dataReader">
    ''' The datareader contains the resultset of db values which will be used to build the list.
    ''' </param>
    ''' <returns> List of b_NPAMaster objects.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_NPAMaster)
        Dim b_npamaster As Pelravia.Bank.Model.b_NPAMaster
        Dim b_npamasterList As List(Of Pelravia.Bank.Model.b_NPAMaster) = New List(Of Pelravia.Bank.Model.b_NPAMaster)()

        While dataReader.Read()
            b_npamaster = New Pelravia.Bank.Model.b_NPAMaster

            If Not IsDBNull(dataReader("NPAMasterId")) Then
                b_npamaster.NPAMasterId = CInt(dataReader("NPAMasterId"))
            End If

            If Not IsDBNull(dataReader("NPAClassMasterId")) Then
                b_npamaster.NPAClassMasterId = CInt(dataReader("NPAClassMasterId"))
            End If

            If Not IsDBNull(dataReader("PeriodFrom")) Then
                b_npamaster.PeriodFrom = CInt(dataReader("PeriodFrom"))
            End If

            If Not IsDBNull(dataReader("PeriodTo")) Then
                b_npamaster.PeriodTo = CInt(dataReader("PeriodTo"))
            End If

            If Not IsDBNull(dataReader("SecuredProvision")) Then
                b_npamaster.SecuredProvision = CDec(dataReader("SecuredProvision"))
            End If

            If Not IsDBNull(dataReader("UnSecuredProvision")) Then
                b_npamaster.UnSecuredProvision = CDec(dataReader("UnSecuredProvision"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_npamaster.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_npamaster.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_npamaster.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_npamaster.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            If Not IsDBNull(dataReader("NonPeriodFrom")) Then
                b_npamaster.NonPeriodFrom = CInt(dataReader("NonPeriodFrom"))
            End If

            If Not IsDBNull(dataReader("NonPeriodTo")) Then
                b_npamaster.NonPeriodTo = CInt(dataReader("NonPeriodTo"))
            End If

            b_npamasterList.Add(b_npamaster)
        End While
        Return b_npamasterList
    End Function

#End Region

#Region "ToListOfObjects"

    ''' <summary>
    ''' The method converts a DataTable object into a list of objects of type b_NPAMaster.
    ''' </summary>
    ''' <param name="dt">The DataTable object to be converted into a list of objects.
    ''' </param>
    ''' <returns>List of b_NPAMaster objects.</returns>
    ''' <remarks>
    ''' If there are any null column values in a record of DataTable, then those values are ignored while setting the 
    ''' values in object. The respective properties sets to their default values.
    ''' </remarks>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_NPAMaster)
        Dim b_npamaster As Pelravia.Bank.Model.b_NPAMaster
        Dim objectList As List(Of Pelravia.Bank.Model.b_NPAMaster)
        Dim dr As DataRow
        If (dt.Rows.Count = 0) Then
            Return Nothing
        Else
            objectList = New List(Of Pelravia.Bank.Model.b_NPAMaster)()
            b_npamaster = New Pelravia.Bank.Model.b_NPAMaster()

            Dim properties() As PropertyInfo = b_npamaster.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1

                dr = dt.Rows(i)
                b_npamaster = New Pelravia.Bank.Model.b_NPAMaster()

                For Each [property] As PropertyInfo In properties
                    If (dr([property].Name) Is DBNull.Value) Then
                        [property].SetValue(b_npamaster, Nothing, Nothing)
                    Else
                        [property].SetValue(b_npamaster, dr([property].Name), Nothing)
                    End If
                Next

                objectList.Add(b_npamaster)
            Next
            b_npamaster = Nothing
            properties = Nothing

            Return objectList
        End If
    End Function

#End Region

#Region "ToDataTable"

    ''' <summary>
    ''' The method converts a List of objects of type b_NPAMaster into a DataTable.
    ''' </summary>
    ''' <param name="b_npamasterList">The List of b_NPAMaster objects to be converted into a DataTable.
    ''' </param>
    ''' <returns>DataTable of b_NPAMaster objects.</returns>
    Public Shared Function ToDataTable(ByVal b_npamasterList As List(Of Pelravia.Bank.Model.b_NPAMaster)) As DataTable
        Dim dt As DataTable
        Dim dr As DataRow
        Dim b_npamaster As Pelravia.Bank.Model.b_NPAMaster
        If (b_npamasterList.Count = 0) Then
            Return Nothing
        Else
            Dim properties() As PropertyInfo = b_npamasterList(0).[GetType]().GetProperties()
            dt = New DataTable()

            Dim intCount As Integer = 0
            While intCount < properties.Length

                Dim [property] As PropertyInfo = properties(intCount)
                If ([property].PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If

                intCount = intCount + 1
            End While

            intCount = 0
            While intCount < b_npamasterList.Count

                b_npamaster = b_npamasterList(intCount)

                dr = dt.NewRow()
                For Each [property] As PropertyInfo In properties
                    If ([property].GetValue(b_npamaster, Nothing) Is Nothing) Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(b_npamaster, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                intCount = intCount + 1
            End While
            dr = Nothing
            properties = Nothing

            Return dt
        End If
    End Function

#End Region

End Class
End Namespace
#End Region
