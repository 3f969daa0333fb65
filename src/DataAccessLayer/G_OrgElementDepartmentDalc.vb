Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports ConfigManager = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class g_OrgElementDepartmentDalc

 #Region "Insert Method"

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">
    '''     A representation of the data to insert into the database.  
    ''' </param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As  G_OrgElementDepartment)

        Insert(g_orgelementdepartment, Nothing, String.Empty, Nothing)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal connectionStringName As String)

        Insert(g_orgelementdepartment, Nothing, connectionStringName, Nothing)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="OrgElementDepartmentId">Database generated.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByRef OrgElementDepartmentId As Integer)

        Insert(g_orgelementdepartment, Nothing, String.Empty, OrgElementDepartmentId)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    ''' <param name="OrgElementDepartmentId">Database generated.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal connectionStringName As String, ByRef OrgElementDepartmentId As Integer)

        Insert(g_orgelementdepartment, Nothing, connectionStringName, OrgElementDepartmentId)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    ''' <param name="OrgElementDepartmentId">Database generated.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction, ByRef OrgElementDepartmentId As Integer)

        Insert(g_orgelementdepartment, transaction, String.Empty, OrgElementDepartmentId)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Insert(g_orgelementdepartment, transaction, connectionStringName, Nothing)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction)

        Insert(g_orgelementdepartment, transaction, String.Empty, Nothing)

    End Sub

    ''' <Summary>
    '''     Inserts a single value into the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to insert into the database.</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    ''' <param name="OrgElementDepartmentId">Database generated.</param>
    Public Shared Sub Insert(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef OrgElementDepartmentId As Integer)

        Dim db As Database

        ' based on parameter use connectionString  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sql As New StringBuilder

        sql.Append("insert into g_OrgElementDepartment(")
        sql.Append("[OrgElementId], [Code], [Name], [GpId], [Status], [StatusDate], [Createdby], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Code"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sql.AppendFormat(", {0}", db.BuildParameterName("GpId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sql.AppendFormat(", {0}", db.BuildParameterName("StatusDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Createdby"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")

        sql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sql.ToString)
        Dim p_OrgElementId As Object
        If g_orgelementdepartment.OrgElementId IsNot Nothing Then
            p_OrgElementId = g_orgelementdepartment.OrgElementId
        Else
            p_OrgElementId = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, p_OrgElementId)

        Dim p_Code As Object
        If g_orgelementdepartment.Code IsNot Nothing Then
            p_Code = g_orgelementdepartment.Code
        Else
            p_Code = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, p_Code)

        Dim p_Name As Object
        If g_orgelementdepartment.Name IsNot Nothing Then
            p_Name = g_orgelementdepartment.Name
        Else
            p_Name = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, p_Name)

        Dim p_GpId As Object
        If g_orgelementdepartment.GpId IsNot Nothing Then
            p_GpId = g_orgelementdepartment.GpId
        Else
            p_GpId = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("GpId"), DbType.Int32, p_GpId)

        Dim p_Status As Object
        If g_orgelementdepartment.Status IsNot Nothing Then
            p_Status = g_orgelementdepartment.Status
        Else
            p_Status = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_Status)

        Dim p_StatusDate As Object
        If g_orgelementdepartment.StatusDate IsNot Nothing AndAlso g_orgelementdepartment.StatusDate.Value <> DateTime.MinValue Then
            p_StatusDate = g_orgelementdepartment.StatusDate
        Else
            p_StatusDate = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("StatusDate"), DbType.DateTime, p_StatusDate)

        Dim p_Createdby As Object
        If g_orgelementdepartment.Createdby IsNot Nothing Then
            p_Createdby = g_orgelementdepartment.Createdby
        Else
            p_Createdby = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Createdby"), DbType.Int32, p_Createdby)

        Dim p_CreatedOn As Object
        If g_orgelementdepartment.CreatedOn IsNot Nothing AndAlso g_orgelementdepartment.CreatedOn.Value <> DateTime.MinValue Then
            p_CreatedOn = g_orgelementdepartment.CreatedOn
        Else
            p_CreatedOn = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_CreatedOn)

        Dim p_LastModifiedBy As Object
        If g_orgelementdepartment.LastModifiedBy IsNot Nothing Then
            p_LastModifiedBy = g_orgelementdepartment.LastModifiedBy
        Else
            p_LastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_LastModifiedBy)

        Dim p_LastModifiedOn As Object
        If g_orgelementdepartment.LastModifiedOn IsNot Nothing AndAlso g_orgelementdepartment.LastModifiedOn.Value <> DateTime.MinValue Then
            p_LastModifiedOn = g_orgelementdepartment.LastModifiedOn
        Else
            p_LastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_LastModifiedOn)

        Try
            If transaction Is Nothing Then
                OrgElementDepartmentId = db.ExecuteScalar(cmd)
            Else
                OrgElementDepartmentId = db.ExecuteScalar(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Method"

    ''' <Summary>
    '''     Updates a single row in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">
    '''     A representation of the data to update in the database.  
    ''' </param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment) As Integer

        Update = Update(g_orgelementdepartment, Nothing, Nothing, String.Empty)

    End Function

    ''' <Summary>
    '''     Updates a single row in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to update in the database.</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction) As Integer

        Update = Update(g_orgelementdepartment, Nothing, transaction, String.Empty)

    End Function

    ''' <Summary>
    '''     Updates a single row in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to update in the database.</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Update = Update(g_orgelementdepartment, Nothing, transaction, connectionStringName)

    End Function

    ''' <Summary>
    '''     Updates a set of rows in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to update in the database.</param>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining which records to update (e.g. "KEY = 'XYZ'").</param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal criteria As String) As Integer

        Update = Update(g_orgelementdepartment, criteria, Nothing, String.Empty)

    End Function

    ''' <Summary>
    '''     Updates a set of rows in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to update in the database.</param>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining which records to update (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal criteria As String , ByVal connectionStringName As String) As Integer

        Update = Update(g_orgelementdepartment, criteria, Nothing, connectionStringName)

    End Function

    ''' <Summary>
    '''     Updates a set of rows in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to update in the database.</param>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining which records to update (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal criteria As String , ByVal transaction As DbTransaction) As Integer

        Update = Update(g_orgelementdepartment, criteria, transaction, String.Empty)

    End Function

    ''' <Summary>
    '''     Updates a set of rows in the g_OrgElementDepartment table. The PK will be used in the criteria.
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the data to update in the database.</param>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining which records to update (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="transaction">The transaction to execute this operation in.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Update(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal criteria As String , ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' return code
        Dim rc As Integer

        Dim db As Database

        ' based on parameter use connectionString  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sql As New StringBuilder

        If g_orgelementdepartment.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If

        If g_orgelementdepartment.Code IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If

        If g_orgelementdepartment.Name IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If g_orgelementdepartment.GpId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("GpId = {0}", db.BuildParameterName("GpId"))
        End If

        If g_orgelementdepartment.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If

        If g_orgelementdepartment.StatusDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("StatusDate = {0}", db.BuildParameterName("StatusDate"))
        End If

        If g_orgelementdepartment.Createdby IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Createdby = {0}", db.BuildParameterName("Createdby"))
        End If

        If g_orgelementdepartment.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If g_orgelementdepartment.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If g_orgelementdepartment.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sql.Insert(0, "update g_OrgElementDepartment set ")

        cmd = db.GetSqlStringCommand(sql.ToString)

        If g_orgelementdepartment.OrgElementId IsNot Nothing Then
            If g_orgelementdepartment.OrgElementId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, g_orgelementdepartment.OrgElementId)
            End If
        End If

        If g_orgelementdepartment.Code IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Code"), DbType.String, g_orgelementdepartment.Code)
        End If

        If g_orgelementdepartment.Name IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, g_orgelementdepartment.Name)
        End If

        If g_orgelementdepartment.GpId IsNot Nothing Then
            If g_orgelementdepartment.GpId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("GpId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("GpId"), DbType.Int32, g_orgelementdepartment.GpId)
            End If
        End If

        If g_orgelementdepartment.Status IsNot Nothing Then
            If g_orgelementdepartment.Status = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, g_orgelementdepartment.Status)
            End If
        End If

        If g_orgelementdepartment.StatusDate IsNot Nothing Then
            If g_orgelementdepartment.StatusDate = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StatusDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StatusDate"), DbType.DateTime, g_orgelementdepartment.StatusDate)
            End If
        End If

        If g_orgelementdepartment.Createdby IsNot Nothing Then
            If g_orgelementdepartment.Createdby = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Createdby"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Createdby"), DbType.Int32, g_orgelementdepartment.Createdby)
            End If
        End If

        If g_orgelementdepartment.CreatedOn IsNot Nothing Then
            If g_orgelementdepartment.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_orgelementdepartment.CreatedOn)
            End If
        End If

        If g_orgelementdepartment.LastModifiedBy IsNot Nothing Then
            If g_orgelementdepartment.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_orgelementdepartment.LastModifiedBy)
            End If
        End If

        If g_orgelementdepartment.LastModifiedOn IsNot Nothing Then
            If g_orgelementdepartment.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_orgelementdepartment.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, g_orgelementdepartment.OrgElementDepartmentId)
        End If

        Try
            If transaction Is Nothing Then
                rc = db.ExecuteNonQuery(cmd)
            Else
                rc = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return rc

    End Function

#End Region

#Region "Delete Methods"

    ''' <Summary>
    '''     Deletes a single row in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the row to delete in the database.</param>
    Public Shared Function Delete(ByVal g_orgelementdepartment As G_OrgElementDepartment) As Integer

        Delete = Delete(g_orgelementdepartment, Nothing, Nothing, String.Empty)

    End Function

    ''' <Summary>
    '''     Deletes a single row in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the row to delete in the database.</param>
    ''' <param name="transaction">The transaction to execute within.</param>
    Public Shared Function Delete(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(g_orgelementdepartment, Nothing, transaction, String.Empty)

    End Function

    ''' <Summary>
    '''     Deletes a single row in the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the row to delete in the database.</param>
    ''' <param name="transaction">The transaction to execute within.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Delete(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Delete = Delete(g_orgelementdepartment, Nothing, transaction, connectionStringName)

    End Function

    ''' <Summary>
    '''     Deletes rows from the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining the rows to delete (e.g. "KEY = 'XYZ'").</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Delete = Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <Summary>
    '''     Deletes rows from the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining the rows to delete (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <Summary>
    '''     Deletes rows from the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining the rows to delete (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="transaction">The transaction to execute within.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <Summary>
    '''     Deletes rows from the g_OrgElementDepartment table. 
    ''' </Summary>
    ''' <param name="g_orgelementdepartment">A representation of the row to delete in the database.  The PK will be used in the criteria</param>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining the rows to delete (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="transaction">The transaction to execute within.</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Delete(ByVal g_orgelementdepartment As G_OrgElementDepartment, ByVal criteria As String , ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' return code
        Dim rc As Integer

        Dim db As Database

        ' based on parameter use connectionString  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sql As New StringBuilder

        sql.AppendFormat("delete from g_OrgElementDepartment")

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where OrgElementDepartmentId =  {0}", db.BuildParameterName("OrgElementDepartmentId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sql.ToString)

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, g_orgelementdepartment.OrgElementDepartmentId)
        End If

        Try
            If transaction Is Nothing Then
                rc = db.ExecuteNonQuery(cmd)
            Else
                rc = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

        Return rc

    End Function

#End Region


#Region "Retrieve Methods"

    ''' <Summary>
    '''     Reads rows from the g_OrgElementDepartment table as a List of g_OrgElementDepartment objects. 
    ''' </Summary>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining which records to update (e.g. "KEY = 'XYZ'").</param>
    ''' <param name="connectionStringName">The name of the connection string to use for this operation as defined in the configuration file.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of G_OrgElementDepartment)

        Dim db As Database
        Dim reader As DbDataReader

        Dim sql As String = "select * from g_OrgElementDepartment"

        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If

        ' based on parameter use connectionString  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        reader = Nothing

        Try
            reader = db.ExecuteReader(CommandType.Text, sql)

            Return BuildList(reader)

        Catch ex As Exception

            Throw ex

        Finally

            If reader IsNot Nothing Then
                If Not reader.IsClosed() Then
                    reader.Close()
                End If
            End If

        End Try

    End Function

    ''' <Summary>
    '''     Reads rows from the g_OrgElementDepartment table as a List of g_OrgElementDepartment objects. 
    ''' </Summary>
    Public Shared Function Retrieve() As List(Of G_OrgElementDepartment)

        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function

    ''' <Summary>
    '''     Reads rows from the g_OrgElementDepartment table as a List of g_OrgElementDepartment objects. 
    ''' </Summary>
    ''' <param name="criteria">A SQL WHERE clause (sans "WHERE") defining which records to retrieve (e.g. "KEY = 'XYZ'").</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of G_OrgElementDepartment)

        Retrieve = Retrieve(criteria, String.Empty)

    End Function

    ''' <Summary>
    '''     Reads a g_OrgElementDepartment object from the g_OrgElementDepartment table by a PK. 
    ''' </Summary>
    Public Shared Function RetrieveByKey(orgelementdepartmentid as Int32, connectionStringName As String) As G_OrgElementDepartment

        Dim g_OrgElementDepartmentList As List(Of G_OrgElementDepartment) = Retrieve(String.Format("OrgElementDepartmentId = {0}", orgelementdepartmentid), connectionStringName)

        If g_OrgElementDepartmentList.Count = 0 Then
            RetrieveByKey = Nothing
        Else
            RetrieveByKey = g_OrgElementDepartmentList(0)
        End If

    End Function

    ''' <Summary>
    '''     Reads a g_OrgElementDepartment object from the g_OrgElementDepartment table by a PK.
    ''' </Summary>
    Public Shared Function RetrieveByKey(orgelementdepartmentid As Int32) As G_OrgElementDepartment

        Dim g_OrgElementDepartment As G_OrgElementDepartment = RetrieveByKey(orgelementdepartmentid, String.Empty)

        RetrieveByKey = g_OrgElementDepartment

    End Function

    ''' <Summary>
    '''     Builds a List of g_OrgElementDepartment objects from a IDataReader. 
    ''' </Summary>
    ''' <param name="dataReader">A IDataReader containing the data.</param>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of G_OrgElementDepartment)

        Dim g_orgelementdepartmentList As New List(Of G_OrgElementDepartment)
        Dim g_orgelementdepartment As G_OrgElementDepartment

        While dataReader.Read()

            g_orgelementdepartment = new G_OrgElementDepartment
            If Not IsDBNull(dataReader("OrgElementDepartmentId")) Then g_orgelementdepartment.OrgElementDepartmentId = dataReader("OrgElementDepartmentId")
            If Not IsDBNull(dataReader("OrgElementId")) Then g_orgelementdepartment.OrgElementId = dataReader("OrgElementId")
            If Not IsDBNull(dataReader("Code")) Then g_orgelementdepartment.Code = dataReader("Code")
            If Not IsDBNull(dataReader("Name")) Then g_orgelementdepartment.Name = dataReader("Name")
            If Not IsDBNull(dataReader("GpId")) Then g_orgelementdepartment.GpId = dataReader("GpId")
            If Not IsDBNull(dataReader("Status")) Then g_orgelementdepartment.Status = dataReader("Status")
            If Not IsDBNull(dataReader("StatusDate")) Then g_orgelementdepartment.StatusDate = dataReader("StatusDate")
            If Not IsDBNull(dataReader("Createdby")) Then g_orgelementdepartment.Createdby = dataReader("Createdby")
            If Not IsDBNull(dataReader("CreatedOn")) Then g_orgelementdepartment.CreatedOn = dataReader("CreatedOn")
            If Not IsDBNull(dataReader("LastModifiedBy")) Then g_orgelementdepartment.LastModifiedBy = dataReader("LastModifiedBy")
            If Not IsDBNull(dataReader("LastModifiedOn")) Then g_orgelementdepartment.LastModifiedOn = dataReader("LastModifiedOn")

            g_orgelementdepartmentList.Add(g_orgelementdepartment)

        End While

        BuildList = g_orgelementdepartmentList

    End Function

#End Region

#Region " To Collection "

    Public Shared Function ToListOfObjects(ByVal dt As Data.DataTable) As List(Of g_OrgElementDepartment)
		
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim genericList As New List(Of g_OrgElementDepartment)
        Dim obj As New g_OrgElementDepartment
        Dim props As System.Reflection.PropertyInfo() = obj.GetType().GetProperties()
        For Each dr As DataRow In dt.Rows
            obj = New g_OrgElementDepartment
            For Each prop As System.Reflection.PropertyInfo In props
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(obj, Nothing, Nothing)
                Else
                    prop.SetValue(obj, dr(prop.Name), Nothing)
                End If

            Next
            genericList.Add(obj)
        Next

        obj = Nothing
        props = Nothing

        Return genericList

    End Function

    Public Shared Function ToDataTable(ByVal g_orgelementdepartmentList As List(Of G_OrgElementDepartment)) As Data.DataTable
		If g_orgelementdepartmentList.Count = 0 Then Return Nothing
		
		
        Dim props As System.Reflection.PropertyInfo() = g_orgelementdepartmentList(0).GetType().GetProperties()

        Dim table As New Data.DataTable

        Dim r As Integer = 0

        While r < props.Length

            Dim prop As System.Reflection.PropertyInfo = props(r)

            If prop.PropertyType.IsGenericType Then
                table.Columns.Add(New Data.DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New Data.DataColumn(prop.Name, prop.PropertyType))
            End If	

            r += 1

        End While


        Dim row As DataRow

        r = 0

        While r < g_orgelementdepartmentList.Count

            Dim g_orgelementdepartment As g_OrgElementDepartment = g_orgelementdepartmentList(r)

            row = table.NewRow

            Dim c As Integer = 0
            While c < props.Length

                Dim prop As System.Reflection.PropertyInfo = props(c)

                If prop.GetValue(g_orgelementdepartment, Nothing) Is Nothing Then
                    row(prop.Name) = DBNull.Value
                Else
                    row(prop.Name) = prop.GetValue(g_orgelementdepartment, Nothing)
                End If

                c += 1
            End While

            table.Rows.Add(row)

            r += 1
        End While

        row = Nothing
        props = Nothing

        Return table

    End Function

#End Region

End Class
End Namespace
