#Region " Namespace Imports "

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' The Data Access Logic Component class for <see cref="p_LoanCaseMemberStatus"/> business entity. 
    ''' </summary>
    ''' <remarks>
    ''' This class is responsible for all database communication for <see cref="p_LoanCaseMemberStatus"/> entity.
    ''' The default connectionstring name is taken from ConfigManager.ConnectionStringName.
    ''' </remarks>	
    Public Class p_LoanCaseMemberStatusDalc

#Region " Insert Method(s) "

        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus)
            Dim loancasememberstatusid As Integer = 0
            Insert(p_loancasememberstatus, Nothing, String.Empty, loancasememberstatusid)
        End Sub


        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <param name="connectionStringName"> Connectionstring to be used to connect to database. </param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access.
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal connectionStringName As String)
            Dim loancasememberstatusid As Integer = 0
            Insert(p_loancasememberstatus, Nothing, connectionStringName, loancasememberstatusid)
        End Sub

        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByRef LoanCaseMemberStatusId As Integer)
            Insert(p_loancasememberstatus, Nothing, String.Empty, LoanCaseMemberStatusId)
        End Sub


        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <param name="connectionStringName"> Connectionstring to be used to connect to database. </param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access.
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal connectionStringName As String, ByRef LoanCaseMemberStatusId As Integer)
            Insert(p_loancasememberstatus, Nothing, connectionStringName, LoanCaseMemberStatusId)
        End Sub

        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As Common.DbTransaction, ByRef LoanCaseMemberStatusId As Integer)
            Insert(p_loancasememberstatus, transaction, String.Empty, LoanCaseMemberStatusId)
        End Sub


        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <param name="connectionStringName"> Connectionstring to be used to connect to database. </param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access.
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String)
            Dim loancasememberstatusid As Integer = 0
            Insert(p_loancasememberstatus, transaction, connectionStringName, loancasememberstatusid)
        End Sub

        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>   
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As Common.DbTransaction)
            Dim loancasememberstatusid As Integer = 0
            Insert(p_loancasememberstatus, transaction, String.Empty, loancasememberstatusid)
        End Sub


        ''' <summary>
        ''' Insert a new record into the p_LoanCaseMemberStatus table.
        ''' </summary>
        ''' <param name="p_loancasememberstatus"> A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="transaction"> A valid transaction object. </param>
        ''' <param name="connectionStringName"> Connectionstring to be used to connect to database. </param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access.
        ''' </remarks>
        Public Overloads Shared Sub Insert(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef LoanCaseMemberStatusId As Integer)
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim queryBuilder As System.Text.StringBuilder = New System.Text.StringBuilder()
            Dim tmpObject As Object

            queryBuilder.Append("insert into p_LoanCaseMemberStatus(")
            queryBuilder.Append("[CommitteeMemberId], [LoanCaseFlowId], [AppraisalId], [TransactionDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [EmployeeId]")
            queryBuilder.Append(") values( ")
            queryBuilder.AppendFormat("{0}", db.BuildParameterName("CommitteeMemberId"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("LoanCaseFlowId"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("AppraisalId"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            queryBuilder.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))
            queryBuilder.Append(")")
            queryBuilder.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(queryBuilder.ToString())

            If p_loancasememberstatus.CommitteeMemberId IsNot Nothing Then
                tmpObject = p_loancasememberstatus.CommitteeMemberId
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, tmpObject)
            If p_loancasememberstatus.LoanCaseFlowId IsNot Nothing Then
                tmpObject = p_loancasememberstatus.LoanCaseFlowId
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, tmpObject)
            If p_loancasememberstatus.AppraisalId IsNot Nothing Then
                tmpObject = p_loancasememberstatus.AppraisalId
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, tmpObject)
            If p_loancasememberstatus.TransactionDate IsNot Nothing AndAlso p_loancasememberstatus.TransactionDate.Value <> DateTime.MinValue Then
                tmpObject = p_loancasememberstatus.TransactionDate
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, tmpObject)
            If p_loancasememberstatus.Remarks IsNot Nothing Then
                tmpObject = p_loancasememberstatus.Remarks
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, tmpObject)
            If p_loancasememberstatus.CreatedBy IsNot Nothing Then
                tmpObject = p_loancasememberstatus.CreatedBy
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObject)
            If p_loancasememberstatus.CreatedOn IsNot Nothing AndAlso p_loancasememberstatus.CreatedOn.Value <> DateTime.MinValue Then
                tmpObject = p_loancasememberstatus.CreatedOn
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObject)
            If p_loancasememberstatus.LastModifiedBy IsNot Nothing Then
                tmpObject = p_loancasememberstatus.LastModifiedBy
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpObject)
            If p_loancasememberstatus.LastModifiedOn IsNot Nothing AndAlso p_loancasememberstatus.LastModifiedOn.Value <> DateTime.MinValue Then
                tmpObject = p_loancasememberstatus.LastModifiedOn
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObject)
            If p_loancasememberstatus.EmployeeId IsNot Nothing Then
                tmpObject = p_loancasememberstatus.EmployeeId
            Else
                tmpObject = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, tmpObject)
            Try
                If transaction Is Nothing Then
                    LoanCaseMemberStatusId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    LoanCaseMemberStatusId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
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

#Region " Update Method(s) " 

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus) As Integer
            Return Update(p_loancasememberstatus, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(p_loancasememberstatus, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <param name="connectionStringName">Database connectionstring name to be used.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_loancasememberstatus, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="criteria">Update Criteria</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal criteria As String) As Integer
            Return Update(p_loancasememberstatus, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="criteria">Update Criteria</param>
        ''' <param name="connectionStringName">Database connectionstring name to be used.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_loancasememberstatus, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="criteria">Update Criteria</param>
        ''' <param name="transaction">Transaction</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(p_loancasememberstatus, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="criteria">Update Criteria</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connectionstring to be used for database connections.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring is defined in web.config 
        ''' under the appSettings.
        ''' </remarks>
        Public Overloads Shared Function Update(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As System.Text.StringBuilder = New System.Text.StringBuilder()

            If p_loancasememberstatus.CommitteeMemberId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CommitteeMemberId = {0}", db.BuildParameterName("CommitteeMemberId"))
            End If

            If p_loancasememberstatus.LoanCaseFlowId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LoanCaseFlowId = {0}", db.BuildParameterName("LoanCaseFlowId"))
            End If

            If p_loancasememberstatus.AppraisalId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AppraisalId = {0}", db.BuildParameterName("AppraisalId"))
            End If

            If p_loancasememberstatus.TransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If

            If p_loancasememberstatus.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If p_loancasememberstatus.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If p_loancasememberstatus.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If p_loancasememberstatus.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If p_loancasememberstatus.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If p_loancasememberstatus.EmployeeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  LoanCaseMemberStatusId = {0}", db.BuildParameterName("LoanCaseMemberStatusId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update p_LoanCaseMemberStatus set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If p_loancasememberstatus.CommitteeMemberId IsNot Nothing Then
                If (p_loancasememberstatus.CommitteeMemberId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, p_loancasememberstatus.CommitteeMemberId)
                End If
            End If

            If p_loancasememberstatus.LoanCaseFlowId IsNot Nothing Then
                If (p_loancasememberstatus.LoanCaseFlowId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseFlowId"), DbType.Int32, p_loancasememberstatus.LoanCaseFlowId)
                End If
            End If

            If p_loancasememberstatus.AppraisalId IsNot Nothing Then
                If (p_loancasememberstatus.AppraisalId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalId"), DbType.Int32, p_loancasememberstatus.AppraisalId)
                End If
            End If

            If p_loancasememberstatus.TransactionDate IsNot Nothing Then
                If (p_loancasememberstatus.TransactionDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, p_loancasememberstatus.TransactionDate)
                End If
            End If

            If p_loancasememberstatus.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loancasememberstatus.Remarks)
            End If

            If p_loancasememberstatus.CreatedBy IsNot Nothing Then
                If (p_loancasememberstatus.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancasememberstatus.CreatedBy)
                End If
            End If

            If p_loancasememberstatus.CreatedOn IsNot Nothing Then
                If (p_loancasememberstatus.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancasememberstatus.CreatedOn)
                End If
            End If

            If p_loancasememberstatus.LastModifiedBy IsNot Nothing Then
                If (p_loancasememberstatus.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancasememberstatus.LastModifiedBy)
                End If
            End If

            If p_loancasememberstatus.LastModifiedOn IsNot Nothing Then
                If (p_loancasememberstatus.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancasememberstatus.LastModifiedOn)
                End If
            End If

            If p_loancasememberstatus.EmployeeId IsNot Nothing Then
                If (p_loancasememberstatus.EmployeeId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, p_loancasememberstatus.EmployeeId)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseMemberStatusId"), DbType.Int32, p_loancasememberstatus.LoanCaseMemberStatusId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region " Delete Method(s) "

        ''' <summary>
        ''' Delete an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus) As Integer
            Return Delete(p_loancasememberstatus, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(p_loancasememberstatus, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="transaction">Transaction</param>
        ''' <param name="connectionStringName">Connectoin string to be used for database communication.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_loancasememberstatus, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="criteria">Delete criteria which is appended in SQL Delete Command after WHERE clause</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Delete an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="criteria">Delete criteria which is appended in SQL Delete Command after WHERE clause</param>
        ''' <param name="connectionStringName">Connection string to be used for database communication.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete an existing row into p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="criteria">Delete criteria which is appended in SQL Delete Command after WHERE clause</param>
        ''' <param name="transaction">Transaction</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete rows to p_LoanCaseMemberStatus table. 
        ''' </summary>
        ''' <param name="p_loancasememberstatus">A <see cref="p_LoanCaseMemberStatus"/> object.</param>
        ''' <param name="criteria">Delete criteria which is appended in SQL Delete Command after WHERE clause</param>
        ''' <param name="transaction">Transaction</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Delete(ByVal p_loancasememberstatus As p_LoanCaseMemberStatus, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand

            Dim sqlCommand As System.Text.StringBuilder = New System.Text.StringBuilder()
            sqlCommand.AppendFormat("delete from p_LoanCaseMemberStatus")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where LoanCaseMemberStatusId =  {0}", db.BuildParameterName("LoanCaseMemberStatusId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanCaseMemberStatusId"), DbType.Int32, p_loancasememberstatus.LoanCaseMemberStatusId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region " Select Method(s) "

        ''' <summary>
        ''' Returns a populated collection of <see cref="p_LoanCaseMemberStatus"/> objects.
        ''' </summary>
        ''' <param name="criteria">Expression to be evaluated to retrieve rows</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database communication.</param>
        ''' <returns>A Generic list of <see cref="p_LoanCaseMemberStatus"/> objects.</returns>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanCaseMemberStatus)
            Dim sqlCommand As String = "select * from p_LoanCaseMemberStatus"

            If Not (String.IsNullOrEmpty(criteria)) Then
                sqlCommand += " where " + criteria
            End If

            Dim db As Database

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
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Create a collection of <see cref="p_LoanCaseMemberStatus"/> objects for all the rows.
        ''' </summary>
        ''' <returns>A Generic list of <see cref="p_LoanCaseMemberStatus"/> objects.</returns>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Retrieve() As List(Of p_LoanCaseMemberStatus)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Build a collection of <see cref="p_LoanCaseMemberStatus"/> objects for given criteria
        ''' </summary>
        ''' <returns>A Generic list of <see cref="p_LoanCaseMemberStatus"/> objects.</returns>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanCaseMemberStatus)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Returns a populated <see cref="p_LoanCaseMemberStatus"/> object.
        ''' </summary>
        ''' <param name="LoanCaseMemberStatusId">Primary key</param>
        ''' <param name="connectionStringName">Connectionstring to be used to connect to database.</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring is defined in web.config 
        ''' under the appSettings.
        ''' </remarks>
        ''' <returns>A collection of <see cref="p_LoanCaseMemberStatus"/> objects. </returns>
        Public Overloads Shared Function RetrieveByKey(ByVal loancasememberstatusid As Integer, ByVal connectionStringName As String) As p_LoanCaseMemberStatus
            Dim p_loancasememberstatusList As List(Of p_LoanCaseMemberStatus) = Retrieve(String.Format("LoanCaseMemberStatusId = {0}", loancasememberstatusid), connectionStringName)

            If p_loancasememberstatusList.Count = 0 Then
                Return Nothing
            Else
                Return p_loancasememberstatusList(0)
            End If
        End Function

        ''' <summary>
        ''' Returns a populated <see cref="p_LoanCaseMemberStatus"/> object.
        ''' </summary>
        ''' <param name="LoanCaseMemberStatusId">Primary key</param>
        ''' <remarks>
        ''' This method uses the Database object from Enterprise Library
        ''' for data access. The connectionstring name is defined under the 
        ''' <appSettings> <add key="" value=""/> </appSettings>
        ''' </remarks>
        ''' <returns>A collection of <see cref="p_LoanCaseMemberStatus"/> objects. </returns>
        Public Overloads Shared Function RetrieveByKey(ByVal loancasememberstatusid As Integer) As p_LoanCaseMemberStatus
            Return RetrieveByKey(loancasememberstatusid, String.Empty)
        End Function

        ''' <summary>
        ''' Build a collection of <see cref="p_LoanCaseMemberStatus"/> objects based upon data available in DataReader
        ''' </summary>
        ''' <returns>A Generic list of <see cref="p_LoanCaseMemberStatus"/> objects.</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanCaseMemberStatus)
            Dim p_loancasememberstatusList As List(Of p_LoanCaseMemberStatus) = New List(Of p_LoanCaseMemberStatus)
            Dim p_loancasememberstatus As p_LoanCaseMemberStatus

            While dataReader.Read()
                p_loancasememberstatus = New p_LoanCaseMemberStatus

                If Not IsDBNull(dataReader("LoanCaseMemberStatusId")) Then
                    p_loancasememberstatus.LoanCaseMemberStatusId = CType(dataReader("LoanCaseMemberStatusId"), Integer)
                End If

                If Not IsDBNull(dataReader("CommitteeMemberId")) Then
                    p_loancasememberstatus.CommitteeMemberId = CType(dataReader("CommitteeMemberId"), Integer)
                End If

                If Not IsDBNull(dataReader("LoanCaseFlowId")) Then
                    p_loancasememberstatus.LoanCaseFlowId = CType(dataReader("LoanCaseFlowId"), Integer)
                End If

                If Not IsDBNull(dataReader("AppraisalId")) Then
                    p_loancasememberstatus.AppraisalId = CType(dataReader("AppraisalId"), Integer)
                End If

                If Not IsDBNull(dataReader("TransactionDate")) Then
                    p_loancasememberstatus.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    p_loancasememberstatus.Remarks = CType(dataReader("Remarks"), String)
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_loancasememberstatus.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_loancasememberstatus.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_loancasememberstatus.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_loancasememberstatus.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                If Not IsDBNull(dataReader("EmployeeId")) Then
                    p_loancasememberstatus.EmployeeId = CType(dataReader("EmployeeId"), Integer)
                End If

                p_loancasememberstatusList.Add(p_loancasememberstatus)
            End While

            Return p_loancasememberstatusList
        End Function

        ''' <summary>
        ''' Generic function to convert list of DataTable to List entity.
        ''' </summary>
        ''' <param name="dt">DataTable to be converted </param>
        ''' <returns>A List of p_LoanCaseMemberStatus entities</returns>
        Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanCaseMemberStatus)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim p_loancasememberstatusList As List(Of p_LoanCaseMemberStatus) = New List(Of p_LoanCaseMemberStatus)
            Dim p_loancasememberstatus As p_LoanCaseMemberStatus = New p_LoanCaseMemberStatus

            Dim properties() As PropertyInfo = p_loancasememberstatus.GetType().GetProperties()
            Dim dr As DataRow
            Dim count As Integer = 0

            While count < dt.Rows.Count
                dr = dt.Rows(count)
                p_loancasememberstatus = New p_LoanCaseMemberStatus()
                For Each pi As PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(p_loancasememberstatus, Nothing, Nothing)
                    Else
                        pi.SetValue(p_loancasememberstatus, dr(pi.Name), Nothing)
                    End If
                Next
                p_loancasememberstatusList.Add(p_loancasememberstatus)
                count += 1
            End While
            p_loancasememberstatus = Nothing
            properties = Nothing

            Return p_loancasememberstatusList
        End Function

        ''' <summary>
        ''' Generic function to convert list of Entity to Datatable.
        ''' </summary>
        ''' <param name="p_loancasememberstatusList">List of Entity to be converted.</param>
        ''' <returns>DataTable after converting from List</returns>
        Public Overloads Shared Function ToDataTable(ByVal p_loancasememberstatusList As List(Of p_LoanCaseMemberStatus)) As DataTable
            If p_loancasememberstatusList.Count = 0 Then Return Nothing
            Dim properties() As PropertyInfo = p_loancasememberstatusList.Item(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable
            Dim dr As DataRow
            Dim count As Integer = 0

            While count < properties.Length
                Dim pi As PropertyInfo = properties(count)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                count += 1
            End While

            count = 0
            Dim p_loancasememberstatus As p_LoanCaseMemberStatus

            While count < p_loancasememberstatusList.Count
                p_loancasememberstatus = p_loancasememberstatusList.Item(count)
                dr = dt.NewRow()

                For Each pi As PropertyInfo In properties
                    If pi.GetValue(p_loancasememberstatus, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(p_loancasememberstatus, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                count += 1
            End While
            dr = Nothing
            properties = Nothing

            Return dt
        End Function

#End Region

    End Class

End Namespace
