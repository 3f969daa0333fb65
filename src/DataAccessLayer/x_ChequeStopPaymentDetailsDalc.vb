#Region " Namespace Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    Public Class x_ChequeStopPaymentDetailsDalc

        Public Sub New()
        End Sub

#Region "Method Insert"

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails)
            Dim ChequeStopPaymentId As Integer = 0
            Insert(x_chequestoppaymentdetails, Nothing, String.Empty, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal connectionStringName As String)
            Dim ChequeStopPaymentId As Integer = 0
            Insert(x_chequestoppaymentdetails, Nothing, connectionStringName, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="ChequeStopPaymentId"> Field which is auto generated and autoincremented in the database. </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByRef ChequeStopPaymentId As Integer)
            Insert(x_chequestoppaymentdetails, Nothing, String.Empty, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <param name="ChequeStopPaymentId"> Field which is auto generated and autoincremented in the database. </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal connectionStringName As String, ByRef ChequeStopPaymentId As Integer)
            Insert(x_chequestoppaymentdetails, Nothing, connectionStringName, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="ChequeStopPaymentId"> Field which is auto generated and autoincremented in the database. </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction, ByRef ChequeStopPaymentId As Integer)
            Insert(x_chequestoppaymentdetails, transaction, String.Empty, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ChequeStopPaymentId As Integer = 0
            Insert(x_chequestoppaymentdetails, transaction, connectionStringName, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Method to insert a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction)
            Dim ChequeStopPaymentId As Integer = 0
            Insert(x_chequestoppaymentdetails, transaction, String.Empty, ChequeStopPaymentId)
        End Sub

        ''' <summary>
        ''' Basic method which actually inserts a record into the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be inserted </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <param name="ChequeStopPaymentId"> Field which is auto generated and autoincremented in the database. </param>
        Public Shared Sub Insert(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChequeStopPaymentId As Integer)
            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _dbCommand As DbCommand
            Dim _sqlQuery As New StringBuilder()

            _sqlQuery.Append("insert into x_ChequeStopPaymentDetails(")
            _sqlQuery.Append("[ChequeBookDetailId], [StopDate], [RevertDate], [Remarks], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [RevertPassedBy], [ChequeDate], [ChequeAmount], [TransactionId]")
            _sqlQuery.Append(") values( ")

            _sqlQuery.AppendFormat("{0}", _db.BuildParameterName("ChequeBookDetailId"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("StopDate"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("RevertDate"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("Remarks"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("PassedBy"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("CreatedBy"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("CreatedOn"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedBy"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("LastModifiedOn"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("RevertPassedBy"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("ChequeDate"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("ChequeAmount"))
            _sqlQuery.AppendFormat(", {0}", _db.BuildParameterName("TransactionId"))
            _sqlQuery.Append(")")

            _sqlQuery.Append(" select scope_identity()")

            _dbCommand = _db.GetSqlStringCommand(_sqlQuery.ToString())

            Dim _val As Object

            If (x_chequestoppaymentdetails.ChequeBookDetailId.HasValue) Then
                _val = x_chequestoppaymentdetails.ChequeBookDetailId
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, _val)

            If (x_chequestoppaymentdetails.StopDate.HasValue AndAlso x_chequestoppaymentdetails.StopDate.Value <> DateTime.MinValue) Then
                _val = x_chequestoppaymentdetails.StopDate
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("StopDate"), DbType.DateTime, _val)

            If (x_chequestoppaymentdetails.RevertDate.HasValue AndAlso x_chequestoppaymentdetails.RevertDate.Value <> DateTime.MinValue) Then
                _val = x_chequestoppaymentdetails.RevertDate
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("RevertDate"), DbType.DateTime, _val)

            If (x_chequestoppaymentdetails.Remarks IsNot Nothing) Then
                _val = x_chequestoppaymentdetails.Remarks
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("Remarks"), DbType.String, _val)

            If (x_chequestoppaymentdetails.PassedBy.HasValue) Then
                _val = x_chequestoppaymentdetails.PassedBy
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("PassedBy"), DbType.Int32, _val)

            If (x_chequestoppaymentdetails.CreatedBy.HasValue) Then
                _val = x_chequestoppaymentdetails.CreatedBy
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("CreatedBy"), DbType.Int32, _val)

            If (x_chequestoppaymentdetails.CreatedOn.HasValue AndAlso x_chequestoppaymentdetails.CreatedOn.Value <> DateTime.MinValue) Then
                _val = x_chequestoppaymentdetails.CreatedOn
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("CreatedOn"), DbType.DateTime, _val)

            If (x_chequestoppaymentdetails.LastModifiedBy.HasValue) Then
                _val = x_chequestoppaymentdetails.LastModifiedBy
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, _val)

            If (x_chequestoppaymentdetails.LastModifiedOn.HasValue AndAlso x_chequestoppaymentdetails.LastModifiedOn.Value <> DateTime.MinValue) Then
                _val = x_chequestoppaymentdetails.LastModifiedOn
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _val)

            If (x_chequestoppaymentdetails.RevertPassedBy.HasValue) Then
                _val = x_chequestoppaymentdetails.RevertPassedBy
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("RevertPassedBy"), DbType.Int32, _val)

            If (x_chequestoppaymentdetails.ChequeDate.HasValue AndAlso x_chequestoppaymentdetails.ChequeDate.Value <> DateTime.MinValue) Then
                _val = x_chequestoppaymentdetails.ChequeDate
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeDate"), DbType.DateTime, _val)

            If (x_chequestoppaymentdetails.ChequeAmount.HasValue) Then
                _val = x_chequestoppaymentdetails.ChequeAmount
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeAmount"), DbType.Decimal, _val)

            If (x_chequestoppaymentdetails.TransactionId.HasValue) Then
                _val = x_chequestoppaymentdetails.TransactionId
            Else
                _val = DBNull.Value
            End If
            _db.AddInParameter(_dbCommand, _db.BuildParameterName("TransactionId"), DbType.Int32, _val)

            Try
                If (transaction Is Nothing) Then
                    ChequeStopPaymentId = CInt(_db.ExecuteScalar(_dbCommand))
                Else
                    ChequeStopPaymentId = CInt(_db.ExecuteScalar(_dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If (Not _dbCommand.Connection Is Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open) Then
                        _dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Method Update"

        ''' <summary>
        ''' Method to update a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails) As Integer
            Return Update(x_chequestoppaymentdetails, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Method to update a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction) As Integer
            Return Update(x_chequestoppaymentdetails, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Method to update a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(x_chequestoppaymentdetails, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Method to update a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <param name="criteria"> Conditions to update. </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal criteria As String) As Integer
            Return Update(x_chequestoppaymentdetails, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Method to update a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <param name="criteria"> Conditions to update. </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_chequestoppaymentdetails, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Method to update a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <param name="criteria"> Conditions to update. </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(x_chequestoppaymentdetails, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Basic method which actually updates a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains values to be update </param>
        ''' <param name="criteria"> Conditions to update. </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>Integer</returns>
        Public Shared Function Update(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _dbCommand As DbCommand
            Dim _sqlQuery As New StringBuilder()

            If (x_chequestoppaymentdetails.ChequeBookDetailId.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("ChequeBookDetailId = {0}", _db.BuildParameterName("ChequeBookDetailId"))
            End If

            If (x_chequestoppaymentdetails.StopDate.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("StopDate = {0}", _db.BuildParameterName("StopDate"))
            End If

            If (x_chequestoppaymentdetails.RevertDate.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("RevertDate = {0}", _db.BuildParameterName("RevertDate"))
            End If

            If (x_chequestoppaymentdetails.Remarks IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("Remarks = {0}", _db.BuildParameterName("Remarks"))
            End If

            If (x_chequestoppaymentdetails.PassedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("PassedBy = {0}", _db.BuildParameterName("PassedBy"))
            End If

            If (x_chequestoppaymentdetails.CreatedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("CreatedBy = {0}", _db.BuildParameterName("CreatedBy"))
            End If

            If (x_chequestoppaymentdetails.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("CreatedOn = {0}", _db.BuildParameterName("CreatedOn"))
            End If

            If (x_chequestoppaymentdetails.LastModifiedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("LastModifiedBy = {0}", _db.BuildParameterName("LastModifiedBy"))
            End If

            If (x_chequestoppaymentdetails.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("LastModifiedOn = {0}", _db.BuildParameterName("LastModifiedOn"))
            End If

            If (x_chequestoppaymentdetails.RevertPassedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("RevertPassedBy = {0}", _db.BuildParameterName("RevertPassedBy"))
            End If

            If (x_chequestoppaymentdetails.ChequeDate.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("ChequeDate = {0}", _db.BuildParameterName("ChequeDate"))
            End If

            If (x_chequestoppaymentdetails.ChequeAmount.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("ChequeAmount = {0}", _db.BuildParameterName("ChequeAmount"))
            End If

            If (x_chequestoppaymentdetails.TransactionId.HasValue) Then
                If (Not String.IsNullOrEmpty(_sqlQuery.ToString())) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("TransactionId = {0}", _db.BuildParameterName("TransactionId"))
            End If

            If _sqlQuery.Length = 0 Then
                Return 0
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                _sqlQuery.AppendFormat("  where  ChequeStopPaymentId = {0}", _db.BuildParameterName("ChequeStopPaymentId"))
            Else
                _sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            _sqlQuery.Insert(0, "update x_ChequeStopPaymentDetails set ")
            _dbCommand = _db.GetSqlStringCommand(_sqlQuery.ToString())

            If (x_chequestoppaymentdetails.ChequeBookDetailId.HasValue) Then
                If (x_chequestoppaymentdetails.ChequeBookDetailId.Value = Integer.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, x_chequestoppaymentdetails.ChequeBookDetailId)
                End If
            End If

            If (x_chequestoppaymentdetails.StopDate.HasValue) Then
                If (x_chequestoppaymentdetails.StopDate.Value = DateTime.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("StopDate"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("StopDate"), DbType.DateTime, x_chequestoppaymentdetails.StopDate)
                End If
            End If

            If (x_chequestoppaymentdetails.RevertDate.HasValue) Then
                If (x_chequestoppaymentdetails.RevertDate.Value = DateTime.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("RevertDate"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("RevertDate"), DbType.DateTime, x_chequestoppaymentdetails.RevertDate)
                End If
            End If

            If (x_chequestoppaymentdetails.Remarks IsNot Nothing) Then
                _db.AddInParameter(_dbCommand, _db.BuildParameterName("Remarks"), DbType.String, x_chequestoppaymentdetails.Remarks)
            End If

            If (x_chequestoppaymentdetails.PassedBy.HasValue) Then
                If (x_chequestoppaymentdetails.PassedBy.Value = Integer.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("PassedBy"), DbType.Int32, x_chequestoppaymentdetails.PassedBy)
                End If
            End If

            If (x_chequestoppaymentdetails.CreatedBy.HasValue) Then
                If (x_chequestoppaymentdetails.CreatedBy.Value = Integer.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("CreatedBy"), DbType.Int32, x_chequestoppaymentdetails.CreatedBy)
                End If
            End If

            If (x_chequestoppaymentdetails.CreatedOn.HasValue) Then
                If (x_chequestoppaymentdetails.CreatedOn.Value = DateTime.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chequestoppaymentdetails.CreatedOn)
                End If
            End If

            If (x_chequestoppaymentdetails.LastModifiedBy.HasValue) Then
                If (x_chequestoppaymentdetails.LastModifiedBy.Value = Integer.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chequestoppaymentdetails.LastModifiedBy)
                End If
            End If

            If (x_chequestoppaymentdetails.LastModifiedOn.HasValue) Then
                If (x_chequestoppaymentdetails.LastModifiedOn.Value = DateTime.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chequestoppaymentdetails.LastModifiedOn)
                End If
            End If

            If (x_chequestoppaymentdetails.RevertPassedBy.HasValue) Then
                If (x_chequestoppaymentdetails.RevertPassedBy.Value = Integer.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("RevertPassedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("RevertPassedBy"), DbType.Int32, x_chequestoppaymentdetails.RevertPassedBy)
                End If
            End If

            If (x_chequestoppaymentdetails.ChequeDate.HasValue) Then
                If (x_chequestoppaymentdetails.ChequeDate.Value = DateTime.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeDate"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeDate"), DbType.DateTime, x_chequestoppaymentdetails.ChequeDate)
                End If
            End If

            If (x_chequestoppaymentdetails.ChequeAmount.HasValue) Then
                If (x_chequestoppaymentdetails.ChequeAmount.Value = Decimal.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeAmount"), DbType.Decimal, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeAmount"), DbType.Decimal, x_chequestoppaymentdetails.ChequeAmount)
                End If
            End If

            If (x_chequestoppaymentdetails.TransactionId.HasValue) Then
                If (x_chequestoppaymentdetails.TransactionId.Value = Integer.MinValue) Then
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbCommand, _db.BuildParameterName("TransactionId"), DbType.Int32, x_chequestoppaymentdetails.TransactionId)
                End If
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeStopPaymentId"), DbType.Int32, x_chequestoppaymentdetails.ChequeStopPaymentId)
            End If

            Try
                If (transaction Is Nothing) Then
                    Return _db.ExecuteNonQuery(_dbCommand)
                Else
                    Return _db.ExecuteNonQuery(_dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If (Not _dbCommand.Connection Is Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open) Then
                        _dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Method Delete"

        ''' <summary>
        ''' Method to delete a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains field to be deleted </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails) As Integer
            Return Delete(x_chequestoppaymentdetails, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Method to delete a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains field to be deleted </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_chequestoppaymentdetails, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Method to delete a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains field to be deleted </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_chequestoppaymentdetails, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Method to delete a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="criteria"> Condition to delete </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Method to delete a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="criteria"> Condition to delete </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Method to delete a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="criteria"> Condition to delete </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Basic method which actually deleted a record in the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetails"> Model object which contains field to be deleted </param>
        ''' <param name="criteria"> Condition to delete </param>
        ''' <param name="transaction"> Database transaction to which this method participates </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal x_chequestoppaymentdetails As x_ChequeStopPaymentDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim _dbCommand As DbCommand
            Dim _sqlQuery As New StringBuilder()

            _sqlQuery.AppendFormat("delete from x_ChequeStopPaymentDetails")
            If (String.IsNullOrEmpty(criteria)) Then
                _sqlQuery.AppendFormat(" where ChequeStopPaymentId =  {0}", _db.BuildParameterName("ChequeStopPaymentId"))
            Else
                _sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            _dbCommand = _db.GetSqlStringCommand(_sqlQuery.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                _db.AddInParameter(_dbCommand, _db.BuildParameterName("ChequeStopPaymentId"), DbType.Int32, x_chequestoppaymentdetails.ChequeStopPaymentId)
            End If

            Try
                If (transaction Is Nothing) Then
                    Return _db.ExecuteNonQuery(_dbCommand)
                Else
                    Return _db.ExecuteNonQuery(_dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If (Not _dbCommand.Connection Is Nothing AndAlso _dbCommand.Connection.State = System.Data.ConnectionState.Open) Then
                        _dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Method Retrieve"

        ''' <summary>
        ''' Basic method which actually gets a record from the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <param name="criteria"> Condition to select </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>List(Of x_ChequeStopPaymentDetails)</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChequeStopPaymentDetails)
            Dim _sqlQuery As String = "select * from x_ChequeStopPaymentDetails"
            If (Not String.IsNullOrEmpty(criteria)) Then
                _sqlQuery += " where " + criteria
            End If

            Dim _db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing
            Try
                reader = CType(_db.ExecuteReader(CommandType.Text, _sqlQuery), DbDataReader)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If (reader IsNot Nothing AndAlso Not reader.IsClosed) Then
                    reader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Method which gets all the records from the x_ChequeStopPaymentDetails table.
        ''' </summary>
        ''' <returns>List(Of x_ChequeStopPaymentDetails)</returns>
        Public Shared Function Retrieve() As List(Of x_ChequeStopPaymentDetails)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Method which gets all the records from the x_ChequeStopPaymentDetails table using the specified criteria.
        ''' </summary>
        ''' <param name="criteria"> Conditions to select </param>
        ''' <returns>List(Of x_ChequeStopPaymentDetails)</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChequeStopPaymentDetails)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Method which retrieves a record from the x_ChequeStopPaymentDetails table by the primary key(s).
        ''' </summary>
        ''' <param name="chequestoppaymentid"> Field which is auto generated and autoincremented in the database. </param>
        ''' <param name="connectionStringName"> Name of the connection string to connect to database </param>
        ''' <returns>x_ChequeStopPaymentDetails</returns>
        Public Shared Function RetrieveByKey(ByVal chequestoppaymentid As Integer, ByVal connectionStringName As String) As x_ChequeStopPaymentDetails

            Dim x_chequestoppaymentdetailsList As List(Of x_ChequeStopPaymentDetails) = Retrieve(String.Format("ChequeStopPaymentId = {0}", chequestoppaymentid), connectionStringName)

            If (x_chequestoppaymentdetailsList.Count = 0) Then
                Return Nothing
            Else
                Return x_chequestoppaymentdetailsList.Item(0)
            End If
        End Function

        ''' <summary>
        ''' Method which retrieves a record from the x_ChequeStopPaymentDetails table by the primary key(s).
        ''' </summary>
        ''' <param name="chequestoppaymentid"> Field which is auto generated and autoincremented in the database. </param>
        ''' <returns>x_ChequeStopPaymentDetails</returns>
        Public Shared Function RetrieveByKey(ByVal chequestoppaymentid As Integer) As x_ChequeStopPaymentDetails

            Return RetrieveByKey(chequestoppaymentid, String.Empty)
        End Function

        ''' <summary>
        ''' Function BuildList takes the datareader object which is generated 
        ''' from the DB layer and populate into the list of model object 
        ''' and return the list of Model object.
        ''' </summary>
        ''' <param name="dataReader"> Returns all the records as datareader . </param>
        ''' <returns>generic type x_ChequeStopPaymentDetailsList</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ChequeStopPaymentDetails)

            Dim x_chequestoppaymentdetailsList As New List(Of x_ChequeStopPaymentDetails)
            Dim x_chequestoppaymentdetails As x_ChequeStopPaymentDetails

            While dataReader.Read()
                x_chequestoppaymentdetails = New x_ChequeStopPaymentDetails()
                If (Not Convert.IsDBNull(dataReader("ChequeStopPaymentId"))) Then
                    x_chequestoppaymentdetails.ChequeStopPaymentId = CType(dataReader("ChequeStopPaymentId"), Integer)
                End If

                If (Not Convert.IsDBNull(dataReader("ChequeBookDetailId"))) Then
                    x_chequestoppaymentdetails.ChequeBookDetailId = CType(dataReader("ChequeBookDetailId"), Integer)
                End If

                If (Not Convert.IsDBNull(dataReader("StopDate"))) Then
                    x_chequestoppaymentdetails.StopDate = CType(dataReader("StopDate"), Date)
                End If

                If (Not Convert.IsDBNull(dataReader("RevertDate"))) Then
                    x_chequestoppaymentdetails.RevertDate = CType(dataReader("RevertDate"), Date)
                End If

                If (Not Convert.IsDBNull(dataReader("Remarks"))) Then
                    x_chequestoppaymentdetails.Remarks = CType(dataReader("Remarks"), String)
                End If

                If (Not Convert.IsDBNull(dataReader("PassedBy"))) Then
                    x_chequestoppaymentdetails.PassedBy = CType(dataReader("PassedBy"), Integer)
                End If

                If (Not Convert.IsDBNull(dataReader("CreatedBy"))) Then
                    x_chequestoppaymentdetails.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If

                If (Not Convert.IsDBNull(dataReader("CreatedOn"))) Then
                    x_chequestoppaymentdetails.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If

                If (Not Convert.IsDBNull(dataReader("LastModifiedBy"))) Then
                    x_chequestoppaymentdetails.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If

                If (Not Convert.IsDBNull(dataReader("LastModifiedOn"))) Then
                    x_chequestoppaymentdetails.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If

                If (Not Convert.IsDBNull(dataReader("RevertPassedBy"))) Then
                    x_chequestoppaymentdetails.RevertPassedBy = CType(dataReader("RevertPassedBy"), Integer)
                End If

                If (Not Convert.IsDBNull(dataReader("ChequeDate"))) Then
                    x_chequestoppaymentdetails.ChequeDate = CType(dataReader("ChequeDate"), Date)
                End If

                If (Not Convert.IsDBNull(dataReader("ChequeAmount"))) Then
                    x_chequestoppaymentdetails.ChequeAmount = CType(dataReader("ChequeAmount"), Decimal)
                End If

                If (Not Convert.IsDBNull(dataReader("TransactionId"))) Then
                    x_chequestoppaymentdetails.TransactionId = CType(dataReader("TransactionId"), Integer)
                End If

                x_chequestoppaymentdetailsList.Add(x_chequestoppaymentdetails)
            End While

            Return x_chequestoppaymentdetailsList
        End Function

#End Region

#Region "Method DataSet DataTable To ListOfObjects"

        ''' <summary>
        ''' Method which converts the datatable with rows to list of objects 
        ''' </summary>
        ''' <param name="dt"> datatable with rows to use converted to list </param>
        ''' <returns>List(Of x_ChequeStopPaymentDetails)</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChequeStopPaymentDetails)

            If (dt.Rows.Count = 0) Then Return Nothing
            Dim table As New List(Of x_ChequeStopPaymentDetails)()
            Dim x_chequestoppaymentdetails As New x_ChequeStopPaymentDetails()

            Dim dataTypes As PropertyInfo() = x_chequestoppaymentdetails.[GetType]().GetProperties()
            Dim colCount As Integer = dt.Rows.Count - 1
            Dim i As Integer = 0
            Dim dr As DataRow
            Do While i <= colCount
                dr = dt.Rows(i)
                x_chequestoppaymentdetails = New x_ChequeStopPaymentDetails()
                For Each pinfo As PropertyInfo In dataTypes
                    If (dr(pinfo.Name) Is DBNull.Value) Then
                        pinfo.SetValue(x_chequestoppaymentdetails, Nothing, Nothing)
                    Else
                        pinfo.SetValue(x_chequestoppaymentdetails, dr(pinfo.Name), Nothing)
                    End If
                Next
                table.Add(x_chequestoppaymentdetails)
                i = i + 1
            Loop
            x_chequestoppaymentdetails = Nothing
            dataTypes = Nothing
            Return table
        End Function

        ''' <summary>
        ''' Method which converts the list of x_ChequeStopPaymentDetails to datatable 
        ''' </summary>
        ''' <param name="x_chequestoppaymentdetailsList"> list of x_ChequeStopPaymentDetails to use convertion </param>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(ByVal x_chequestoppaymentdetailsList As List(Of x_ChequeStopPaymentDetails)) As DataTable

            If (x_chequestoppaymentdetailsList.Count = 0) Then
                Return Nothing
            Else
                Dim dataTypes As PropertyInfo() = x_chequestoppaymentdetailsList(0).[GetType]().GetProperties()
                Dim table As New DataTable()
                Dim colCount As Integer = 0
                Do While colCount < dataTypes.Length
                    Dim pinfo As PropertyInfo = dataTypes(colCount)
                    If (pinfo.PropertyType.IsGenericType) Then
                        table.Columns.Add(New DataColumn(pinfo.Name, Type.GetType(pinfo.PropertyType.ToString().Substring(pinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        table.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
                    End If
                    colCount = colCount + 1
                Loop
                Dim x_chequestoppaymentdetails As x_ChequeStopPaymentDetails
                Dim row As DataRow
                colCount = 0
                Do While colCount < x_chequestoppaymentdetailsList.Count
                    x_chequestoppaymentdetails = x_chequestoppaymentdetailsList(colCount)
                    row = table.NewRow()
                    For Each pinfo As PropertyInfo In dataTypes
                        If (pinfo.GetValue(x_chequestoppaymentdetails, Nothing) Is Nothing) Then
                            row(pinfo.Name) = DBNull.Value
                        Else
                            row(pinfo.Name) = pinfo.GetValue(x_chequestoppaymentdetails, Nothing)
                        End If
                    Next
                    table.Rows.Add(row)
                    colCount = colCount + 1
                Loop
                row = Nothing
                dataTypes = Nothing
                Return table
            End If
        End Function

#End Region

    End Class

End Namespace
