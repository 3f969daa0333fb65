Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
Namespace DataAccessLayer
''' <summary>
''' This class is responsible to perform all database related operations
''' for p_LoanTarget related tables or views in database
''' </summary>
''' <remarks></remarks>
Public Class p_LoanTargetDalc

#Region "Insert Methods"
    ''' <summary>
    ''' Insert p_LoanTarget object into database
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <remarks>This Insert Method does not use transaction</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget)
        Dim LoanTargetId As Integer = Nothing
        Insert(p_loantarget, Nothing, String.Empty, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database using connectionstring
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Insert Method does not use transaction</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByVal connectionStringName As String)
        Dim LoanTargetId As Integer = Nothing
        Insert(p_loantarget, Nothing, connectionStringName, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database returning its primary key if auto increment
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="LoanTargetId">Integer</param>
    ''' <remarks>This Insert Method does not use transaction</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByRef LoanTargetId As Integer)
        Insert(p_loantarget, Nothing, String.Empty, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database using connectionstring returning its primary key if auto increment
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="LoanTargetId">Integer</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Insert Method does not use transaction</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByVal connectionStringName As String, ByRef LoanTargetId As Integer)
        Insert(p_loantarget, Nothing, connectionStringName, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database returning its primary key if auto increment
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for insert</param>
    ''' <param name="LoanTargetId">Integer</param>
    ''' <remarks>This Insert Method accepts transaction object</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction, ByRef LoanTargetId As Integer)
        Insert(p_loantarget, transaction, String.Empty, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database using connectionstring
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for insert</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Insert Method accepts transaction object and connected to database in case specified</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim LoanTargetId As Integer = Nothing
        Insert(p_loantarget, transaction, connectionStringName, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for insert</param>
    ''' <remarks>This Insert Method accepts transaction object</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction)
        Dim LoanTargetId As Integer = Nothing
        Insert(p_loantarget, transaction, String.Empty, LoanTargetId)
    End Sub

    ''' <summary>
    ''' Insert p_LoanTarget object into database using connectionstring returning its primary key if auto increment
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for insert</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <param name="LoanTargetId">Integer</param>
    ''' <remarks>This Insert Method accepts transaction object and connected to database in case specified</remarks>
    Public Shared Sub Insert(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanTargetId As Integer)
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim dbCommand As DbCommand
        Dim sqlInsertCommand As New StringBuilder()
        sqlInsertCommand.Append("insert into p_LoanTarget(")
        sqlInsertCommand.Append("[LoanTypeId], [TargetMarketId], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlInsertCommand.Append(") values( ")
        sqlInsertCommand.AppendFormat("{0}", db.BuildParameterName("LoanTypeId"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("TargetMarketId"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlInsertCommand.Append(")")
        sqlInsertCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlInsertCommand.ToString())
        Dim tmpObject As Object
        If (p_loantarget.LoanTypeId.HasValue) Then
            tmpObject = p_loantarget.LoanTypeId
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, tmpObject)
        If (p_loantarget.TargetMarketId.HasValue) Then
            tmpObject = p_loantarget.TargetMarketId
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TargetMarketId"), DbType.Int32, tmpObject)
        If (Not (p_loantarget.Remarks) Is Nothing) Then
            tmpObject = p_loantarget.Remarks
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, tmpObject)
        If (p_loantarget.Status.HasValue) Then
            tmpObject = p_loantarget.Status
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, tmpObject)
        If (p_loantarget.CreatedBy.HasValue) Then
            tmpObject = p_loantarget.CreatedBy
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObject)
        If (p_loantarget.CreatedOn.HasValue AndAlso p_loantarget.CreatedOn.Value <> DateTime.MinValue) Then
            tmpObject = p_loantarget.CreatedOn
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObject)
        If (p_loantarget.LastModifiedBy.HasValue) Then
            tmpObject = p_loantarget.LastModifiedBy
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpObject)
        If (p_loantarget.LastModifiedOn.HasValue AndAlso p_loantarget.LastModifiedOn.Value <> DateTime.MinValue) Then
            tmpObject = p_loantarget.LastModifiedOn
        Else
            tmpObject = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObject)
        Try
            If (transaction Is Nothing) Then
                LoanTargetId = db.ExecuteScalar(dbCommand)
            Else
                LoanTargetId = db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Update p_LoanTarget object in database based on p_LoanTarget primary key
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <remarks>This Update Method does not use transaction and automatically identifies the p_LoanTarget's primary key property as condition. Basically it updates all the fields of a record</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget) As Integer
        Return Update(p_loantarget, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Update p_LoanTarget object in database based on p_LoanTarget primary key
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for update</param>
    ''' <remarks>This Update Method accepts transaction object and automatically identifies the p_LoanTarget's primary key property as condition. Basically it updates all the fields of a record</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction) As Integer
        Return Update(p_loantarget, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update p_LoanTarget object in database based on p_LoanTarget primary key
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for update</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Update Method accepts transaction object and connected to database in case specified and automatically identifies the p_LoanTarget's primary key property as condition. Basically it updates all the fields of a record</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(p_loantarget, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Update p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="criteria">Condition for updating</param>
    ''' <remarks>This Update Method does not use transaction</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget, ByVal criteria As String) As Integer
        Return Update(p_loantarget, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Update p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="criteria">Condition for updating</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Update Method does not use transaction</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(p_loantarget, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Update p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="criteria">Condition for updating</param>
    ''' <param name="transaction">Transaction to be used for update</param>
    ''' <remarks>This Update Method accepts transaction object</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(p_loantarget, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Update p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="criteria">Condition for updating</param>
    ''' <param name="transaction">Transaction to be used for update</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Update Method accepts transaction object and connected to database in case specified</remarks>
    Public Shared Function Update(ByVal p_loantarget As p_LoanTarget, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim dbCommand As DbCommand
        Dim sqlStringBuilder As New StringBuilder()
        If (p_loantarget.LoanTypeId.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("LoanTypeId = {0}", db.BuildParameterName("LoanTypeId"))
        End If
        If (p_loantarget.TargetMarketId.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("TargetMarketId = {0}", db.BuildParameterName("TargetMarketId"))
        End If
        If (Not (p_loantarget.Remarks) Is Nothing) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If (p_loantarget.Status.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If (p_loantarget.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (p_loantarget.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (p_loantarget.LastModifiedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (p_loantarget.LastModifiedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sqlStringBuilder.ToString()) Then
                sqlStringBuilder.Append(", ")
            End If
            sqlStringBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlStringBuilder.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlStringBuilder.AppendFormat("  where  LoanTargetId = {0}", db.BuildParameterName("LoanTargetId"))
        Else
            sqlStringBuilder.AppendFormat(" where {0}", criteria)
        End If
        sqlStringBuilder.Insert(0, "update p_LoanTarget set ")
        dbCommand = db.GetSqlStringCommand(sqlStringBuilder.ToString)
        If (p_loantarget.LoanTypeId.HasValue) Then
            If p_loantarget.LoanTypeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, p_loantarget.LoanTypeId)
            End If
        End If
        If (p_loantarget.TargetMarketId.HasValue) Then
            If p_loantarget.TargetMarketId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TargetMarketId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TargetMarketId"), DbType.Int32, p_loantarget.TargetMarketId)
            End If
        End If
        If (Not (p_loantarget.Remarks) Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loantarget.Remarks)
        End If
        If (p_loantarget.Status.HasValue) Then
            If p_loantarget.Status.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_loantarget.Status)
            End If
        End If
        If (p_loantarget.CreatedBy.HasValue) Then
            If p_loantarget.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loantarget.CreatedBy)
            End If
        End If
        If (p_loantarget.CreatedOn.HasValue) Then
            If p_loantarget.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loantarget.CreatedOn)
            End If
        End If
        If (p_loantarget.LastModifiedBy.HasValue) Then
            If p_loantarget.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loantarget.LastModifiedBy)
            End If
        End If
        If (p_loantarget.LastModifiedOn.HasValue) Then
            If p_loantarget.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loantarget.LastModifiedOn)
            End If
        End If
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanTargetId"), DbType.Int32, p_loantarget.LoanTargetId)
        End If
        Dim returnValue As Integer
        Try
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Delete p_LoanTarget object in database based on p_LoanTarget primary key
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <remarks>This Delete Method does not use transaction and automatically identifies the p_LoanTarget's primary key property as condition</remarks>
    Public Shared Function Delete(ByVal p_loantarget As p_LoanTarget) As Integer
        Return Delete(p_loantarget, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete p_LoanTarget object in database based on p_LoanTarget primary key
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for deleting</param>
    ''' <remarks>This Delete Method accepts transaction object and automatically identifies the p_LoanTarget's primary key property as condition</remarks>
    Public Shared Function Delete(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction) As Integer
        Return Delete(p_loantarget, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete p_LoanTarget object in database based on p_LoanTarget primary key
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="transaction">Transaction to be used for deleting</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Delete Method accepts transaction object and connected to database in case specified and automatically identifies the p_LoanTarget's primary key property as condition</remarks>
    Public Shared Function Delete(ByVal p_loantarget As p_LoanTarget, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_loantarget, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="criteria">Condition for deleting</param>
    ''' <remarks>This Delete Method does not use transaction</remarks>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="criteria">Condition for deleting</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Delete Method does not use transaction</remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="criteria">Condition for deleting</param>
    ''' <param name="transaction">Transaction to be used for deleting</param>
    ''' <remarks>This Delete Method accepts transaction object</remarks>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete p_LoanTarget object in database based on given condition
    ''' </summary>
    ''' <param name="p_loantarget">p_LoanTarget object</param>
    ''' <param name="criteria">Condition for deleting</param>
    ''' <param name="transaction">Transaction to be used for deleting</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <remarks>This Delete Method accepts transaction object and connected to database in case specified</remarks>
    Public Shared Function Delete(ByVal p_loantarget As p_LoanTarget, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim dbCommand As DbCommand
        Dim sqlDeleteCommand As New StringBuilder()
        sqlDeleteCommand.AppendFormat("delete from p_LoanTarget")
        If (String.IsNullOrEmpty(criteria)) Then
            sqlDeleteCommand.AppendFormat(" where LoanTargetId =  {0}", db.BuildParameterName("LoanTargetId"))
        Else
            sqlDeleteCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlDeleteCommand.ToString)
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanTargetId"), DbType.Int32, p_loantarget.LoanTargetId)
        End If
        Dim returnValue As Integer
        Try
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Retrieve Methods"
    ''' <summary>
    ''' Retrieve all p_LoanTarget object from database based on given condition
    ''' </summary>
    ''' <param name="criteria">Condition for retrieving</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <returns>List of p_LoanTarget object</returns>
    ''' <remarks>This Retrieve Method returns all fields of a record</remarks>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanTarget)

        Dim sql As String = "select * from p_LoanTarget"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sql = sql + " where " + criteria
        End If
        Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim dr As DbDataReader = Nothing
        Try

            dr = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

            Return BuildList(dr)
        Catch ex As Exception
            Throw ex
        Finally
            If (dr IsNot Nothing AndAlso Not dr.IsClosed) Then
                dr.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Retrieve all p_LoanTarget object from database
    ''' </summary>
    ''' <returns>List of p_LoanTarget object</returns>
    ''' <remarks>This Retrieve Method returns all fields of a record</remarks>
    Public Shared Function Retrieve() As List(Of p_LoanTarget)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieve all p_LoanTarget object from database based on given condition
    ''' </summary>
    ''' <param name="criteria">Condition for retrieving</param>
    ''' <returns>List of p_LoanTarget object</returns>
    ''' <remarks>This Retrieve Method returns all fields of a record</remarks>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanTarget)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieve p_LoanTarget object by p_LoanTarget primary key from database based on given condition
    ''' </summary>
    ''' <param name="loantargetid">System.Int32</param>
    ''' <param name="connectionStringName">Connectionstring name used for database connection</param>
    ''' <returns>Fully populated p_LoanTarget business object</returns>
    Public Shared Function RetrieveByKey(ByVal loantargetid As Integer, ByVal connectionStringName As String) As p_LoanTarget
        Dim lstp_LoanTarget As List(Of p_LoanTarget) = Retrieve(String.Format("LoanTargetId = {0}", loantargetid), connectionStringName)
        If (lstp_LoanTarget.Count = 0) Then
            Return Nothing
        End If
        Return lstp_LoanTarget(0)
    End Function

    ''' <summary>
    ''' Retrieve p_LoanTarget object by p_LoanTarget primary key from database
    ''' </summary>
    ''' <param name="loantargetid">System.Int32</param>
    ''' <returns>Fully populated p_LoanTarget business object</returns>
    Public Shared Function RetrieveByKey(ByVal loantargetid As Integer) As p_LoanTarget
        Return RetrieveByKey(loantargetid, String.Empty)
    End Function

    ''' <summary>
    ''' Builds collection of p_LoanTarget object from IDataReader type object
    ''' </summary>
    ''' <param name="dataReader">IDataReader containing data for p_LoanTarget object </param>
    ''' <returns>Collection of p_LoanTarget object</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanTarget)
        Dim results As New List(Of p_LoanTarget)
        Dim obj As p_LoanTarget
        While dataReader.Read()
            obj = New p_LoanTarget()


            If Not IsDBNull(dataReader("LoanTargetId")) Then
                obj.LoanTargetId = CInt(dataReader("LoanTargetId"))
            End If

            If Not IsDBNull(dataReader("LoanTypeId")) Then
                obj.LoanTypeId = CInt(dataReader("LoanTypeId"))
            End If

            If Not IsDBNull(dataReader("TargetMarketId")) Then
                obj.TargetMarketId = CInt(dataReader("TargetMarketId"))
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                obj.Remarks = CStr(dataReader("Remarks"))
            End If

            If Not IsDBNull(dataReader("Status")) Then
                obj.Status = CInt(dataReader("Status"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                obj.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                obj.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                obj.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                obj.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            results.Add(obj)
        End While
        Return results
    End Function

    ''' <summary>
    ''' Create a List of p_LoanTarget objects from DataTable
    ''' </summary>
    ''' <param name="dt">DataTable having records</param>
    ''' <returns>List of object</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanTarget)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim p_loantargetList As New List(Of p_LoanTarget)
        Dim obj As p_LoanTarget = New p_LoanTarget()
        Dim props As PropertyInfo() = obj.GetType().GetProperties()

        For Each dr As DataRow In dt.Rows
            obj = New p_LoanTarget()
            For Each prop As PropertyInfo In props
                If (dr(prop.Name) Is DBNull.Value) Then
                    prop.SetValue(obj, Nothing, Nothing)
                Else
                    prop.SetValue(obj, dr(prop.Name), Nothing)
                End If
            Next
            p_loantargetList.Add(obj)
        Next

        obj = Nothing
        props = Nothing
        Return p_loantargetList
    End Function

    ''' <summary>
    ''' Create a DataTable from a list of p_LoanTarget objects
    ''' </summary>
    ''' <param name="p_loantargetList">List of objects</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(ByVal p_loantargetList As List(Of p_LoanTarget)) As DataTable
        If p_loantargetList.Count = 0 Then Return Nothing

        Dim props As PropertyInfo() = p_loantargetList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        Dim dr As DataRow

        For i As Integer = 0 To props.Length - 1
            Dim prop As PropertyInfo = props(i)
            If (prop.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next


        For j As Integer = 0 To p_loantargetList.Count - 1
            Dim p_loantarget As p_LoanTarget = p_loantargetList(j)
            dr = dt.NewRow()

            For Each prop As PropertyInfo In props
                If (prop.GetValue(p_loantarget, Nothing) Is Nothing) Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(p_loantarget, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
        Next
        dr = Nothing
        props = Nothing
        Return dt
    End Function
#End Region

End Class
End Namespace
