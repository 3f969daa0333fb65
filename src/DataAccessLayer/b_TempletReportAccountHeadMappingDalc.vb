Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Data.SqlTypes
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


Namespace DataAccessLayer


''' <summary>
''' This class is the Data Access Logic Component for the business entity b_TempletReportAccountHeadMapping.
''' </summary>
''' <remarks>
''' this class has methods to retrieve entities from the database as well as to persist entities to the database.
''' Do not modify this class as it has been generated.
''' </remarks>
Public Class b_TempletReportAccountHeadMappingDalc

#Region " Insert "
    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <remarks>this method uses the override that takes a connectionStringName.  This overload uses the default connectionStringName.</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping)
        Dim templetreportaccountheadmappingid As Integer = Nothing
        Insert(b_templetreportaccountheadmapping, Nothing, String.Empty, templetreportaccountheadmappingid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="connectionStringName">the database connection string name</param>
    ''' <remarks>if the connectionStringName is null or empty string then this method uses the default connectionStringName</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal connectionStringName As String)
        Dim templetreportaccountheadmappingid As Integer = Nothing
        Insert(b_templetreportaccountheadmapping, Nothing, connectionStringName, templetreportaccountheadmappingid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <remarks>this method uses the override that takes a connectionStringName.  This overload uses the default connectionStringName.</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByRef TempletReportAccountHeadMappingId As Integer)
        Insert(b_templetreportaccountheadmapping, Nothing, String.Empty, TempletReportAccountHeadMappingId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="connectionStringName">the database connection string name</param>
    ''' <remarks>if the connectionStringName is null or empty string then this method uses the default connectionStringName</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal connectionStringName As String, ByRef TempletReportAccountHeadMappingId As Integer)
        Insert(b_templetreportaccountheadmapping, Nothing, connectionStringName, TempletReportAccountHeadMappingId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>if the Transaction object is not null then the insert operation is performed within the scope of that transaction</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction, ByRef TempletReportAccountHeadMappingId As Integer)
        Insert(b_templetreportaccountheadmapping, transaction, String.Empty, TempletReportAccountHeadMappingId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>if the Transaction object is not null then the insert operation is performed within the scope of that transaction</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim templetreportaccountheadmappingid As Integer = Nothing
        Insert(b_templetreportaccountheadmapping, transaction, connectionStringName, templetreportaccountheadmappingid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <remarks>if the Transaction object is not null then the insert operation is performed within the scope of that transaction</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction)
        Dim templetreportaccountheadmappingid As Integer = Nothing
        Insert(b_templetreportaccountheadmapping, transaction, String.Empty, templetreportaccountheadmappingid)
    End Sub



    ''' <summary>
    ''' This method inserts a record into the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="transaction">A valid transaction object</param>
    ''' <param name="connectionStringName">the database connection string name</param>
    ''' <remarks>if the connectionStringName is null or empty string then this method uses the default connectionStringName</remarks>
    Public Shared Sub Insert(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TempletReportAccountHeadMappingId As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
        sb.Append("insert into b_TempletReportAccountHeadMapping(")
        sb.Append("[TempletReportRowId], [TempletColumnsId], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sb.Append(") values( ")
        sb.AppendFormat("{0}", db.BuildParameterName("TempletReportRowId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("TempletColumnsId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sb.Append(")")

        sb.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sb.ToString())
        Dim value As Object

        If b_templetreportaccountheadmapping.TempletReportRowId Is Nothing Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.TempletReportRowId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TempletReportRowId"), DbType.Int32, value)

        If b_templetreportaccountheadmapping.TempletColumnsId Is Nothing Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.TempletColumnsId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TempletColumnsId"), DbType.Int32, value)

        If b_templetreportaccountheadmapping.AccountHeadId Is Nothing Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.AccountHeadId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)

        If b_templetreportaccountheadmapping.CreatedBy Is Nothing Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.CreatedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If b_templetreportaccountheadmapping.CreatedOn Is Nothing OrElse b_templetreportaccountheadmapping.CreatedOn.Value = DateTime.MinValue Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.CreatedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If b_templetreportaccountheadmapping.LastModifiedBy Is Nothing Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.LastModifiedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        If b_templetreportaccountheadmapping.LastModifiedOn Is Nothing OrElse b_templetreportaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue Then
            value = DBNull.Value
        Else
            value = b_templetreportaccountheadmapping.LastModifiedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        Try
            If transaction Is Nothing Then
                TempletReportAccountHeadMappingId = CInt(db.ExecuteScalar(cmd))
            Else
                TempletReportAccountHeadMappingId = CInt(db.ExecuteScalar(cmd, transaction))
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

#Region "Update"

    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping) As Integer
        Return Update(b_templetreportaccountheadmapping, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
        Return Update(b_templetreportaccountheadmapping, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_templetreportaccountheadmapping, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="criteria">the sql criteria to use to update the records</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal criteria As String) As Integer
        Return Update(b_templetreportaccountheadmapping, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="criteria">the sql criteria to use to update the records</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_templetreportaccountheadmapping, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="criteria">the sql criteria to use to update the records</param>
    ''' <param name="transaction">a valid database transaction</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_templetreportaccountheadmapping, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to update a b_TempletReportAccountHeadMapping record in the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="criteria">the sql criteria to use to update the records</param>
    ''' <param name="transaction">a valid database transaction</param>
    Public Shared Function Update(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
        If Not b_templetreportaccountheadmapping.TempletReportRowId Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TempletReportRowId = {0}", db.BuildParameterName("TempletReportRowId"))
        End If
        If Not b_templetreportaccountheadmapping.TempletColumnsId Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TempletColumnsId = {0}", db.BuildParameterName("TempletColumnsId"))
        End If
        If Not b_templetreportaccountheadmapping.AccountHeadId Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If Not b_templetreportaccountheadmapping.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If Not b_templetreportaccountheadmapping.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If Not b_templetreportaccountheadmapping.LastModifiedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If Not b_templetreportaccountheadmapping.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sb.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  TempletReportAccountHeadMappingId = {0}", db.BuildParameterName("TempletReportAccountHeadMappingId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        sb.Insert(0, "update b_TempletReportAccountHeadMapping set ")

        cmd = db.GetSqlStringCommand(sb.ToString())
        If Not b_templetreportaccountheadmapping.TempletReportRowId Is Nothing Then
            If b_templetreportaccountheadmapping.TempletReportRowId = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TempletReportRowId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TempletReportRowId"), DbType.Int32, b_templetreportaccountheadmapping.TempletReportRowId)
            End If
        End If
        If Not b_templetreportaccountheadmapping.TempletColumnsId Is Nothing Then
            If b_templetreportaccountheadmapping.TempletColumnsId = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TempletColumnsId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TempletColumnsId"), DbType.Int32, b_templetreportaccountheadmapping.TempletColumnsId)
            End If
        End If
        If Not b_templetreportaccountheadmapping.AccountHeadId Is Nothing Then
            If b_templetreportaccountheadmapping.AccountHeadId = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_templetreportaccountheadmapping.AccountHeadId)
            End If
        End If
        If Not b_templetreportaccountheadmapping.CreatedBy Is Nothing Then
            If b_templetreportaccountheadmapping.CreatedBy = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_templetreportaccountheadmapping.CreatedBy)
            End If
        End If
        If Not b_templetreportaccountheadmapping.CreatedOn Is Nothing Then
            If b_templetreportaccountheadmapping.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetreportaccountheadmapping.CreatedOn)
            End If
        End If
        If Not b_templetreportaccountheadmapping.LastModifiedBy Is Nothing Then
            If b_templetreportaccountheadmapping.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetreportaccountheadmapping.LastModifiedBy)
            End If
        End If
        If Not b_templetreportaccountheadmapping.LastModifiedOn Is Nothing Then
            If b_templetreportaccountheadmapping.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetreportaccountheadmapping.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("TempletReportAccountHeadMappingId"), DbType.Int32, b_templetreportaccountheadmapping.TempletReportAccountHeadMappingId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function
#End Region

#Region " Delete "
    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping record from the database.
    ''' </summary>
    Public Shared Function Delete(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping) As Integer
        Return Delete(b_templetreportaccountheadmapping, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping entity record from the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    Public Shared Function Delete(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_templetreportaccountheadmapping, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping entity record from the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    Public Shared Function Delete(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_templetreportaccountheadmapping, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping entity record from the database.
    ''' </summary>
    ''' <param name="criteria">the sql criteria to use to delete records</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping entity record from the database.
    ''' </summary>
    ''' <param name="criteria">the sql criteria to use to delete records</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping entity record from the database.
    ''' </summary>
    ''' <param name="criteria">the sql criteria to use to delete records</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to delete a b_TempletReportAccountHeadMapping entity record from the database.
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmapping">Entity instance</param>
    ''' <param name="criteria">the sql criteria to use to delete records</param>
    Public Shared Function Delete(ByVal b_templetreportaccountheadmapping As Bank.Model.b_TempletReportAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
        sb.AppendFormat("delete from b_TempletReportAccountHeadMapping")

        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where TempletReportAccountHeadMappingId =  {0}", db.BuildParameterName("TempletReportAccountHeadMappingId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sb.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("TempletReportAccountHeadMappingId"), DbType.Int32, b_templetreportaccountheadmapping.TempletReportAccountHeadMappingId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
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

#Region " Retrieve "

    ''' <summary>
    ''' This method uses the enterprise library to retrieve records from the database according to the passed in Sql filter criteria.
    ''' </summary>
    ''' <returns>A collection of b_TempletReportAccountHeadMapping objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        Dim sql As String = "select * from b_TempletReportAccountHeadMapping"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += (" where " & criteria)
        End If
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' This method uses the enterprise library to select all records from the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <returns>A collection of b_TempletReportAccountHeadMapping objects.</returns>
    Public Shared Function Retrieve() As List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to retrieve records from the database according to the passed in Sql filter criteria.
    ''' </summary>
    ''' <returns>A collection of b_TempletReportAccountHeadMapping objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region " RetrieveByKey "
    ''' <summary>
    ''' This method uses the enterprise library to select a record from the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <returns>A single b_TempletReportAccountHeadMapping object.</returns>
    Public Shared Function RetrieveByKey(ByVal templetreportaccountheadmappingid As Integer, ByVal connectionStringName As String) As Bank.Model.b_TempletReportAccountHeadMapping
        Dim collection As List(Of Bank.Model.b_TempletReportAccountHeadMapping) = Retrieve( _
String.Format("TempletReportAccountHeadMappingId = {0}", templetreportaccountheadmappingid), connectionStringName)

        If collection.Count = 0 Then
            Return Nothing
        Else
            Return collection(0)
        End If
    End Function

    ''' <summary>
    ''' This method uses the enterprise library to select a record from the b_TempletReportAccountHeadMapping table.
    ''' </summary>
    ''' <returns>A single b_TempletReportAccountHeadMapping object.</returns>
    Public Shared Function RetrieveByKey(ByVal templetreportaccountheadmappingid As Integer) As Bank.Model.b_TempletReportAccountHeadMapping
        RetrieveByKey = RetrieveByKey(templetreportaccountheadmappingid, String.Empty)
    End Function
#End Region


#Region " Build List "
    'this is used to build the business entity list from the passed
    'in DbDataReader.
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        Dim result As List(Of Bank.Model.b_TempletReportAccountHeadMapping) = New List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        Dim entity As Bank.Model.b_TempletReportAccountHeadMapping
        While dataReader.Read()
            entity = New Bank.Model.b_TempletReportAccountHeadMapping
            If IsDBNull(dataReader("TempletReportAccountHeadMappingId")) = False Then
                entity.TempletReportAccountHeadMappingId = CInt(dataReader("TempletReportAccountHeadMappingId"))
            End If
            If IsDBNull(dataReader("TempletReportRowId")) = False Then
                entity.TempletReportRowId = CInt(dataReader("TempletReportRowId"))
            End If
            If IsDBNull(dataReader("TempletColumnsId")) = False Then
                entity.TempletColumnsId = CInt(dataReader("TempletColumnsId"))
            End If
            If IsDBNull(dataReader("AccountHeadId")) = False Then
                entity.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            If IsDBNull(dataReader("CreatedBy")) = False Then
                entity.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If IsDBNull(dataReader("CreatedOn")) = False Then
                entity.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If IsDBNull(dataReader("LastModifiedBy")) = False Then
                entity.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If IsDBNull(dataReader("LastModifiedOn")) = False Then
                entity.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            result.Add(entity)
        End While

        Return result
    End Function
#End Region

#Region " ToListOfObject "
    ''' <summary>
    ''' This method is used to convert DataTable To List Of Objects
    ''' </summary>
    ''' <param name="dt">Data table is passed as parameter</param>
    ''' <returns>returns List of Objects</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim templetReportAccountHeadMappingListList As New List(Of Bank.Model.b_TempletReportAccountHeadMapping)
        Dim templetReportAccountHeadMappingObject As New Bank.Model.b_TempletReportAccountHeadMapping
        Dim templetReportAccountHeadMappingProperties As PropertyInfo() = templetReportAccountHeadMappingObject.GetType.GetProperties()
        Dim dr As DataRow
        Dim rowIndex As Integer
        For rowIndex = 0 To dt.Rows.Count - 1
            dr = dt.Rows(rowIndex)
            templetReportAccountHeadMappingObject = New Bank.Model.b_TempletReportAccountHeadMapping
            For Each templetReportAccountHeadMappingPropertyInfo As PropertyInfo In templetReportAccountHeadMappingProperties
                If dr.Item(templetReportAccountHeadMappingPropertyInfo.Name) Is DBNull.Value Then
                    templetReportAccountHeadMappingPropertyInfo.SetValue(templetReportAccountHeadMappingObject, Nothing, Nothing)
                Else
                    templetReportAccountHeadMappingPropertyInfo.SetValue(templetReportAccountHeadMappingObject, dr.Item(templetReportAccountHeadMappingPropertyInfo.Name), Nothing)
                End If
            Next
            templetReportAccountHeadMappingListList.Add(templetReportAccountHeadMappingObject)
        Next
        templetReportAccountHeadMappingObject = Nothing
        templetReportAccountHeadMappingProperties = Nothing
        Return templetReportAccountHeadMappingListList
    End Function
#End Region

#Region " ToDataTable "
    ''' <summary>
    ''' This method is used to convert List to DataTable
    ''' </summary>
    ''' <param name="b_templetreportaccountheadmappingList">List is passed as parameter</param>
    ''' <returns>returns Datatable</returns>
    Public Shared Function ToDataTable(ByVal b_templetreportaccountheadmappingList As List(Of Bank.Model.b_TempletReportAccountHeadMapping)) As DataTable
        If b_templetreportaccountheadmappingList.Count = 0 Then Return Nothing
        Dim templetReportAccountHeadMappingPropertyInfos As PropertyInfo() = b_templetreportaccountheadmappingList.Item(0).GetType().GetProperties()
        Dim templetReportAccountHeadMappingDataTable As New DataTable()

        For Each templetReportAccountHeadMappingPropertyInfo As PropertyInfo In templetReportAccountHeadMappingPropertyInfos
            If templetReportAccountHeadMappingPropertyInfo.PropertyType.IsGenericType Then
                templetReportAccountHeadMappingDataTable.Columns.Add(New DataColumn(templetReportAccountHeadMappingPropertyInfo.Name, Type.GetType(templetReportAccountHeadMappingPropertyInfo.PropertyType.ToString().Substring(templetReportAccountHeadMappingPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                templetReportAccountHeadMappingDataTable.Columns.Add(New DataColumn(templetReportAccountHeadMappingPropertyInfo.Name, templetReportAccountHeadMappingPropertyInfo.PropertyType))
            End If
        Next
        Dim templetReportAccountHeadMappingDataRow As DataRow
        Dim itemIndex As Integer
        For itemIndex = 0 To b_templetreportaccountheadmappingList.Count - 1
            Dim templetReportAccountHeadMapping As Bank.Model.b_TempletReportAccountHeadMapping = b_templetreportaccountheadmappingList(itemIndex)
            templetReportAccountHeadMappingDataRow = templetReportAccountHeadMappingDataTable.NewRow()
            For Each templetReportAccountHeadMappingPropertyInfo As PropertyInfo In templetReportAccountHeadMappingPropertyInfos
                If templetReportAccountHeadMappingPropertyInfo.GetValue(templetReportAccountHeadMapping, Nothing) Is Nothing Then
                    templetReportAccountHeadMappingDataRow(templetReportAccountHeadMappingPropertyInfo.Name) = DBNull.Value
                Else
                    templetReportAccountHeadMappingDataRow(templetReportAccountHeadMappingPropertyInfo.Name) = templetReportAccountHeadMappingPropertyInfo.GetValue(templetReportAccountHeadMapping, Nothing)
                End If
            Next
            templetReportAccountHeadMappingDataTable.Rows.Add(templetReportAccountHeadMappingDataRow)
        Next
        templetReportAccountHeadMappingDataRow = Nothing
        templetReportAccountHeadMappingPropertyInfos = Nothing
        Return templetReportAccountHeadMappingDataTable
    End Function
#End Region

End Class
End Namespace
