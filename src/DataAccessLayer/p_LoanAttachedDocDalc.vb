Imports System
Imports System.Data
Imports System.Data.Common

Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports System.Collections.Generic
Imports Pelravia.Bank.Model


Namespace DataAccessLayer
    Public Class p_LoanAttachedDocDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc)
            Insert(p_loanattacheddoc, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal connectionStringName As String)
            Insert(p_loanattacheddoc, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="LoanAttachedDocId">Scope Identity parameter into which the newly generated Primary Key has to be obtained.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByRef LoanAttachedDocId As Integer)
            Insert(p_loanattacheddoc, Nothing, String.Empty, LoanAttachedDocId)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <param name="LoanAttachedDocId">Scope Identity parameter into which the newly generated Primary Key has to be obtained.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal connectionStringName As String, ByRef LoanAttachedDocId As Integer)
            Insert(p_loanattacheddoc, Nothing, connectionStringName, LoanAttachedDocId)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <param name="LoanAttachedDocId">Scope Identity parameter into which the newly generated Primary Key has to be obtained.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction, ByRef LoanAttachedDocId As Integer)
            Insert(p_loanattacheddoc, transaction, String.Empty, LoanAttachedDocId)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(p_loanattacheddoc, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction)
            Insert(p_loanattacheddoc, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a new record into the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be inserted.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <param name="LoanAttachedDocId">Scope Identity parameter into which the newly generated Primary Key has to be obtained.</param>
        Public Shared Sub Insert(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanAttachedDocId As Integer)
            Dim Db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                Db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCmd As DbCommand
            Dim result As Object
            Dim sbInsertFields As New StringBuilder
            sbInsertFields.Append("insert into p_LoanAttachedDoc(")
            sbInsertFields.Append("[LoanDocumentId], [Caption], [Remarks], [FileType], [FileImage], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sbInsertFields.Append(") values( ")
            sbInsertFields.AppendFormat("{0}", Db.BuildParameterName("LoanDocumentId"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("Caption"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("Remarks"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("FileType"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("FileImage"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("IsActive"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("CreatedBy"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("CreatedOn"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("LastModifiedBy"))
            sbInsertFields.AppendFormat(",{0}", Db.BuildParameterName("LastModifiedOn"))
            sbInsertFields.Append(")")
            sbInsertFields.Append(" select scope_identity()")
            sqlCmd = Db.GetSqlStringCommand(sbInsertFields.ToString())

            If p_loanattacheddoc.LoanDocumentId IsNot Nothing Then
                result = p_loanattacheddoc.LoanDocumentId
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("LoanDocumentId"), DbType.Int32, result)
            If p_loanattacheddoc.Caption IsNot Nothing Then
                result = p_loanattacheddoc.Caption
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("Caption"), DbType.String, result)
            If p_loanattacheddoc.Remarks IsNot Nothing Then
                result = p_loanattacheddoc.Remarks
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("Remarks"), DbType.String, result)
            If p_loanattacheddoc.FileType IsNot Nothing Then
                result = p_loanattacheddoc.FileType
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("FileType"), DbType.Int32, result)
            If p_loanattacheddoc.FileImage IsNot Nothing Then
                result = p_loanattacheddoc.FileImage
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("FileImage"), DbType.Binary, result)
            If p_loanattacheddoc.IsActive IsNot Nothing Then
                result = p_loanattacheddoc.IsActive
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("IsActive"), DbType.Boolean, result)
            If p_loanattacheddoc.CreatedBy IsNot Nothing Then
                result = p_loanattacheddoc.CreatedBy
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("CreatedBy"), DbType.Int32, result)
            If p_loanattacheddoc.CreatedOn IsNot Nothing Then
                result = p_loanattacheddoc.CreatedOn
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("CreatedOn"), DbType.DateTime, result)
            If p_loanattacheddoc.LastModifiedBy IsNot Nothing Then
                result = p_loanattacheddoc.LastModifiedBy
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("LastModifiedBy"), DbType.Int32, result)
            If p_loanattacheddoc.LastModifiedOn IsNot Nothing Then
                result = p_loanattacheddoc.LastModifiedOn
            Else
                result = DBNull.Value
            End If

            Db.AddInParameter(sqlCmd, Db.BuildParameterName("LastModifiedOn"), DbType.DateTime, result)
            Try
                If transaction Is Nothing Then
                    LoanAttachedDocId = CType(Db.ExecuteScalar(sqlCmd), Integer)
                Else
                    LoanAttachedDocId = CType(Db.ExecuteScalar(sqlCmd, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex

            Finally
                If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                    sqlCmd.Connection.Close()
                End If
            End Try

        End Sub


#End Region

#Region "Update Methods"

#Region "Without criteria"

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated .</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc) As Integer
            Dim affectedRecords As Integer = Update(p_loanattacheddoc, Nothing, Nothing, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated .</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction) As Integer
            Dim affectedRecords As Integer = Update(p_loanattacheddoc, Nothing, transaction, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated .</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim affectedRecords As Integer = Update(p_loanattacheddoc, Nothing, transaction, connectionStringName)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated</param>
        ''' <param name="criteria">A formatted string representing the Update Criteria</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal criteria As String) As Integer
            Dim affectedRecords As Integer = Update(p_loanattacheddoc, criteria, Nothing, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated</param>
        ''' <param name="criteria">A formatted string representing the Update Criteria</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim affectedRecords As Integer = Update(p_loanattacheddoc, criteria, Nothing, connectionStringName)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated</param>
        ''' <param name="criteria">A formatted string representing the Update Criteria</param>
        ''' <param name="transaction">Transaction object to be used for Transaction Scope.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim affectedRecords As Integer = Update(p_loanattacheddoc, criteria, transaction, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be updated</param>
        ''' <param name="criteria">A formatted string representing the Update Criteria</param>
        ''' <param name="transaction">Transaction object to be used for Transaction Scope.</param>
        ''' <param name="connectionStringName">Name of the connection string to be used.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCmd As DbCommand
            Dim sbUpdateFields As New StringBuilder
            If p_loanattacheddoc.LoanDocumentId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("LoanDocumentId = {0}", db.BuildParameterName("LoanDocumentId"))
            End If
            If p_loanattacheddoc.Caption IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
            End If
            If p_loanattacheddoc.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If p_loanattacheddoc.FileType IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("FileType = {0}", db.BuildParameterName("FileType"))
            End If
            If p_loanattacheddoc.FileImage IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("FileImage = {0}", db.BuildParameterName("FileImage"))
            End If
            If p_loanattacheddoc.IsActive IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
            End If
            If p_loanattacheddoc.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_loanattacheddoc.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_loanattacheddoc.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_loanattacheddoc.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbUpdateFields.ToString()) Then
                    sbUpdateFields.Append(", ")
                End If
                sbUpdateFields.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sbUpdateFields.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sbUpdateFields.AppendFormat("  where  LoanAttachedDocId = {0}", db.BuildParameterName("LoanAttachedDocId"))
            Else
                sbUpdateFields.AppendFormat(" where {0}", criteria)
            End If
            sbUpdateFields.Insert(0, "update p_LoanAttachedDoc set ")

            sqlCmd = db.GetSqlStringCommand(sbUpdateFields.ToString())
            If p_loanattacheddoc.LoanDocumentId IsNot Nothing Then
                If p_loanattacheddoc.LoanDocumentId = Int32.MinValue Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LoanDocumentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LoanDocumentId"), DbType.Int32, p_loanattacheddoc.LoanDocumentId)
                End If
            End If
            If p_loanattacheddoc.Caption IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("Caption"), DbType.String, p_loanattacheddoc.Caption)

            End If
            If p_loanattacheddoc.Remarks IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("Remarks"), DbType.String, p_loanattacheddoc.Remarks)

            End If
            If p_loanattacheddoc.FileType IsNot Nothing Then
                If p_loanattacheddoc.FileType = Int32.MinValue Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("FileType"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("FileType"), DbType.Int32, p_loanattacheddoc.FileType)
                End If
            End If
            If p_loanattacheddoc.FileImage IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("FileImage"), DbType.Binary, p_loanattacheddoc.FileImage)

            End If
            If p_loanattacheddoc.IsActive IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("IsActive"), DbType.Boolean, p_loanattacheddoc.IsActive)

            End If
            If p_loanattacheddoc.CreatedBy IsNot Nothing Then
                If p_loanattacheddoc.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanattacheddoc.CreatedBy)
                End If
            End If
            If p_loanattacheddoc.CreatedOn IsNot Nothing Then
                If p_loanattacheddoc.CreatedOn.Value = Nothing Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanattacheddoc.CreatedOn)
                End If
            End If
            If p_loanattacheddoc.LastModifiedBy IsNot Nothing Then
                If p_loanattacheddoc.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanattacheddoc.LastModifiedBy)
                End If
            End If
            If p_loanattacheddoc.LastModifiedOn IsNot Nothing Then
                If p_loanattacheddoc.LastModifiedOn.Value = Nothing Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanattacheddoc.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LoanAttachedDocId"), DbType.Int32, p_loanattacheddoc.LoanAttachedDocId)

            End If
            Try
                Dim affectedRecords As Integer
                If transaction Is Nothing Then
                    affectedRecords = db.ExecuteNonQuery(sqlCmd)
                Else
                    affectedRecords = db.ExecuteNonQuery(sqlCmd, transaction)

                End If
                Return affectedRecords

            Catch ex As Exception
                Throw ex

            Finally
                If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                    sqlCmd.Connection.Close()
                End If
            End Try

        End Function


#End Region

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes a record from the p_LoanAttachedDoc table by a composite primary key.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be deleted.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal p_loanattacheddoc As p_LoanAttachedDoc) As Integer
            Dim affectedRecords As Integer = Delete(p_loanattacheddoc, Nothing, Nothing, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Deletes a record from the p_LoanAttachedDoc table by a composite primary key.
        ''' </summary>
        ''' <param name="p_loanattacheddoc">p_LoanAttachedDoc object to be deleted.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction) As Integer
            Dim affectedRecords As Integer = Delete(p_loanattacheddoc, Nothing, transaction, String.Empty)
            Return affectedRecords
        End Function

        Public Shared Function Delete(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim affectedRecords As Integer = Delete(p_loanattacheddoc, Nothing, transaction, connectionStringName)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanAttachedDoc table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A formatted string representing the Delete Criteria.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanAttachedDoc table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A formatted string representing the Delete Criteria.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanAttachedDoc table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A formatted string representing the Delete Criteria.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim affectedRecords As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return affectedRecords
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanAttachedDoc table by a composite primary key.
        ''' </summary>
        ''' <param name="criteria">A formatted string representing the Delete Criteria.</param>
        ''' <param name="transaction">Transaction object for supporting Transaction Scope.</param>
        ''' <param name="connectionStringName">Name of the connection string.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal p_loanattacheddoc As p_LoanAttachedDoc, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCmd As DbCommand
            Dim sql As New StringBuilder
            sql.AppendFormat("delete from p_LoanAttachedDoc")
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where LoanAttachedDocId =  {0}", db.BuildParameterName("LoanAttachedDocId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            sqlCmd = db.GetSqlStringCommand(sql.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("LoanAttachedDocId"), DbType.Int32, p_loanattacheddoc.LoanAttachedDocId)

            End If
            Try
                Dim affectedRecords As Integer
                If transaction Is Nothing Then
                    affectedRecords = db.ExecuteNonQuery(sqlCmd)
                Else
                    affectedRecords = db.ExecuteNonQuery(sqlCmd, transaction)

                End If
                Return affectedRecords

            Catch ex As Exception
                Throw ex

            Finally
                If transaction Is Nothing AndAlso sqlCmd.Connection IsNot Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                    sqlCmd.Connection.Close()
                End If
            End Try


        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Retrieves a list of p_LoanAttachedDoc objects from p_LoanAttachedDoc table. 
        ''' </summary>
        ''' <returns>List of p_LoanAttachedDoc objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanAttachedDoc)
            Dim sql As String = "select * from p_LoanAttachedDoc"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If
            Dim Db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                Db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                Db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = CType(Db.ExecuteReader(CommandType.Text, sql), IDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex

            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If


            End Try
        End Function

        Public Shared Function Retrieve() As List(Of p_LoanAttachedDoc)
            Dim p_loanattacheddocList As List(Of p_LoanAttachedDoc) = Retrieve(String.Empty, String.Empty)
            Return p_loanattacheddocList
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanAttachedDoc)
            Dim p_loanattacheddocList As List(Of p_LoanAttachedDoc) = Retrieve(criteria, String.Empty)
            Return p_loanattacheddocList

        End Function

        ''' <summary>
        ''' Retrieves a unique p_LoanAttachedDoc object from the p_LoanAttachedDoc table.
        ''' </summary>
        ''' <param name="loanattacheddocid">Loan Attached doc Identifier</param>
        ''' <returns>p_LoanAttachedDoc object.</returns>
        Public Shared Function RetrieveByKey(ByVal loanattacheddocid As Integer, ByVal connectionStringName As String) As p_LoanAttachedDoc
            Dim p_loanattacheddocList As List(Of p_LoanAttachedDoc) = Retrieve(String.Format("LoanAttachedDocId = {0}", loanattacheddocid), connectionStringName)
            If p_loanattacheddocList.Count = 0 Then
                Return Nothing
            End If
            Return p_loanattacheddocList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal loanattacheddocid As Integer) As p_LoanAttachedDoc
            Dim p_loanattacheddoc As p_LoanAttachedDoc = RetrieveByKey(loanattacheddocid, String.Empty)
            Return p_loanattacheddoc
        End Function

        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of p_LoanAttachedDoc)
            Dim p_loanattacheddocList As New List(Of p_LoanAttachedDoc)
            While dataReader.Read()
                Dim p_loanattacheddoc As New p_LoanAttachedDoc()
                If Not IsDBNull(dataReader("LoanAttachedDocId")) Then
                    p_loanattacheddoc.LoanAttachedDocId = CType(dataReader("LoanAttachedDocId"), Integer)
                End If
                If Not IsDBNull(dataReader("LoanDocumentId")) Then
                    p_loanattacheddoc.LoanDocumentId = CType(dataReader("LoanDocumentId"), Integer)
                End If
                If Not IsDBNull(dataReader("Caption")) Then
                    p_loanattacheddoc.Caption = CType(dataReader("Caption"), String)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_loanattacheddoc.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("FileType")) Then
                    p_loanattacheddoc.FileType = CType(dataReader("FileType"), Integer)
                End If
                If Not IsDBNull(dataReader("FileImage")) Then
                    p_loanattacheddoc.FileImage = CType(dataReader("FileImage"), Byte())
                End If
                If Not IsDBNull(dataReader("IsActive")) Then
                    p_loanattacheddoc.IsActive = CType(dataReader("IsActive"), Boolean)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_loanattacheddoc.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_loanattacheddoc.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_loanattacheddoc.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_loanattacheddoc.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If

                p_loanattacheddocList.Add(p_loanattacheddoc)
            End While
            Return p_loanattacheddocList
        End Function

#End Region

#Region "ToListOfObject"

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanAttachedDoc)
            If Not dt.Rows.Count = 0 Then
                Dim p_loanattacheddocList As New List(Of p_LoanAttachedDoc)
                Dim p_loanattacheddoc As New p_LoanAttachedDoc
                Dim pInfoList() As Reflection.PropertyInfo = CType(p_loanattacheddoc.GetType.GetProperties(), System.Reflection.PropertyInfo())
                Dim dr As DataRow

                For i As Integer = 0 To dt.Rows.Count - 1

                    dr = dt.Rows(i)
                    p_loanattacheddoc = New p_LoanAttachedDoc

                    For Each pInfo As Reflection.PropertyInfo In pInfoList
                        If dr(pInfo.Name) Is DBNull.Value Then
                            pInfo.SetValue(p_loanattacheddoc, Nothing, Nothing)
                        Else
                            pInfo.SetValue(p_loanattacheddoc, dr(pInfo.Name), Nothing)
                        End If
                    Next
                    p_loanattacheddocList.Add(p_loanattacheddoc)
                Next
                p_loanattacheddoc = Nothing
                pInfoList = Nothing
                Return p_loanattacheddocList
            Else
                Return Nothing
            End If

        End Function

#End Region

#Region "ToDataTable"
        Public Shared Function ToDataTable(ByVal p_loanattacheddocList As List(Of p_LoanAttachedDoc)) As DataTable
            If p_loanattacheddocList.Count = 0 Then Return Nothing ' Return nothing if the received list is empty
            Dim pInfoList() As Reflection.PropertyInfo = CType(p_loanattacheddocList(0).GetType.GetProperties(), System.Reflection.PropertyInfo())
            Dim dt As DataTable = New DataTable
            Dim dr As DataRow
            For col As Integer = 0 To pInfoList.Length - 1
                If (pInfoList(col).PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(pInfoList(col).Name, Type.GetType(pInfoList(col).PropertyType.ToString.Substring(pInfoList(col).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pInfoList(col).Name, pInfoList(col).PropertyType))
                End If
            Next

            For row As Integer = 0 To p_loanattacheddocList.Count - 1
                dr = dt.NewRow()
                For col As Integer = 0 To pInfoList.Length - 1
                    If pInfoList(col).GetValue(p_loanattacheddocList(row), Nothing) Is Nothing Then
                        dr(pInfoList(col).Name) = DBNull.Value
                    Else
                        dr(pInfoList(col).Name) = pInfoList(col).GetValue(p_loanattacheddocList(row), Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            pInfoList = Nothing
            Return dt
        End Function
#End Region

    End Class
End Namespace
