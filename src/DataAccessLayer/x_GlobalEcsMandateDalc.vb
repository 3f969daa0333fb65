Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class x_GlobalEcsMandateDalc
#Region " Insert Overloads "
    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate)
        Dim GlobalEcsMandateId As Integer = 0
        Insert(x_globalecsmandate, Nothing, String.Empty, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal connectionStringName As String)
        Dim GlobalEcsMandateId As Integer = 0
        Insert(x_globalecsmandate, Nothing, connectionStringName, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="GlobalEcsMandateId">Value of the newly inserted row's primary key is returned</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByRef GlobalEcsMandateId As Integer)
        Insert(x_globalecsmandate, Nothing, String.Empty, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <param name="GlobalEcsMandateId">Value of the newly inserted row's primary key is returned</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal connectionStringName As String, ByRef GlobalEcsMandateId As Integer)
        Insert(x_globalecsmandate, Nothing, connectionStringName, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="GlobalEcsMandateId">Value of the newly inserted row's primary key is returned</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction, ByRef GlobalEcsMandateId As Integer)
        Insert(x_globalecsmandate, transaction, String.Empty, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Dim GlobalEcsMandateId As Integer = 0
        Insert(x_globalecsmandate, transaction, connectionStringName, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction)
        Dim GlobalEcsMandateId As Integer = 0
        Insert(x_globalecsmandate, transaction, String.Empty, GlobalEcsMandateId)
    End Sub

    ''' <summary>
    ''' This method uses enterprise library to insert an record into the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">A valid instance of x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <param name="GlobalEcsMandateId">Value of the newly inserted row's primary key is returned</param>
    Public Shared Sub Insert(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef GlobalEcsMandateId As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sql As String = String.Empty
        sql = "insert into x_GlobalEcsMandate("
        sql += "[IsDebitCredit], [TransactionDate], [AccountId], [OrgElementId], [AccountTypeId], [MICRCodeId], [LedgerFolioNumber], [EcsTypeId], [EcsCompanyId], [FromDate], [ToDate], [ExecutionDay], [Frequency], [EcsAmount], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [BankListId], [BranchListId], [AccountUserNo], [SequenceNo], [DestinationAccountHolderName], [AccountName], [AccountNumberForDisplay], [AccountHeadId]"
        sql += ") values( "
        sql += String.Format("{0}", db.BuildParameterName("IsDebitCredit"))
        sql += String.Format(",{0}", db.BuildParameterName("TransactionDate"))
        sql += String.Format(",{0}", db.BuildParameterName("AccountId"))
        sql += String.Format(",{0}", db.BuildParameterName("OrgElementId"))
        sql += String.Format(",{0}", db.BuildParameterName("AccountTypeId"))
        sql += String.Format(",{0}", db.BuildParameterName("MICRCodeId"))
        sql += String.Format(",{0}", db.BuildParameterName("LedgerFolioNumber"))
        sql += String.Format(",{0}", db.BuildParameterName("EcsTypeId"))
        sql += String.Format(",{0}", db.BuildParameterName("EcsCompanyId"))
        sql += String.Format(",{0}", db.BuildParameterName("FromDate"))
        sql += String.Format(",{0}", db.BuildParameterName("ToDate"))
        sql += String.Format(",{0}", db.BuildParameterName("ExecutionDay"))
        sql += String.Format(",{0}", db.BuildParameterName("Frequency"))
        sql += String.Format(",{0}", db.BuildParameterName("EcsAmount"))
        sql += String.Format(",{0}", db.BuildParameterName("Remarks"))
        sql += String.Format(",{0}", db.BuildParameterName("EnteredBy"))
        sql += String.Format(",{0}", db.BuildParameterName("CreatedBy"))
        sql += String.Format(",{0}", db.BuildParameterName("CreatedOn"))
        sql += String.Format(",{0}", db.BuildParameterName("LastModifiedBy"))
        sql += String.Format(",{0}", db.BuildParameterName("LastModifiedOn"))
        sql += String.Format(",{0}", db.BuildParameterName("BankListId"))
        sql += String.Format(",{0}", db.BuildParameterName("BranchListId"))
        sql += String.Format(",{0}", db.BuildParameterName("AccountUserNo"))
        sql += String.Format(",{0}", db.BuildParameterName("SequenceNo"))
        sql += String.Format(",{0}", db.BuildParameterName("DestinationAccountHolderName"))
        sql += String.Format(",{0}", db.BuildParameterName("AccountName"))
        sql += String.Format(",{0}", db.BuildParameterName("AccountNumberForDisplay"))
        sql += String.Format(",{0}", db.BuildParameterName("AccountHeadId"))
        sql += ")"
        sql += " select scope_identity()"
        Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sql)
        Dim param As Object
        If x_globalecsmandate.IsDebitCredit.HasValue Then
            param = x_globalecsmandate.IsDebitCredit
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsDebitCredit"), DbType.Int32, param)
        If x_globalecsmandate.TransactionDate.HasValue AndAlso x_globalecsmandate.TransactionDate.Value <> DateTime.MinValue Then
            param = x_globalecsmandate.TransactionDate
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, param)
        If x_globalecsmandate.AccountId.HasValue Then
            param = x_globalecsmandate.AccountId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, param)
        If x_globalecsmandate.OrgElementId.HasValue Then
            param = x_globalecsmandate.OrgElementId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, param)
        If x_globalecsmandate.AccountTypeId.HasValue Then
            param = x_globalecsmandate.AccountTypeId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeId"), DbType.Int32, param)
        If x_globalecsmandate.MICRCodeId.HasValue Then
            param = x_globalecsmandate.MICRCodeId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("MICRCodeId"), DbType.Int32, param)
        If x_globalecsmandate.LedgerFolioNumber.HasValue Then
            param = x_globalecsmandate.LedgerFolioNumber
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LedgerFolioNumber"), DbType.Int32, param)
        If x_globalecsmandate.EcsTypeId.HasValue Then
            param = x_globalecsmandate.EcsTypeId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EcsTypeId"), DbType.Int32, param)
        If x_globalecsmandate.EcsCompanyId.HasValue Then
            param = x_globalecsmandate.EcsCompanyId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EcsCompanyId"), DbType.Int32, param)
        If x_globalecsmandate.FromDate.HasValue AndAlso x_globalecsmandate.FromDate.Value <> DateTime.MinValue Then
            param = x_globalecsmandate.FromDate
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, param)
        If x_globalecsmandate.ToDate.HasValue AndAlso x_globalecsmandate.ToDate.Value <> DateTime.MinValue Then
            param = x_globalecsmandate.ToDate
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, param)
        If x_globalecsmandate.ExecutionDay.HasValue Then
            param = x_globalecsmandate.ExecutionDay
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionDay"), DbType.Int32, param)
        If x_globalecsmandate.Frequency.HasValue Then
            param = x_globalecsmandate.Frequency
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Frequency"), DbType.Int32, param)
        If x_globalecsmandate.EcsAmount.HasValue Then
            param = x_globalecsmandate.EcsAmount
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EcsAmount"), DbType.Decimal, param)
        If x_globalecsmandate.Remarks IsNot Nothing Then
            param = x_globalecsmandate.Remarks
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, param)
        If x_globalecsmandate.EnteredBy.HasValue Then
            param = x_globalecsmandate.EnteredBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, param)
        If x_globalecsmandate.CreatedBy.HasValue Then
            param = x_globalecsmandate.CreatedBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)
        If x_globalecsmandate.CreatedOn.HasValue AndAlso x_globalecsmandate.CreatedOn.Value <> DateTime.MinValue Then
            param = x_globalecsmandate.CreatedOn
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)
        If x_globalecsmandate.LastModifiedBy.HasValue Then
            param = x_globalecsmandate.LastModifiedBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)
        If x_globalecsmandate.LastModifiedOn.HasValue AndAlso x_globalecsmandate.LastModifiedOn.Value <> DateTime.MinValue Then
            param = x_globalecsmandate.LastModifiedOn
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)
        If x_globalecsmandate.BankListId.HasValue Then
            param = x_globalecsmandate.BankListId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, param)
        If x_globalecsmandate.BranchListId.HasValue Then
            param = x_globalecsmandate.BranchListId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, param)
        If x_globalecsmandate.AccountUserNo IsNot Nothing Then
            param = x_globalecsmandate.AccountUserNo
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountUserNo"), DbType.String, param)
        If x_globalecsmandate.SequenceNo IsNot Nothing Then
            param = x_globalecsmandate.SequenceNo
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.String, param)
        If x_globalecsmandate.DestinationAccountHolderName IsNot Nothing Then
            param = x_globalecsmandate.DestinationAccountHolderName
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DestinationAccountHolderName"), DbType.String, param)
        If x_globalecsmandate.AccountName IsNot Nothing Then
            param = x_globalecsmandate.AccountName
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountName"), DbType.String, param)
        If x_globalecsmandate.AccountNumberForDisplay IsNot Nothing Then
            param = x_globalecsmandate.AccountNumberForDisplay
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumberForDisplay"), DbType.String, param)
        If x_globalecsmandate.AccountHeadId.HasValue Then
            param = x_globalecsmandate.AccountHeadId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, param)
        Try
            If transaction Is Nothing Then
                GlobalEcsMandateId = CInt(db.ExecuteScalar(dbCommand))
            Else
                GlobalEcsMandateId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso _
                (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region " Update Overloads "
    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate) As Integer
        Dim rowsAffected As Integer = Update(x_globalecsmandate, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim rowsAffected As Integer = Update(x_globalecsmandate, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Update(x_globalecsmandate, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal criteria As String) As Integer
        Dim rowsAffected As Integer = Update(x_globalecsmandate, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Update(x_globalecsmandate, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim rowsAffected As Integer = Update(x_globalecsmandate, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to update a record in the x_GlobalEcsMandate table.
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Update(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim params As New System.Text.StringBuilder
        If x_globalecsmandate.IsDebitCredit.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("IsDebitCredit = {0}", db.BuildParameterName("IsDebitCredit"))
        End If
        If x_globalecsmandate.TransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If
        If x_globalecsmandate.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_globalecsmandate.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If x_globalecsmandate.AccountTypeId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("AccountTypeId = {0}", db.BuildParameterName("AccountTypeId"))
        End If
        If x_globalecsmandate.MICRCodeId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("MICRCodeId = {0}", db.BuildParameterName("MICRCodeId"))
        End If
        If x_globalecsmandate.LedgerFolioNumber.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("LedgerFolioNumber = {0}", db.BuildParameterName("LedgerFolioNumber"))
        End If
        If x_globalecsmandate.EcsTypeId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("EcsTypeId = {0}", db.BuildParameterName("EcsTypeId"))
        End If
        If x_globalecsmandate.EcsCompanyId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("EcsCompanyId = {0}", db.BuildParameterName("EcsCompanyId"))
        End If
        If x_globalecsmandate.FromDate.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If
        If x_globalecsmandate.ToDate.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If
        If x_globalecsmandate.ExecutionDay.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("ExecutionDay = {0}", db.BuildParameterName("ExecutionDay"))
        End If
        If x_globalecsmandate.Frequency.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("Frequency = {0}", db.BuildParameterName("Frequency"))
        End If
        If x_globalecsmandate.EcsAmount.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("EcsAmount = {0}", db.BuildParameterName("EcsAmount"))
        End If
        If x_globalecsmandate.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If x_globalecsmandate.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If x_globalecsmandate.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_globalecsmandate.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_globalecsmandate.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_globalecsmandate.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If x_globalecsmandate.BankListId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
        End If
        If x_globalecsmandate.BranchListId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
        End If
        If x_globalecsmandate.AccountUserNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("AccountUserNo = {0}", db.BuildParameterName("AccountUserNo"))
        End If
        If x_globalecsmandate.SequenceNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
        End If
        If x_globalecsmandate.DestinationAccountHolderName IsNot Nothing Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("DestinationAccountHolderName = {0}", db.BuildParameterName("DestinationAccountHolderName"))
        End If
        If x_globalecsmandate.AccountName IsNot Nothing Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("AccountName = {0}", db.BuildParameterName("AccountName"))
        End If
        If x_globalecsmandate.AccountNumberForDisplay IsNot Nothing Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("AccountNumberForDisplay = {0}", db.BuildParameterName("AccountNumberForDisplay"))
        End If
        If x_globalecsmandate.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(params.ToString()) Then
                params.Append(", ")
            End If
            params.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If

        If params.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            params.AppendFormat("  where  GlobalEcsMandateId = {0}", db.BuildParameterName("GlobalEcsMandateId"))
        Else
            params.AppendFormat(" where {0}", criteria)
        End If
        params.Insert(0, "update x_GlobalEcsMandate set ")
        Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(params.ToString())
        If x_globalecsmandate.IsDebitCredit.HasValue Then
            If x_globalecsmandate.IsDebitCredit.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsDebitCredit"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("IsDebitCredit"), DbType.Int32, x_globalecsmandate.IsDebitCredit)
            End If
        End If
        If x_globalecsmandate.TransactionDate.HasValue Then
            If CDate(x_globalecsmandate.TransactionDate) = CDate(DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_globalecsmandate.TransactionDate)
            End If
        End If
        If x_globalecsmandate.AccountId.HasValue Then
            If x_globalecsmandate.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_globalecsmandate.AccountId)
            End If
        End If
        If x_globalecsmandate.OrgElementId.HasValue Then
            If x_globalecsmandate.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_globalecsmandate.OrgElementId)
            End If
        End If
        If x_globalecsmandate.AccountTypeId.HasValue Then
            If x_globalecsmandate.AccountTypeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeId"), DbType.Int32, x_globalecsmandate.AccountTypeId)
            End If
        End If
        If x_globalecsmandate.MICRCodeId.HasValue Then
            If x_globalecsmandate.MICRCodeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MICRCodeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("MICRCodeId"), DbType.Int32, x_globalecsmandate.MICRCodeId)
            End If
        End If
        If x_globalecsmandate.LedgerFolioNumber.HasValue Then
            If x_globalecsmandate.LedgerFolioNumber.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LedgerFolioNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LedgerFolioNumber"), DbType.Int32, x_globalecsmandate.LedgerFolioNumber)
            End If
        End If
        If x_globalecsmandate.EcsTypeId.HasValue Then
            If x_globalecsmandate.EcsTypeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsTypeId"), DbType.Int32, x_globalecsmandate.EcsTypeId)
            End If
        End If
        If x_globalecsmandate.EcsCompanyId.HasValue Then
            If x_globalecsmandate.EcsCompanyId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsCompanyId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsCompanyId"), DbType.Int32, x_globalecsmandate.EcsCompanyId)
            End If
        End If
        If x_globalecsmandate.FromDate.HasValue Then
            If CDate(x_globalecsmandate.FromDate) = CDate(DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, x_globalecsmandate.FromDate)
            End If
        End If
        If x_globalecsmandate.ToDate.HasValue Then
            If CDate(x_globalecsmandate.ToDate) = CDate(DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, x_globalecsmandate.ToDate)
            End If
        End If
        If x_globalecsmandate.ExecutionDay.HasValue Then
            If x_globalecsmandate.ExecutionDay.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionDay"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionDay"), DbType.Int32, x_globalecsmandate.ExecutionDay)
            End If
        End If
        If x_globalecsmandate.Frequency.HasValue Then
            If x_globalecsmandate.Frequency.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Frequency"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Frequency"), DbType.Int32, x_globalecsmandate.Frequency)
            End If
        End If
        If x_globalecsmandate.EcsAmount.HasValue Then
            If x_globalecsmandate.EcsAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsAmount"), DbType.Decimal, x_globalecsmandate.EcsAmount)
            End If
        End If
        If x_globalecsmandate.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_globalecsmandate.Remarks)
        End If
        If x_globalecsmandate.EnteredBy.HasValue Then
            If x_globalecsmandate.EnteredBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_globalecsmandate.EnteredBy)
            End If
        End If
        If x_globalecsmandate.CreatedBy.HasValue Then
            If x_globalecsmandate.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_globalecsmandate.CreatedBy)
            End If
        End If
        If x_globalecsmandate.CreatedOn.HasValue Then
            If CDate(x_globalecsmandate.CreatedOn) = CDate(DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_globalecsmandate.CreatedOn)
            End If
        End If
        If x_globalecsmandate.LastModifiedBy.HasValue Then
            If x_globalecsmandate.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_globalecsmandate.LastModifiedBy)
            End If
        End If
        If x_globalecsmandate.LastModifiedOn.HasValue Then
            If CDate(x_globalecsmandate.LastModifiedOn) = CDate(DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_globalecsmandate.LastModifiedOn)
            End If
        End If
        If x_globalecsmandate.BankListId.HasValue Then
            If x_globalecsmandate.BankListId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, x_globalecsmandate.BankListId)
            End If
        End If
        If x_globalecsmandate.BranchListId.HasValue Then
            If x_globalecsmandate.BranchListId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, x_globalecsmandate.BranchListId)
            End If
        End If
        If x_globalecsmandate.AccountUserNo IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountUserNo"), DbType.String, x_globalecsmandate.AccountUserNo)
        End If
        If x_globalecsmandate.SequenceNo IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNo"), DbType.String, x_globalecsmandate.SequenceNo)
        End If
        If x_globalecsmandate.DestinationAccountHolderName IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DestinationAccountHolderName"), DbType.String, x_globalecsmandate.DestinationAccountHolderName)
        End If
        If x_globalecsmandate.AccountName IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountName"), DbType.String, x_globalecsmandate.AccountName)
        End If
        If x_globalecsmandate.AccountNumberForDisplay IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumberForDisplay"), DbType.String, x_globalecsmandate.AccountNumberForDisplay)
        End If
        If x_globalecsmandate.AccountHeadId.HasValue Then
            If x_globalecsmandate.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_globalecsmandate.AccountHeadId)
            End If
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GlobalEcsMandateId"), DbType.Int32, x_globalecsmandate.GlobalEcsMandateId)
        End If
        Dim rowsAffected As Integer
        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) AndAlso _
                (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
        Return rowsAffected
    End Function


#End Region

#Region " Delete Overloads "
    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Delete(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate) As Integer
        Dim rowsAffected As Integer = Delete(x_globalecsmandate, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Delete(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(x_globalecsmandate, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Delete(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(x_globalecsmandate, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function

    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' An open connection is passed in so, this method information can be part of larger transaction.
    ''' </summary>
    ''' <param name="criteria">The where clause of the query to be executed</param>
    ''' <param name="transaction">A valid and open SqlTransaction instance</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function


    ''' <summary>
    ''' This method uses enterprise library to delete a record in the x_GlobalEcsMandate table. 
    ''' An open database connection is passed in so, this method can be part of large transaction.
    ''' </summary>
    ''' <param name="x_globalecsmandate">x_globalecsmandate</param>
    ''' <param name="criteria">The Where clause of the Query to be executed,</param>
    ''' <param name="transaction">An open Sql transaction</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>
    ''' The number of rows affected.
    ''' </returns>
    Public Shared Function Delete(ByVal x_globalecsmandate As Model.x_GlobalEcsMandate, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim params As New System.Text.StringBuilder
        params.AppendFormat("delete from x_GlobalEcsMandate")
        If String.IsNullOrEmpty(criteria) Then
            params.AppendFormat(" where GlobalEcsMandateId =  {0}", db.BuildParameterName("GlobalEcsMandateId"))
        Else
            params.AppendFormat(" where {0}", criteria)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(params.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GlobalEcsMandateId"), DbType.Int32, x_globalecsmandate.GlobalEcsMandateId)
        End If
        Dim rowsAffected As Integer
        Try
            If transaction Is Nothing Then
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso _
                dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
        Return rowsAffected
    End Function

#End Region

#Region " Retrieve Overloads "
    ''' <summary>
    ''' This method uses enterprise library to select a record from the x_GlobalEcsMandate table. 
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="criteria">The where clause of the query to be executed</param>
    ''' <param name="connectionStringName">The connection string name to be used to connect to the database</param>
    ''' <returns>Returns a list of x_GlobalEcsMandate entity objects. If no records match,
    ''' the list will be empty</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)
        Dim sql As String = "select * from x_GlobalEcsMandate"
        If Not String.IsNullOrEmpty(criteria) Then
            sql &= " where " & criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), IDataReader)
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
    ''' This method uses enterprise library to select a record from the x_GlobalEcsMandate table. 
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <returns>Returns a list of x_GlobalEcsMandate entity objects. If no records match,
    ''' the list will be empty</returns>
    Public Shared Function Retrieve() As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)
        Dim x_globalecsmandateList As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate) = Retrieve(String.Empty, String.Empty)
        Return x_globalecsmandateList
    End Function

    ''' <summary>
    ''' This method uses enterprise library to select a record from the x_GlobalEcsMandate table. 
    ''' A new database connection is opened and closed inside this method.
    ''' </summary>
    ''' <param name="criteria">The where clause of the query to be executed</param>
    ''' <returns>Returns a list of x_GlobalEcsMandate entity objects. If no records match,
    ''' the list will be empty</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)
        Dim x_globalecsmandateList As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate) = Retrieve(criteria, String.Empty)
        Return x_globalecsmandateList
    End Function


    Public Shared Function RetrieveByKey(ByVal globalecsmandateid As Integer, ByVal connectionStringName As String) As Model.x_GlobalEcsMandate
        Dim x_globalecsmandateList As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate) = Retrieve(String.Format("GlobalEcsMandateId = {0}", globalecsmandateid), connectionStringName)
        If x_globalecsmandateList.Count = 0 Then
            Return Nothing
        End If
        Return x_globalecsmandateList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal globalecsmandateid As Integer) As Model.x_GlobalEcsMandate
        Dim x_globalecsmandate As Model.x_GlobalEcsMandate = RetrieveByKey(globalecsmandateid, String.Empty)
        Return x_globalecsmandate
    End Function

#End Region

#Region " ToList And ToDataTable Methods "
    ''' <summary>
    '''  This method takes in a DataReader, builds a list of x_GlobalEcsMandate entity objects 
    ''' and closes the DataReader.
    ''' </summary>
    ''' <param name="dataReader">A DataReader with all the x_GlobalEcsMandate records</param>
    ''' <returns>a list of x_GlobalEcsMandate entity objects</returns>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)
        Dim x_globalecsmandateList As New System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)
        Dim x_globalecsmandate As Model.x_GlobalEcsMandate
        While dataReader.Read()
            x_globalecsmandate = New Model.x_GlobalEcsMandate
            If Not IsDBNull(dataReader("GlobalEcsMandateId")) Then
                x_globalecsmandate.GlobalEcsMandateId = CInt(dataReader("GlobalEcsMandateId"))
            End If
            If Not IsDBNull(dataReader("IsDebitCredit")) Then
                x_globalecsmandate.IsDebitCredit = CInt(dataReader("IsDebitCredit"))
            End If
            If Not IsDBNull(dataReader("TransactionDate")) Then
                x_globalecsmandate.TransactionDate = CDate(dataReader("TransactionDate"))
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                x_globalecsmandate.AccountId = CInt(dataReader("AccountId"))
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                x_globalecsmandate.OrgElementId = CInt(dataReader("OrgElementId"))
            End If
            If Not IsDBNull(dataReader("AccountTypeId")) Then
                x_globalecsmandate.AccountTypeId = CInt(dataReader("AccountTypeId"))
            End If
            If Not IsDBNull(dataReader("MICRCodeId")) Then
                x_globalecsmandate.MICRCodeId = CInt(dataReader("MICRCodeId"))
            End If
            If Not IsDBNull(dataReader("LedgerFolioNumber")) Then
                x_globalecsmandate.LedgerFolioNumber = CInt(dataReader("LedgerFolioNumber"))
            End If
            If Not IsDBNull(dataReader("EcsTypeId")) Then
                x_globalecsmandate.EcsTypeId = CInt(dataReader("EcsTypeId"))
            End If
            If Not IsDBNull(dataReader("EcsCompanyId")) Then
                x_globalecsmandate.EcsCompanyId = CInt(dataReader("EcsCompanyId"))
            End If
            If Not IsDBNull(dataReader("FromDate")) Then
                x_globalecsmandate.FromDate = CDate(dataReader("FromDate"))
            End If
            If Not IsDBNull(dataReader("ToDate")) Then
                x_globalecsmandate.ToDate = CDate(dataReader("ToDate"))
            End If
            If Not IsDBNull(dataReader("ExecutionDay")) Then
                x_globalecsmandate.ExecutionDay = CInt(dataReader("ExecutionDay"))
            End If
            If Not IsDBNull(dataReader("Frequency")) Then
                x_globalecsmandate.Frequency = CInt(dataReader("Frequency"))
            End If
            If Not IsDBNull(dataReader("EcsAmount")) Then
                x_globalecsmandate.EcsAmount = CDec(dataReader("EcsAmount"))
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                x_globalecsmandate.Remarks = CStr(dataReader("Remarks"))
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                x_globalecsmandate.EnteredBy = CInt(dataReader("EnteredBy"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_globalecsmandate.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_globalecsmandate.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_globalecsmandate.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_globalecsmandate.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("BankListId")) Then
                x_globalecsmandate.BankListId = CInt(dataReader("BankListId"))
            End If
            If Not IsDBNull(dataReader("BranchListId")) Then
                x_globalecsmandate.BranchListId = CInt(dataReader("BranchListId"))
            End If
            If Not IsDBNull(dataReader("AccountUserNo")) Then
                x_globalecsmandate.AccountUserNo = CStr(dataReader("AccountUserNo"))
            End If
            If Not IsDBNull(dataReader("SequenceNo")) Then
                x_globalecsmandate.SequenceNo = CStr(dataReader("SequenceNo"))
            End If
            If Not IsDBNull(dataReader("DestinationAccountHolderName")) Then
                x_globalecsmandate.DestinationAccountHolderName = CStr(dataReader("DestinationAccountHolderName"))
            End If
            If Not IsDBNull(dataReader("AccountName")) Then
                x_globalecsmandate.AccountName = CStr(dataReader("AccountName"))
            End If
            If Not IsDBNull(dataReader("AccountNumberForDisplay")) Then
                x_globalecsmandate.AccountNumberForDisplay = CStr(dataReader("AccountNumberForDisplay"))
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                x_globalecsmandate.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            x_globalecsmandateList.Add(x_globalecsmandate)
        End While
        Return x_globalecsmandateList
    End Function

    ''' <summary>
    ''' This method will convert a datatable to a list of x_GlobalEcsMandate entity objects.
    ''' </summary>
    ''' <param name="dt">DataTable</param>
    ''' <returns>A List of x_GlobalEcsMandate entity objects</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim oData As DataRow
        Dim ox_globalecsmandate As Model.x_GlobalEcsMandate
        Dim i As Integer
        Dim objectProperties As System.Reflection.PropertyInfo()
        Dim x_globalecsmandateList As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate) = New System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)

        ox_globalecsmandate = New Model.x_GlobalEcsMandate
        objectProperties = ox_globalecsmandate.GetType().GetProperties
        For i = 0 To dt.Rows.Count - 1
            oData = dt.Rows(i)
            ox_globalecsmandate = New Model.x_GlobalEcsMandate
            For Each objectproperty As System.Reflection.PropertyInfo In objectProperties
                If oData(objectproperty.Name) Is DBNull.Value Then
                    objectproperty.SetValue(ox_globalecsmandate, Nothing, Nothing)
                Else
                    objectproperty.SetValue(ox_globalecsmandate, oData(objectproperty.Name), Nothing)
                End If
            Next
            x_globalecsmandateList.Add(ox_globalecsmandate)
        Next
        ox_globalecsmandate = Nothing
        objectProperties = Nothing
        Return x_globalecsmandateList
    End Function

    ''' <summary>
    ''' This method will convert a list of x_GlobalEcsMandate entity objects to a Datatable.
    ''' </summary>
    ''' <param name="x_globalecsmandateList">A list of x_GlobalEcsMandate entity objects</param>
    ''' <returns>A Datatable</returns>
    Public Shared Function ToDataTable(ByVal x_globalecsmandateList As System.Collections.Generic.List(Of Model.x_GlobalEcsMandate)) As DataTable

        If x_globalecsmandateList.Count = 0 Then
            Return Nothing
        End If
        Dim objectProperties As System.Reflection.PropertyInfo() = x_globalecsmandateList(0).GetType().GetProperties
        Dim oDataTable As DataTable = New DataTable
        Dim oDataRow As DataRow
        Dim ox_globalecsmandate As Model.x_GlobalEcsMandate
        For iCounter As Integer = 0 To objectProperties.Length - 1
            If objectProperties(iCounter).PropertyType.IsGenericType Then
                oDataTable.Columns.Add(New DataColumn(objectProperties(iCounter).Name, Type.GetType(objectProperties(iCounter).PropertyType.ToString.Substring(objectProperties(iCounter).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                oDataTable.Columns.Add(New DataColumn(objectProperties(iCounter).Name, objectProperties(iCounter).PropertyType))
            End If
        Next
        For iCounter As Integer = 0 To x_globalecsmandateList.Count - 1
            ox_globalecsmandate = x_globalecsmandateList.Item(iCounter)
            oDataRow = oDataTable.NewRow
            For Each objectproperty As System.Reflection.PropertyInfo In objectProperties
                If objectproperty.GetValue(ox_globalecsmandate, Nothing) Is Nothing Then
                    oDataRow(objectproperty.Name) = DBNull.Value
                Else
                    oDataRow(objectproperty.Name) = objectproperty.GetValue(ox_globalecsmandate, Nothing)
                End If
            Next
            oDataTable.Rows.Add(oDataRow)
        Next
        oDataRow = Nothing
        objectProperties = Nothing
        Return oDataTable
    End Function

#End Region

End Class
End Namespace
