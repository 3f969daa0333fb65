#Region "Namespace Reference"
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region


Namespace DataAccessLayer
    Public Class h_LeaveAllocationDetailDalc

#Region "Generated Code"
#Region "Insert Method"

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object  instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail)

            Dim LeaveAllocationDetailId As Int32 = 0
            Insert(h_leaveallocationdetail, Nothing, String.Empty, LeaveAllocationDetailId)

        End Sub


        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object using the specified  connectionStringName instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal connectionStringName As String)

            Dim LeaveAllocationDetailId As Int32 = 0
            Insert(h_leaveallocationdetail, Nothing, connectionStringName, LeaveAllocationDetailId)

        End Sub


        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="LeaveAllocationDetailId">The value of LeaveAllocationDetailId will be set by this call.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByRef LeaveAllocationDetailId As Int32)

            Insert(h_leaveallocationdetail, Nothing, String.Empty, LeaveAllocationDetailId)

        End Sub

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object using the specified  connectionStringName instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <param name="LeaveAllocationDetailId">The value of LeaveAllocationDetailId will be set by this call.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal connectionStringName As String, ByRef LeaveAllocationDetailId As Int32)

            Insert(h_leaveallocationdetail, Nothing, connectionStringName, LeaveAllocationDetailId)

        End Sub

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="LeaveAllocationDetailId">The value of LeaveAllocationDetailId will be set by this call.</param>
        ''' <param name="transaction">Indicates a transaction under which this insert gets done.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction, ByRef LeaveAllocationDetailId As Int32)

            Insert(h_leaveallocationdetail, transaction, String.Empty, LeaveAllocationDetailId)

        End Sub

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object using the specified  connectionStringName instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module</param>
        ''' <param name="transaction">Indicates a transaction under which this insert gets done.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim LeaveAllocationDetailId As Int32 = 0
            Insert(h_leaveallocationdetail, transaction, connectionStringName, LeaveAllocationDetailId)

        End Sub

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this insert gets done.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction)

            Dim LeaveAllocationDetailId As Int32 = 0
            Insert(h_leaveallocationdetail, transaction, String.Empty, LeaveAllocationDetailId)

        End Sub

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to insert a h_LeaveAllocationDetail object using the specified  connectionStringName instance of h_LeaveAllocationDetail into the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this insert gets done.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <param name="LeaveAllocationDetailId">The value of LeaveAllocationDetailId will be set by this call.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LeaveAllocationDetailId As Int32)

            Dim genericDataAccess As Database

            ' Create the database object, using the default database service. The default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim genericDbCommand As DbCommand
            Dim paramValue As Object
            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into h_LeaveAllocationDetail(")
            sqlCommand.Append("[LeaveAllocationId], [LeaveTypeId], [TotalLeaves], [IsConsider], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", genericDataAccess.BuildParameterName("LeaveAllocationId"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("LeaveTypeId"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("TotalLeaves"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("IsConsider"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", genericDataAccess.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")

            genericDbCommand = genericDataAccess.GetSqlStringCommand(sqlCommand.ToString())

            If h_leaveallocationdetail.LeaveAllocationId Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.LeaveAllocationId
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveAllocationId"), DbType.Int32, paramValue)
            If h_leaveallocationdetail.LeaveTypeId Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.LeaveTypeId
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveTypeId"), DbType.Int32, paramValue)
            If h_leaveallocationdetail.TotalLeaves Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.TotalLeaves
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("TotalLeaves"), DbType.Int32, paramValue)
            If h_leaveallocationdetail.IsConsider Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.IsConsider
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("IsConsider"), DbType.Boolean, paramValue)
            If h_leaveallocationdetail.CreatedBy Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.CreatedBy
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            If h_leaveallocationdetail.CreatedOn Is Nothing OrElse h_leaveallocationdetail.CreatedOn.Value = DateTime.MinValue Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.CreatedOn
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If h_leaveallocationdetail.LastModifiedBy Is Nothing Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.LastModifiedBy
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If h_leaveallocationdetail.LastModifiedOn Is Nothing OrElse h_leaveallocationdetail.LastModifiedOn.Value = DateTime.MinValue Then
                paramValue = DBNull.Value
            Else
                paramValue = h_leaveallocationdetail.LastModifiedOn
            End If
            genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            ' When a transaction instance is passed in, the ExecuteScalar overload which takes a transaction is called.
            Try
                If transaction Is Nothing Then
                    LeaveAllocationDetailId = CType(genericDataAccess.ExecuteScalar(genericDbCommand), Int32)
                Else
                    LeaveAllocationDetailId = CType(genericDataAccess.ExecuteScalar(genericDbCommand, transaction), Int32)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not genericDbCommand.Connection Is Nothing Then
                        If genericDbCommand.Connection.State = ConnectionState.Open Then
                            genericDbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update method"
        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object instance of h_LeaveAllocationDetail in the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail) As Int32

            Dim rowsAffected As Int32 = Update(h_leaveallocationdetail, Nothing, Nothing, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object instance of h_LeaveAllocationDetail in the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this update get done.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction) As Int32

            Dim rowsAffected As Int32 = Update(h_leaveallocationdetail, Nothing, transaction, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object instance of h_LeaveAllocationDetail in the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this update get done.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim rowsAffected As Int32 = Update(h_leaveallocationdetail, Nothing, transaction, connectionStringName)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal criteria As String) As Int32

            Dim rowsAffected As Int32 = Update(h_leaveallocationdetail, criteria, Nothing, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria with the specified  connectionStringName.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Dim rowsAffected As Int32 = Update(h_leaveallocationdetail, criteria, Nothing, connectionStringName)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this update get done.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Dim rowsAffected As Int32 = Update(h_leaveallocationdetail, criteria, transaction, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to update a selected h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria with  specified connectionStringName.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this update get done.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim genericDataAccess As Database

            ' Create the database object, using the default database service. The default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As New StringBuilder

            If Not h_leaveallocationdetail.LeaveAllocationId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LeaveAllocationId = {0}", genericDataAccess.BuildParameterName("LeaveAllocationId"))
            End If
            If Not h_leaveallocationdetail.LeaveTypeId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LeaveTypeId = {0}", genericDataAccess.BuildParameterName("LeaveTypeId"))
            End If
            If Not h_leaveallocationdetail.TotalLeaves Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TotalLeaves = {0}", genericDataAccess.BuildParameterName("TotalLeaves"))
            End If
            If Not h_leaveallocationdetail.IsConsider Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsConsider = {0}", genericDataAccess.BuildParameterName("IsConsider"))
            End If
            If Not h_leaveallocationdetail.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", genericDataAccess.BuildParameterName("CreatedBy"))
            End If
            If Not h_leaveallocationdetail.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", genericDataAccess.BuildParameterName("CreatedOn"))
            End If
            If Not h_leaveallocationdetail.LastModifiedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", genericDataAccess.BuildParameterName("LastModifiedBy"))
            End If
            If Not h_leaveallocationdetail.LastModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", genericDataAccess.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  LeaveAllocationDetailId = {0}", genericDataAccess.BuildParameterName("LeaveAllocationDetailId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update h_LeaveAllocationDetail set ")
            Dim genericDbCommand As DbCommand = genericDataAccess.GetSqlStringCommand(sqlCommand.ToString())

            If Not h_leaveallocationdetail.LeaveAllocationId Is Nothing Then
                If h_leaveallocationdetail.LeaveAllocationId.Value = Int32.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveAllocationId"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveAllocationId"), DbType.Int32, h_leaveallocationdetail.LeaveAllocationId)
                End If
            End If
            If Not h_leaveallocationdetail.LeaveTypeId Is Nothing Then
                If h_leaveallocationdetail.LeaveTypeId.Value = Int32.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveTypeId"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveTypeId"), DbType.Int32, h_leaveallocationdetail.LeaveTypeId)
                End If
            End If
            If Not h_leaveallocationdetail.TotalLeaves Is Nothing Then
                If h_leaveallocationdetail.TotalLeaves.Value = Int32.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("TotalLeaves"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("TotalLeaves"), DbType.Int32, h_leaveallocationdetail.TotalLeaves)
                End If
            End If
            If Not h_leaveallocationdetail.IsConsider Is Nothing Then
                genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("IsConsider"), DbType.Boolean, h_leaveallocationdetail.IsConsider)
            End If
            If Not h_leaveallocationdetail.CreatedBy Is Nothing Then
                If h_leaveallocationdetail.CreatedBy.Value = Int32.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, h_leaveallocationdetail.CreatedBy)
                End If
            End If
            If Not h_leaveallocationdetail.CreatedOn Is Nothing Then
                If h_leaveallocationdetail.CreatedOn.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, h_leaveallocationdetail.CreatedOn)
                End If
            End If
            If Not h_leaveallocationdetail.LastModifiedBy Is Nothing Then
                If h_leaveallocationdetail.LastModifiedBy.Value = Int32.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, h_leaveallocationdetail.LastModifiedBy)
                End If
            End If
            If Not h_leaveallocationdetail.LastModifiedOn Is Nothing Then
                If h_leaveallocationdetail.LastModifiedOn.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_leaveallocationdetail.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveAllocationDetailId"), DbType.Int32, h_leaveallocationdetail.LeaveAllocationDetailId)
            End If


            Try
                Dim rowsAffected As Int32
                If transaction Is Nothing Then
                    rowsAffected = genericDataAccess.ExecuteNonQuery(genericDbCommand)
                Else
                    rowsAffected = genericDataAccess.ExecuteNonQuery(genericDbCommand, transaction)
                End If

                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not genericDbCommand.Connection Is Nothing Then
                        If genericDbCommand.Connection.State = ConnectionState.Open Then
                            genericDbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function


#End Region

#Region "Delete Methods"

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail) As Int32

            Dim rowsAffected As Int32 = Delete(h_leaveallocationdetail, Nothing, Nothing, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this delete get done.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction) As Int32

            Dim rowsAffected As Int32 = Delete(h_leaveallocationdetail, Nothing, transaction, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this delete get done.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim rowsAffected As Int32 = Delete(h_leaveallocationdetail, Nothing, transaction, connectionStringName)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String) As Int32

            Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this delete get done.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to delete a selected  h_LeaveAllocationDetail object in the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="h_leaveallocationdetail">An instance of Pelravia.Bank.Model.h_LeaveAllocationDetail.</param>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="transaction">Indicates a transaction under which this delete get done.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal h_leaveallocationdetail As h_LeaveAllocationDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim genericDataAccess As Database

            ' Create the database object, using the default database service. The default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from h_LeaveAllocationDetail")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where LeaveAllocationDetailId =  {0}", genericDataAccess.BuildParameterName("LeaveAllocationDetailId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            Dim genericDbCommand As DbCommand = genericDataAccess.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                genericDataAccess.AddInParameter(genericDbCommand, genericDataAccess.BuildParameterName("LeaveAllocationDetailId"), DbType.Int32, h_leaveallocationdetail.LeaveAllocationDetailId)
            End If

            Try
                Dim rowsAffected As Int32
                If transaction Is Nothing Then
                    rowsAffected = genericDataAccess.ExecuteNonQuery(genericDbCommand)
                Else
                    rowsAffected = genericDataAccess.ExecuteNonQuery(genericDbCommand, transaction)
                End If

                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not genericDbCommand.Connection Is Nothing Then
                        If genericDbCommand.Connection.State = ConnectionState.Open Then
                            genericDbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"
        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to retrieve list of h_LeaveAllocationDetail population from the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_LeaveAllocationDetail)

            Dim genericDataAccess As Database

            Dim sqlCommand As String = "select * from h_LeaveAllocationDetail"
            If Not String.IsNullOrEmpty(criteria) Then sqlCommand += " where " & criteria

            ' Create the database object, using the default database service. The default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As IDataReader = Nothing
            Try
                reader = genericDataAccess.ExecuteReader(CommandType.Text, sqlCommand)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing Then
                    If Not reader.IsClosed Then
                        reader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to retrieve list of h_LeaveAllocationDetail population from the h_LeaveAllocationDetail table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of h_LeaveAllocationDetail)

            Dim h_leaveallocationdetailList As List(Of h_LeaveAllocationDetail) = Retrieve(String.Empty, String.Empty)
            Return h_leaveallocationdetailList
        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to retrieve list of h_LeaveAllocationDetail population from the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="criteria">Search criteria for the h_LeaveAllocationDetail.</param>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_LeaveAllocationDetail)

            Dim h_leaveallocationdetailList As List(Of h_LeaveAllocationDetail) = Retrieve(criteria, String.Empty)
            Return h_leaveallocationdetailList
        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to retrieve list of h_LeaveAllocationDetail population from the h_LeaveAllocationDetail table based on the supplied search criteria with the specified  connectionStringName.
        ''' </summary>
        ''' <param name="LeaveAllocationDetailId">This is a primary key paramter that can be used for search criteria.</param>
        ''' <param name="connectionStringName">Name of the connectionString to be used by this module.</param>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal leaveallocationdetailid As Int32, ByVal connectionStringName As String) As h_LeaveAllocationDetail

            Dim h_leaveallocationdetailList As List(Of h_LeaveAllocationDetail) = Retrieve(String.Format("LeaveAllocationDetailId = {0}", leaveallocationdetailid), connectionStringName)
            If h_leaveallocationdetailList.Count = 0 Then
                Return Nothing
            Else
                Return h_leaveallocationdetailList(0)
            End If
        End Function

        ''' <summary>
        '''This method uses the Microsoft Enterprise Library 4.1 with .NET 2.0 to retrieve list of h_LeaveAllocationDetail population from the h_LeaveAllocationDetail table based on the supplied search criteria.
        ''' </summary>
        ''' <param name="LeaveAllocationDetailId">This is a primary key paramter that can be used for search criteria.</param>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal leaveallocationdetailid As Int32) As h_LeaveAllocationDetail

            Dim h_leaveallocationdetailList As h_LeaveAllocationDetail = RetrieveByKey(leaveallocationdetailid, String.Empty)
            Return h_leaveallocationdetailList
        End Function


#Region "Private BuildList method"

        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of h_LeaveAllocationDetail)
            Dim h_leaveallocationdetailList As New List(Of h_LeaveAllocationDetail)
            Dim h_leaveallocationdetail As h_LeaveAllocationDetail

            While dataReader.Read()
                h_leaveallocationdetail = New h_LeaveAllocationDetail
                If Not IsDBNull(dataReader("LeaveAllocationDetailId")) Then h_leaveallocationdetail.LeaveAllocationDetailId = CType(dataReader("LeaveAllocationDetailId"), Int32)
                If Not IsDBNull(dataReader("LeaveAllocationId")) Then h_leaveallocationdetail.LeaveAllocationId = CType(dataReader("LeaveAllocationId"), Int32)
                If Not IsDBNull(dataReader("LeaveTypeId")) Then h_leaveallocationdetail.LeaveTypeId = CType(dataReader("LeaveTypeId"), Int32)
                If Not IsDBNull(dataReader("TotalLeaves")) Then h_leaveallocationdetail.TotalLeaves = CType(dataReader("TotalLeaves"), Int32)
                If Not IsDBNull(dataReader("IsConsider")) Then h_leaveallocationdetail.IsConsider = CType(dataReader("IsConsider"), Boolean)
                If Not IsDBNull(dataReader("CreatedBy")) Then h_leaveallocationdetail.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedOn")) Then h_leaveallocationdetail.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then h_leaveallocationdetail.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then h_leaveallocationdetail.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                h_leaveallocationdetailList.Add(h_leaveallocationdetail)
            End While

            Return h_leaveallocationdetailList

        End Function

#End Region

#End Region

#Region "ToCollection's Method"
        ''' <summary>
        ''' The method is used by BPA layer for converting the dataTable to the collection of h_LeaveAllocationDetail Object instance.
        ''' </summary>
        ''' <param name="dt">dt is an input paramter that holds the datatable.</param>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_LeaveAllocationDetail)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim h_leaveallocationdetailList As New List(Of h_LeaveAllocationDetail)
            Dim h_leaveallocationdetail As New h_LeaveAllocationDetail()
            Dim dr As DataRow
            Dim PropertyList As PropertyInfo() = h_leaveallocationdetail.GetType().GetProperties()
            Dim row As Integer = 0
            While row < dt.Rows.Count
                dr = dt.Rows(row)
                h_leaveallocationdetail = New h_LeaveAllocationDetail()
                For Each p As PropertyInfo In PropertyList
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(h_leaveallocationdetail, Nothing, Nothing)
                    Else
                        p.SetValue(h_leaveallocationdetail, dr(p.Name), Nothing)
                    End If
                Next
                h_leaveallocationdetailList.Add(h_leaveallocationdetail)
                row = row + 1
            End While
            h_leaveallocationdetail = Nothing
            PropertyList = Nothing
            Return h_leaveallocationdetailList

        End Function


        ''' <summary>
        ''' The method is used by BPA layer for converting the collection of h_LeaveAllocationDetail Object instance to the dataTable.
        ''' </summary>
        ''' <param name="h_leaveallocationdetailList">h_leaveallocationdetailList is an input paramter that holds the collection.</param>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal h_leaveallocationdetailList As List(Of h_LeaveAllocationDetail)) As DataTable
            If h_leaveallocationdetailList.Count = 0 Then
                Return Nothing
            End If
            Dim PropertyList As PropertyInfo() = h_leaveallocationdetailList(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim index As Integer = 0
            While index < PropertyList.Length
                Dim pi As PropertyInfo = PropertyList(index)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                index = index + 1
            End While
            index = 0
            Dim h_leaveallocationdetail As h_LeaveAllocationDetail
            Dim dr As DataRow
            While index < h_leaveallocationdetailList.Count
                h_leaveallocationdetail = h_leaveallocationdetailList(index)
                dr = dt.NewRow()
                For Each p As PropertyInfo In PropertyList
                    If p.GetValue(h_leaveallocationdetail, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(h_leaveallocationdetail, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                index = index + 1
            End While
            dr = Nothing
            PropertyList = Nothing
            Return dt

        End Function

#End Region

#End Region

#Region "Custom Methods"

#End Region

    End Class
End Namespace
