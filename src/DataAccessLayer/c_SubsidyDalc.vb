Imports System
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Data.Common
Imports System.Linq
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

Namespace DataAccessLayer
    ''' <summary>
    ''' This file represents the dalc class for table [c_Subsidy]
    ''' </summary>
    Public Class c_SubsidyDalc
        #Region "Insert Methods"

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy)
            Dim SubsidyId As Integer = 0
            Insert(c_subsidy, Nothing, String.Empty, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <param name="connectionStringName">name of the connection string to be used in this operation</param>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByVal connectionStringName As String)
            Dim SubsidyId As Integer = 0
            Insert(c_subsidy, Nothing, connectionStringName, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <param name="SubsidyId">Specifies output parameter SubsidyId of type integer</param>
        ''' <remarks>This method can be used to retrieve the identity column value/s from the database table.</remarks>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByRef SubsidyId As Integer)
            Insert(c_subsidy, Nothing, String.Empty, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <remarks>This method can be used to retrieve the identity column value/s from the database table.</remarks>
        ''' <param name="connectionStringName">name of the connection string to be used in this operation</param>
        ''' <param name="SubsidyId">Specifies output parameter SubsidyId of type integer</param>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByVal connectionStringName As String, ByRef SubsidyId As Integer)
            Insert(c_subsidy, Nothing, connectionStringName, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table using a database transaction.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <param name="transaction">aDbTransaction object</param>
        ''' <param name="SubsidyId">Specifies output parameter SubsidyId of type integer</param>
        ''' <remarks>This method can be used to retrieve the identity column value/s from the database table, 
        ''' within transaction scope.</remarks>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction, ByRef SubsidyId As Integer)
            Insert(c_subsidy, transaction, String.Empty, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table using the specified connection string and a database transaction.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <param name="transaction">aDbTransaction object</param>
        ''' <param name="connectionStringName">name of the connection string to be used in this operation</param>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim SubsidyId As Integer = 0
            Insert(c_subsidy, transaction, connectionStringName, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table using a database transaction.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <param name="transaction">aDbTransaction object</param>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction)
            Dim SubsidyId As Integer = 0
            Insert(c_subsidy, transaction, String.Empty, SubsidyId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the c_Subsidy table using the specified connection string and a database transaction.
        ''' </summary>
        ''' <param name="c_subsidy">Entity instance</param>
        ''' <param name="transaction">aDbTransaction object</param>
        ''' <param name="connectionStringName">name of the connection string to be used in this operation</param>
        ''' <param name="SubsidyId">Specifies output parameter SubsidyId of type integer</param>
        ''' <remarks>This method can be used to retrieve the identity column value/s from the database table, 
        ''' within transaction scope and using the connection string specified by connectionStringName.</remarks>
        Public Shared Sub Insert(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SubsidyId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim sqlCommand As String = String.Empty
            Dim dbCommand As DbCommand
            Dim params As Object
            Dim sqlQueryBuilder As New StringBuilder()
            sqlQueryBuilder.Append("insert into c_Subsidy(")
            sqlQueryBuilder.Append("[AccountId], [SubsidyDate], [SubsidyAmount], [SubsidyAccountId], [IsGranted], [GrantedDate], [CreatedOn], [CreatedBy], [LastModifiedOn], [LastModifiedBy]")
            sqlQueryBuilder.Append(") values( ")
            sqlQueryBuilder.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("SubsidyDate"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("SubsidyAmount"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("SubsidyAccountId"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("IsGranted"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("GrantedDate"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQueryBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQueryBuilder.Append(")")
            sqlQueryBuilder.Append(" select scope_identity()")

            sqlCommand = sqlQueryBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            If c_subsidy.AccountId.HasValue Then
                params = c_subsidy.AccountId
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, params)

            If c_subsidy.SubsidyDate.HasValue AndAlso c_subsidy.SubsidyDate.Value <> DateTime.MinValue Then
                params = c_subsidy.SubsidyDate
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyDate"), DbType.DateTime, params)

            If c_subsidy.SubsidyAmount.HasValue Then
                params = c_subsidy.SubsidyAmount
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyAmount"), DbType.Decimal, params)

            If c_subsidy.SubsidyAccountId.HasValue Then
                params = c_subsidy.SubsidyAccountId
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyAccountId"), DbType.Int32, params)

            If c_subsidy.IsGranted.HasValue Then
                params = c_subsidy.IsGranted
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsGranted"), DbType.Boolean, params)

            If c_subsidy.GrantedDate.HasValue AndAlso c_subsidy.GrantedDate.Value <> DateTime.MinValue Then
                params = c_subsidy.GrantedDate
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("GrantedDate"), DbType.DateTime, params)

            If c_subsidy.CreatedOn.HasValue AndAlso c_subsidy.CreatedOn.Value <> DateTime.MinValue Then
                params = c_subsidy.CreatedOn
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)

            If c_subsidy.CreatedBy.HasValue Then
                params = c_subsidy.CreatedBy
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, params)

            If c_subsidy.LastModifiedOn.HasValue AndAlso c_subsidy.LastModifiedOn.Value <> DateTime.MinValue Then
                params = c_subsidy.LastModifiedOn
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)

            If c_subsidy.LastModifiedBy.HasValue Then
                params = c_subsidy.LastModifiedBy
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, params)

            Try
                If transaction Is Nothing Then
                    SubsidyId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    SubsidyId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        #End Region

        #Region "Update methods"

        ''' <summary>
        ''' Updates a record in the c_Subsidy table.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy) As Integer
            Return Update(c_subsidy, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the c_Subsidy table using a database transaction.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction) As Integer
            Return Update(c_subsidy, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the c_Subsidy table using the specified connection string and a database transaction.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_subsidy, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the c_Subsidy table according to supplied parameters.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="criteria"></param>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy, ByVal criteria As String) As Integer
            Return Update(c_subsidy, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the c_Subsidy table according to supplied parameters.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_subsidy, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the c_Subsidy table according to supplied parameters.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(c_subsidy, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the c_Subsidy table according to supplied parameters.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="criteria"></param>
        ''' <returns></returns>
        Public Shared Function Update(ByVal c_subsidy As c_Subsidy, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim sqlCommand As String = String.Empty
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQueryBuilder As New StringBuilder()
            If c_subsidy.AccountId.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If c_subsidy.SubsidyDate.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("SubsidyDate = {0}", db.BuildParameterName("SubsidyDate"))
            End If
            If c_subsidy.SubsidyAmount.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("SubsidyAmount = {0}", db.BuildParameterName("SubsidyAmount"))
            End If
            If c_subsidy.SubsidyAccountId.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("SubsidyAccountId = {0}", db.BuildParameterName("SubsidyAccountId"))
            End If
            If c_subsidy.IsGranted.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("IsGranted = {0}", db.BuildParameterName("IsGranted"))
            End If
            If c_subsidy.GrantedDate.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("GrantedDate = {0}", db.BuildParameterName("GrantedDate"))
            End If
            If c_subsidy.CreatedOn.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_subsidy.CreatedBy.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If c_subsidy.LastModifiedOn.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If c_subsidy.LastModifiedBy.HasValue Then
                If Not (String.IsNullOrEmpty(sqlQueryBuilder.ToString())) Then
                    sqlQueryBuilder.Append(", ")
                End If
                sqlQueryBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If sqlQueryBuilder.Length = 0 Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                sqlQueryBuilder.AppendFormat("  where  SubsidyId = {0}", db.BuildParameterName("SubsidyId"))
            Else
                sqlQueryBuilder.AppendFormat(" where {0}", criteria)
            End If


            sqlQueryBuilder.Insert(0, "update c_Subsidy set ")
            
            sqlCommand = sqlQueryBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)
            If c_subsidy.AccountId.HasValue Then
                If c_subsidy.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_subsidy.AccountId)
                End If
            End If

            If c_subsidy.SubsidyDate.HasValue Then
                If c_subsidy.SubsidyDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyDate"), DbType.DateTime, c_subsidy.SubsidyDate)
                End If
            End If

            If c_subsidy.SubsidyAmount.HasValue Then
                If c_subsidy.SubsidyAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyAmount"), DbType.Decimal, c_subsidy.SubsidyAmount)
                End If
            End If

            If c_subsidy.SubsidyAccountId.HasValue Then
                If c_subsidy.SubsidyAccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyAccountId"), DbType.Int32, c_subsidy.SubsidyAccountId)
                End If
            End If

            If c_subsidy.IsGranted.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsGranted"), DbType.Boolean, c_subsidy.IsGranted)
            End If

            If c_subsidy.GrantedDate.HasValue Then
                If c_subsidy.GrantedDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GrantedDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GrantedDate"), DbType.DateTime, c_subsidy.GrantedDate)
                End If
            End If

            If c_subsidy.CreatedOn.HasValue Then
                If c_subsidy.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_subsidy.CreatedOn)
                End If
            End If

            If c_subsidy.CreatedBy.HasValue Then
                If c_subsidy.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_subsidy.CreatedBy)
                End If
            End If

            If c_subsidy.LastModifiedOn.HasValue Then
                If c_subsidy.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_subsidy.LastModifiedOn)
                End If
            End If

            If c_subsidy.LastModifiedBy.HasValue Then
                If c_subsidy.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_subsidy.LastModifiedBy)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyId"), DbType.Int32, c_subsidy.SubsidyId)
            End If
            Dim results As Integer
            Try
                If transaction Is Nothing Then
                    results = db.ExecuteNonQuery(dbCommand)
                Else
                    results = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return results
        End Function

        #End Region

        #Region "Delete Methods"

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table by a composite primary key.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        Public Shared Function Delete(ByVal c_subsidy As c_Subsidy) As Integer
            Return Delete(c_subsidy, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table by a composite primary key.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction) As Integer
            Return Delete(c_subsidy, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table by a composite primary key.
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal c_subsidy As c_Subsidy, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_subsidy, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table according to specified criteria
        ''' </summary>
        ''' <param name="criteria"></param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table according to specified criteria
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table according to specified criteria
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the c_Subsidy table according to specified criteria
        ''' </summary>
        ''' <param name="c_subsidy"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal c_subsidy As c_Subsidy, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim sqlCommand As String = String.Empty
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            Dim sqlQueryBuilder As New StringBuilder()

            sqlQueryBuilder.AppendFormat("delete from c_Subsidy")

            If String.IsNullOrEmpty(criteria) Then
                sqlQueryBuilder.AppendFormat(" where SubsidyId =  {0}", db.BuildParameterName("SubsidyId"))
            Else
                sqlQueryBuilder.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = sqlQueryBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SubsidyId"), DbType.Int32, c_subsidy.SubsidyId)
            End If

            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return rowsAffected
        End Function

        #End Region

        #Region "Retrieve methods"

        ''' <summary>
        ''' Retrieves records from the c_Subsidy table according to specified criteria
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        ''' <returns>A collection of entity instances.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_Subsidy)
            Dim db As Database
            Dim sqlCommand As String = "select * from c_Subsidy"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand &= " where " & criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch e As Exception
                Throw e
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves all records from the c_Subsidy table.
        ''' </summary>
        ''' <returns>A collection of entity instances.</returns>
        Public Shared Function Retrieve() As List(Of c_Subsidy)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves records from the c_Subsidy table according to specified criteria
        ''' </summary>
        ''' <returns>A collection of entity instances.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_Subsidy)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a record from the c_Subsidy table by a composite primary key.
        ''' </summary>
        ''' <returns>A entity instance.</returns>
        Public Shared Function RetrieveByKey(ByVal subsidyid As Integer, ByVal connectionStringName As String) As c_Subsidy
            Dim entityList As List(Of c_Subsidy) = Retrieve(String.Format("SubsidyId = {0}", subsidyid), connectionStringName)
            If entityList.Count = 0 Then
                Return Nothing
            End If
            Return entityList(0)
        End Function

        ''' <summary>
        ''' Retrieves a record from the c_Subsidy table by a composite primary key.
        ''' </summary>
        ''' <returns>A entity instance.</returns>
        Public Shared Function RetrieveByKey(ByVal subsidyid As Integer) As c_Subsidy
            Return RetrieveByKey(subsidyid, String.Empty)
        End Function

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_Subsidy)
            Dim c_subsidyList As New List(Of c_Subsidy)()
            Dim entity As c_Subsidy

            Do While dataReader.Read()
                entity = New c_Subsidy()
                If Not IsDBNull(dataReader("SubsidyId")) Then
                    entity.SubsidyId = CInt(dataReader("SubsidyId"))
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    entity.AccountId = CInt(dataReader("AccountId"))
                End If
                If Not IsDBNull(dataReader("SubsidyDate")) Then
                    entity.SubsidyDate = CDate(dataReader("SubsidyDate"))
                End If
                If Not IsDBNull(dataReader("SubsidyAmount")) Then
                    entity.SubsidyAmount = CDec(dataReader("SubsidyAmount"))
                End If
                If Not IsDBNull(dataReader("SubsidyAccountId")) Then
                    entity.SubsidyAccountId = CInt(dataReader("SubsidyAccountId"))
                End If
                If Not IsDBNull(dataReader("IsGranted")) Then
                    entity.IsGranted = CBool(dataReader("IsGranted"))
                End If
                If Not IsDBNull(dataReader("GrantedDate")) Then
                    entity.GrantedDate = CDate(dataReader("GrantedDate"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    entity.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    entity.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    entity.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    entity.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                c_subsidyList.Add(entity)
            Loop

            Return c_subsidyList
        End Function

        #End Region

        #Region "ToList and ToTable method"

        ' The following methods are included in c_SubsidyDalc.vb file
        ' ToListOfObjects  - Converts DataTable to List(Of c_Subsidy)
        ' ToDataTable - Converts List(Of c_Subsidy) to DataTable

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_Subsidy)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim c_subsidyList As List(Of c_Subsidy) = New List(Of c_Subsidy)()
            Dim c_subsidy As c_Subsidy = New c_Subsidy()
            Dim columnsNames As PropertyInfo() = c_subsidy.GetType().GetProperties()
            For Each dr As DataRow In dt.Rows
                c_subsidy = New c_Subsidy()
                For Each pro As PropertyInfo In columnsNames
                    If dr.Item(pro.Name) Is DBNull.Value Then
                        pro.SetValue(c_subsidy, Nothing, Nothing)
                    Else
                        pro.SetValue(c_subsidy, dr.Item(pro.Name), Nothing)
                    End If
                Next
                c_subsidyList.Add(c_subsidy)
            Next
            c_subsidy = Nothing
            columnsNames = Nothing
            Return c_subsidyList

        End Function

        Public Shared Function ToDataTable(ByVal c_subsidyList As List(Of c_Subsidy)) As DataTable
            If c_subsidyList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfo As PropertyInfo() = c_subsidyList(0).[GetType]().GetProperties()
            Dim dataTable As DataTable = New DataTable()
            Dim dataRow As DataRow

            For Each info As PropertyInfo In propertyInfo
                If info.PropertyType.IsGenericType Then
                    dataTable.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next

            For Each entity As c_Subsidy In c_subsidyList
                dataRow = dataTable.NewRow()
                For Each info As PropertyInfo In propertyInfo
                    If info.GetValue(entity, Nothing) Is Nothing Then
                        dataRow(info.Name) = DBNull.Value
                    Else
                        dataRow(info.Name) = info.GetValue(entity, Nothing)
                    End If
                Next
                dataTable.Rows.Add(dataRow)
            Next
            dataRow = Nothing
            propertyInfo = Nothing
            Return dataTable

        End Function

        #End Region

    End Class
End Namespace
