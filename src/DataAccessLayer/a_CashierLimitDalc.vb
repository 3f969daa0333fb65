#Region "Namespaces"

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Data Access Class for the Table 'a_CashierLimit'
    ''' </summary>
    Public Class a_CashierLimitDalc
#Region "Insert Method(s)"

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit)

            Dim CashierLimitId As Integer = 0
            Insert(a_cashierlimit, DirectCast(Nothing, DbTransaction), String.Empty, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByVal connectionStringName As String)

            Dim CashierLimitId As Integer = 0
            Insert(a_cashierlimit, DirectCast(Nothing, DbTransaction), connectionStringName, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="CashierLimitId">The CashierLimitId.</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByRef CashierLimitId As Integer)

            Insert(a_cashierlimit, DirectCast(Nothing, DbTransaction), String.Empty, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        ''' <param name="CashierLimitId">The CashierLimitId.</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByVal connectionStringName As String, ByRef CashierLimitId As Integer)
            Insert(a_cashierlimit, DirectCast(Nothing, DbTransaction), connectionStringName, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="CashierLimitId">The CashierLimitId.</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction, ByRef CashierLimitId As Integer)

            Insert(a_cashierlimit, transaction, String.Empty, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim CashierLimitId As Integer = 0
            Insert(a_cashierlimit, transaction, connectionStringName, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction)

            Dim CashierLimitId As Integer = 0
            Insert(a_cashierlimit, transaction, String.Empty, CashierLimitId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to insert. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        ''' <param name="CashierLimitId">The CashierLimitId.</param>
        Public Overloads Shared Sub Insert(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CashierLimitId As Integer)

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            sqlQuery.Append("insert into a_CashierLimit(")
            sqlQuery.Append("[EmployeeId], [DebitLimit], [VoucherWithdrawal], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ChequeWithdrawal]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DebitLimit"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("VoucherWithdrawal"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChequeWithdrawal"))
            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim paramEmployeeId As Object = Nothing
            If a_cashierlimit.EmployeeId.HasValue Then
                paramEmployeeId = a_cashierlimit.EmployeeId
            Else
                paramEmployeeId = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, paramEmployeeId)

            Dim paramDebitLimit As Object = Nothing
            If a_cashierlimit.DebitLimit.HasValue Then
                paramDebitLimit = a_cashierlimit.DebitLimit
            Else
                paramDebitLimit = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DebitLimit"), DbType.Decimal, paramDebitLimit)

            Dim paramVoucherWithdrawal As Object = Nothing
            If a_cashierlimit.VoucherWithdrawal.HasValue Then
                paramVoucherWithdrawal = a_cashierlimit.VoucherWithdrawal
            Else
                paramVoucherWithdrawal = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("VoucherWithdrawal"), DbType.Decimal, paramVoucherWithdrawal)

            Dim paramCreatedBy As Object = Nothing
            If a_cashierlimit.CreatedBy.HasValue Then
                paramCreatedBy = a_cashierlimit.CreatedBy
            Else
                paramCreatedBy = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramCreatedBy)

            Dim paramCreatedOn As Object = Nothing
            If a_cashierlimit.CreatedOn.HasValue AndAlso a_cashierlimit.CreatedOn.Value <> DateTime.MinValue Then
                paramCreatedOn = a_cashierlimit.CreatedOn
            Else
                paramCreatedOn = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramCreatedOn)

            Dim paramLastModifiedBy As Object = Nothing
            If a_cashierlimit.LastModifiedBy.HasValue Then
                paramLastModifiedBy = a_cashierlimit.LastModifiedBy
            Else
                paramLastModifiedBy = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramLastModifiedBy)

            Dim paramLastModifiedOn As Object = Nothing
            If a_cashierlimit.LastModifiedOn.HasValue AndAlso a_cashierlimit.LastModifiedOn.Value <> DateTime.MinValue Then
                paramLastModifiedOn = a_cashierlimit.LastModifiedOn
            Else
                paramLastModifiedOn = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramLastModifiedOn)

            Dim paramChequeWithdrawal As Object = Nothing
            If a_cashierlimit.ChequeWithdrawal.HasValue Then
                paramChequeWithdrawal = a_cashierlimit.ChequeWithdrawal
            Else
                paramChequeWithdrawal = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeWithdrawal"), DbType.Decimal, paramChequeWithdrawal)


            Try
                If transaction Is Nothing Then
                    CashierLimitId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CashierLimitId = CInt(db.ExecuteScalar(dbCommand, transaction))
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

#Region "Update Method(s)"

        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit) As Int32
            Dim returnValue As Integer = Update(a_cashierlimit, DirectCast(Nothing, String), DirectCast(Nothing, DbTransaction), String.Empty)

            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction) As Int32
            Dim returnValue As Integer = Update(a_cashierlimit, DirectCast(Nothing, String), transaction, String.Empty)

            Return returnValue

        End Function

        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim returnValue As Integer = Update(a_cashierlimit, DirectCast(Nothing, String), transaction, connectionStringName)

            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="criteria">Criteria is a where clause </param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit, ByVal criteria As String) As Int32

            Dim ReturnValue As Integer = Update(a_cashierlimit, criteria, DirectCast(Nothing, DbTransaction), String.Empty)

            Return ReturnValue
        End Function


        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="criteria">Criteria is a where clause </param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit, ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Dim ReturnValue As Integer = Update(a_cashierlimit, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

            Return ReturnValue
        End Function


        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="criteria">Criteria is a where clause </param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Dim ReturnValue As Integer = Update(a_cashierlimit, criteria, transaction, String.Empty)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Updates a record in the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to update. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="criteria">Criteria is a where clause </param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Function Update(ByVal a_cashierlimit As a_CashierLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            If a_cashierlimit.EmployeeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If a_cashierlimit.DebitLimit.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("DebitLimit = {0}", db.BuildParameterName("DebitLimit"))
            End If
            If a_cashierlimit.VoucherWithdrawal.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("VoucherWithdrawal = {0}", db.BuildParameterName("VoucherWithdrawal"))
            End If
            If a_cashierlimit.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If a_cashierlimit.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If a_cashierlimit.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If a_cashierlimit.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If a_cashierlimit.ChequeWithdrawal.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("ChequeWithdrawal = {0}", db.BuildParameterName("ChequeWithdrawal"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  CashierLimitId = {0}", db.BuildParameterName("CashierLimitId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlQuery.Insert(0, "update a_CashierLimit set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If a_cashierlimit.EmployeeId.HasValue Then
                If a_cashierlimit.EmployeeId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, a_cashierlimit.EmployeeId)
                End If
            End If
            If a_cashierlimit.DebitLimit.HasValue Then
                If a_cashierlimit.DebitLimit = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitLimit"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DebitLimit"), DbType.Decimal, a_cashierlimit.DebitLimit)
                End If
            End If
            If a_cashierlimit.VoucherWithdrawal.HasValue Then
                If a_cashierlimit.VoucherWithdrawal = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("VoucherWithdrawal"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("VoucherWithdrawal"), DbType.Decimal, a_cashierlimit.VoucherWithdrawal)
                End If
            End If
            If a_cashierlimit.CreatedBy.HasValue Then
                If a_cashierlimit.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_cashierlimit.CreatedBy)
                End If
            End If
            If a_cashierlimit.CreatedOn.HasValue Then
                If a_cashierlimit.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_cashierlimit.CreatedOn)
                End If
            End If
            If a_cashierlimit.LastModifiedBy.HasValue Then
                If a_cashierlimit.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, a_cashierlimit.LastModifiedBy)
                End If
            End If
            If a_cashierlimit.LastModifiedOn.HasValue Then
                If a_cashierlimit.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_cashierlimit.LastModifiedOn)
                End If
            End If
            If a_cashierlimit.ChequeWithdrawal.HasValue Then
                If a_cashierlimit.ChequeWithdrawal = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ChequeWithdrawal"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ChequeWithdrawal"), DbType.Decimal, a_cashierlimit.ChequeWithdrawal)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierLimitId"), DbType.Int32, a_cashierlimit.CashierLimitId)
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

#Region "Delete Method(s)"

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to delete. Cannot be a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Function Delete(ByVal a_cashierlimit As a_CashierLimit) As Int32
            Dim ReturnValue As Integer = Delete(a_cashierlimit, DirectCast(Nothing, String), DirectCast(Nothing, DbTransaction), String.Empty)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to delete. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Function Delete(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction) As Int32
            Dim ReturnValue As Integer = Delete(a_cashierlimit, DirectCast(Nothing, String), transaction, String.Empty)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to delete. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Function Delete(ByVal a_cashierlimit As a_CashierLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim ReturnValue As Integer = Delete(a_cashierlimit, DirectCast(Nothing, String), transaction, connectionStringName)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="criteria">Write condition After where clause</param>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
            Dim ReturnValue As Integer = Delete(DirectCast(Nothing, a_CashierLimit), criteria, DirectCast(Nothing, DbTransaction), String.Empty)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="criteria">Write condition After where clause</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Dim ReturnValue As Integer = Delete(DirectCast(Nothing, a_CashierLimit), criteria, DirectCast(Nothing, DbTransaction), connectionStringName)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="criteria">Write condition After where clause</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Dim ReturnValue As Integer = Delete(DirectCast(Nothing, a_CashierLimit), criteria, transaction, String.Empty)

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="a_cashierlimit">a_CashierLimit object to delete. Cannot be a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="criteria">Write condition After where clause</param>
        ''' <param name="transaction">A valid transaction or a null reference (or Nothing in Visual Basic).</param>
        ''' <param name="connectionStringName">The name of a connection string in the configuration file.</param>
        Public Overloads Shared Function Delete(ByVal a_cashierlimit As a_CashierLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from a_CashierLimit")
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where CashierLimitId =  {0}", db.BuildParameterName("CashierLimitId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashierLimitId"), DbType.Int32, a_cashierlimit.CashierLimitId)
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

#Region "Retrieve Method(s)"

        ''' <summary>
        ''' Retrieves 'a_CashierLimit' object(s)
        ''' </summary>
        ''' <returns>A collection of a_CashierLimit objects.</returns>
        Public Overloads Shared Function Retrieve() As List(Of a_CashierLimit)
            Dim list As List(Of a_CashierLimit) = Retrieve(String.Empty, String.Empty)
            Return list
        End Function

        ''' <summary>
        ''' Retrieves 'a_CashierLimit' object(s)
        ''' </summary>
        ''' <param name="criteria">Write condition After where clause</param>
        ''' <returns>A collection of a_CashierLimit objects.</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of a_CashierLimit)

            Dim list As List(Of a_CashierLimit) = Retrieve(criteria, String.Empty)

            Return list
        End Function


        ''' <summary>
        ''' Retrieves 'a_CashierLimit' object(s)
        ''' </summary>
        ''' <param name="criteria">Write condition After where clause</param>
        ''' <returns>A collection of a_CashierLimit objects.</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_CashierLimit)
            Dim sqlCommand As String = "select * from a_CashierLimit"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing

            Try
                reader = db.ExecuteReader(CommandType.Text, sqlCommand)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing AndAlso (Not reader.IsClosed) Then
                    reader.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' Retrieves an object from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="cashierlimitid">A CashierLimitId.</param>
        ''' <returns>An a_CashierLimit object.</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal cashierlimitid As Integer, ByVal connectionStringName As String) As a_CashierLimit
            Dim a_cashierlimitList As List(Of a_CashierLimit) = Retrieve(String.Format("CashierLimitId = {0}", cashierlimitid), connectionStringName)

            If a_cashierlimitList.Count = 0 Then
                Return Nothing
            End If

            Return a_cashierlimitList(0)
        End Function

        ''' <summary>
        ''' Retrieves an object from the a_CashierLimit table.
        ''' </summary>
        ''' <param name="cashierlimitid">A CashierLimitId.</param>
        ''' <returns>An a_CashierLimit object.</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal cashierlimitid As Integer) As a_CashierLimit
            Dim returnValue As a_CashierLimit = RetrieveByKey(cashierlimitid, String.Empty)

            Return returnValue
        End Function


#End Region

#Region "Builder"

        ''' <summary>
        ''' Builds a list of a_CashierLimit objects using the given DbDataReader.
        ''' </summary>
        ''' <param name="dataReader">A DbDataReader to read a_CashierLimit objects from.</param>
        ''' <returns>A collection of a_CashierLimit objects.</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of a_CashierLimit)
            Dim a_cashierlimitList As New List(Of a_CashierLimit)

            Do While dataReader.Read()
                Dim a_cashierlimit As New a_CashierLimit()

                If Not IsDBNull(dataReader("CashierLimitId")) Then
                    a_cashierlimit.CashierLimitId = (DirectCast(dataReader("CashierLimitId"), System.Int32))
                End If
                If Not IsDBNull(dataReader("EmployeeId")) Then
                    a_cashierlimit.EmployeeId = (DirectCast(dataReader("EmployeeId"), System.Int32))
                End If
                If Not IsDBNull(dataReader("DebitLimit")) Then
                    a_cashierlimit.DebitLimit = (DirectCast(dataReader("DebitLimit"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("VoucherWithdrawal")) Then
                    a_cashierlimit.VoucherWithdrawal = (DirectCast(dataReader("VoucherWithdrawal"), System.Decimal))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    a_cashierlimit.CreatedBy = (DirectCast(dataReader("CreatedBy"), System.Int32))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    a_cashierlimit.CreatedOn = (DirectCast(dataReader("CreatedOn"), System.DateTime))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    a_cashierlimit.LastModifiedBy = (DirectCast(dataReader("LastModifiedBy"), System.Int32))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    a_cashierlimit.LastModifiedOn = (DirectCast(dataReader("LastModifiedOn"), System.DateTime))
                End If
                If Not IsDBNull(dataReader("ChequeWithdrawal")) Then
                    a_cashierlimit.ChequeWithdrawal = (DirectCast(dataReader("ChequeWithdrawal"), System.Decimal))
                End If

                a_cashierlimitList.Add(a_cashierlimit)
            Loop

            Return a_cashierlimitList

        End Function

#End Region

#Region "ToListOfObjects ToDataTable"

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_CashierLimit)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim a_cashierlimitList As New List(Of a_CashierLimit)
            Dim a_cashierlimit As New a_CashierLimit()
            Dim dr As DataRow
            Dim i As Integer = 0
            Dim properties As PropertyInfo() = a_cashierlimit.[GetType]().GetProperties()
            While i < dt.Rows.Count
                dr = dt.Rows(i)
                a_cashierlimit = New a_CashierLimit()
                For Each pi As PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(a_cashierlimit, Nothing, Nothing)
                    Else
                        pi.SetValue(a_cashierlimit, dr(pi.Name), Nothing)
                    End If
                Next
                a_cashierlimitList.Add(a_cashierlimit)
                i += 1
            End While
            a_cashierlimit = Nothing
            properties = Nothing
            Return a_cashierlimitList
        End Function
        Public Shared Function ToDataTable(ByVal a_cashierlimitList As List(Of a_CashierLimit)) As DataTable
            If a_cashierlimitList.Count = 0 Then
                Return Nothing
            End If

            Dim properties As PropertyInfo() = a_cashierlimitList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow
            Dim i As Integer = 0
            While i < properties.Length
                Dim pi As PropertyInfo = properties(i)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While
            Dim j As Integer = 0
            While j < a_cashierlimitList.Count
                Dim a_cashierlimit As a_CashierLimit = a_cashierlimitList(j)
                dr = dt.NewRow()
                For Each pi As PropertyInfo In properties
                    If pi.GetValue(a_cashierlimit, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(a_cashierlimit, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                j += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End Function
#End Region

    End Class

End Namespace
