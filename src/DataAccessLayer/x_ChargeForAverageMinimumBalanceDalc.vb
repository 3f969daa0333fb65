#Region " Namespace Imports "

Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Text

Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' DAL class for table x_ChargeForAverageMinimumBalance
    ''' </summary>
    Public Class x_ChargeForAverageMinimumBalanceDalc
#Region "Insert Methods"

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance)
            Dim ChargeForAverageMinimumBalanceId As Int32 = 0
            Insert(x_chargeforaverageminimumbalance, Nothing, String.Empty, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal connectionStringName As String)
            Dim ChargeForAverageMinimumBalanceId As Int32 = 0
            Insert(x_chargeforaverageminimumbalance, Nothing, connectionStringName, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table and then returns the unique
        ''' ChargeForAverageMinimumBalanceId assigned to the inserted record.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="ChargeForAverageMinimumBalanceId">Variable(passed by reference) to hold the ChargeForAverageMinimumBalanceId assigned to the inserted record</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByRef ChargeForAverageMinimumBalanceId As Int32)
            Insert(x_chargeforaverageminimumbalance, Nothing, String.Empty, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table and then returns the unique
        ''' ChargeForAverageMinimumBalanceId assigned to the inserted record.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="ChargeForAverageMinimumBalanceId">Variable(passed by reference) to hold the ChargeForAverageMinimumBalanceId assigned to the inserted record</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal connectionStringName As String, ByRef ChargeForAverageMinimumBalanceId As Int32)
            Insert(x_chargeforaverageminimumbalance, Nothing, connectionStringName, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table using a transaction and then returns the unique
        ''' ChargeForAverageMinimumBalanceId assigned to the inserted record.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="ChargeForAverageMinimumBalanceId">Variable(passed by reference) to hold the ChargeForAverageMinimumBalanceId assigned to the inserted record</param>
        ''' <param name="transaction">The transaction to be used</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction, ByRef ChargeForAverageMinimumBalanceId As Int32)
            Insert(x_chargeforaverageminimumbalance, transaction, String.Empty, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table using a transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="transaction">The transaction to be used</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim ChargeForAverageMinimumBalanceId As Int32 = 0
            Insert(x_chargeforaverageminimumbalance, transaction, connectionStringName, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table using a transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="transaction">The transaction to be used</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction)
            Dim ChargeForAverageMinimumBalanceId As Int32 = 0
            Insert(x_chargeforaverageminimumbalance, transaction, String.Empty, ChargeForAverageMinimumBalanceId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_ChargeForAverageMinimumBalance table using a transaction and then returns the unique
        ''' ChargeForAverageMinimumBalanceId assigned to the inserted record.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be inserted</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <param name="ChargeForAverageMinimumBalanceId">Variable(passed by reference) to hold the ChargeForAverageMinimumBalanceId assigned to the inserted record</param>
        Public Shared Sub Insert(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ChargeForAverageMinimumBalanceId As Int32)
            Dim dbn As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbn = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbn = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As System.Data.Common.DbCommand
            Dim o As Object

            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into x_ChargeForAverageMinimumBalance(")
            sqlCommand.Append("[ChargeForAverageMinimumBalanceHistoryId], [AccountId], [Balance], [LedgerId], [IsCloseAccountIfZeroBalance], [Posted], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", dbn.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("Balance"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("LedgerId"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("IsCloseAccountIfZeroBalance"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("Posted"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", dbn.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")


            sqlCommand.Append(" select scope_identity()")

            cmd = dbn.GetSqlStringCommand(sqlCommand.ToString())

            If x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"), DbType.Int32, o)

            If x_chargeforaverageminimumbalance.AccountId IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.AccountId
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("AccountId"), DbType.Int32, o)

            If x_chargeforaverageminimumbalance.Balance IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.Balance
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("Balance"), DbType.Decimal, o)

            If x_chargeforaverageminimumbalance.LedgerId IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.LedgerId
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("LedgerId"), DbType.Int32, o)

            If x_chargeforaverageminimumbalance.IsCloseAccountIfZeroBalance IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.IsCloseAccountIfZeroBalance
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("IsCloseAccountIfZeroBalance"), DbType.Boolean, o)

            If x_chargeforaverageminimumbalance.Posted IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.Posted
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("Posted"), DbType.Boolean, o)

            If x_chargeforaverageminimumbalance.Remarks IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.Remarks
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("Remarks"), DbType.String, o)

            If x_chargeforaverageminimumbalance.CreatedBy IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.CreatedBy
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("CreatedBy"), DbType.Int32, o)

            If x_chargeforaverageminimumbalance.CreatedOn IsNot Nothing AndAlso x_chargeforaverageminimumbalance.CreatedOn.Value <> DateTime.MinValue Then
                o = x_chargeforaverageminimumbalance.CreatedOn
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("CreatedOn"), DbType.DateTime, o)

            If x_chargeforaverageminimumbalance.LastModifiedBy IsNot Nothing Then
                o = x_chargeforaverageminimumbalance.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

            If x_chargeforaverageminimumbalance.LastModifiedOn IsNot Nothing AndAlso x_chargeforaverageminimumbalance.LastModifiedOn.Value <> DateTime.MinValue Then
                o = x_chargeforaverageminimumbalance.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            dbn.AddInParameter(cmd, dbn.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

            Try
                If transaction Is Nothing Then
                    ChargeForAverageMinimumBalanceId = CInt(dbn.ExecuteScalar(cmd))
                Else
                    ChargeForAverageMinimumBalanceId = CInt(dbn.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance) As Int32
            Dim rowsAffected As Int32 = Update(x_chargeforaverageminimumbalance, Nothing, Nothing, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table, using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction) As Int32
            Dim rowsAffected As Int32 = Update(x_chargeforaverageminimumbalance, Nothing, transaction, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table, using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
            Dim rowsAffected As Int32 = Update(x_chargeforaverageminimumbalance, Nothing, transaction, connectionStringName)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <param name="criteria">The criteria expression for the update e.g "AccountNumber = 123 etc "</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal criteria As String) As Int32
            Dim rowsAffected As Int32 = Update(x_chargeforaverageminimumbalance, criteria, Nothing, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="criteria">The criteria expression for the update e.g "AccountNumber = 123 etc "</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Dim rowsAffected As Int32 = Update(x_chargeforaverageminimumbalance, criteria, Nothing, connectionStringName)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table, using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <param name="criteria">The criteria expression for the update e.g "AccountNumber = 123 etc "</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32
            Dim rowsAffected As Int32 = Update(x_chargeforaverageminimumbalance, criteria, transaction, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method updates a record in the x_ChargeForAverageMinimumBalance table, using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be updated</param>
        ''' <param name="criteria">The criteria expression for the update e.g "AccountNumber = 123 etc "</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Update(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
            Dim dbn As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbn = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbn = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As System.Data.Common.DbCommand

            Dim sqlCommand As New StringBuilder()
            If x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ChargeForAverageMinimumBalanceHistoryId = {0}", dbn.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"))
            End If
            If x_chargeforaverageminimumbalance.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", dbn.BuildParameterName("AccountId"))
            End If
            If x_chargeforaverageminimumbalance.Balance IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Balance = {0}", dbn.BuildParameterName("Balance"))
            End If
            If x_chargeforaverageminimumbalance.LedgerId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LedgerId = {0}", dbn.BuildParameterName("LedgerId"))
            End If
            If x_chargeforaverageminimumbalance.IsCloseAccountIfZeroBalance IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsCloseAccountIfZeroBalance = {0}", dbn.BuildParameterName("IsCloseAccountIfZeroBalance"))
            End If
            If x_chargeforaverageminimumbalance.Posted IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Posted = {0}", dbn.BuildParameterName("Posted"))
            End If
            If x_chargeforaverageminimumbalance.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", dbn.BuildParameterName("Remarks"))
            End If
            If x_chargeforaverageminimumbalance.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", dbn.BuildParameterName("CreatedBy"))
            End If
            If x_chargeforaverageminimumbalance.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", dbn.BuildParameterName("CreatedOn"))
            End If
            If x_chargeforaverageminimumbalance.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", dbn.BuildParameterName("LastModifiedBy"))
            End If
            If x_chargeforaverageminimumbalance.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", dbn.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  ChargeForAverageMinimumBalanceId = {0}", dbn.BuildParameterName("ChargeForAverageMinimumBalanceId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update x_ChargeForAverageMinimumBalance set ")

            cmd = dbn.GetSqlStringCommand(sqlCommand.ToString())

            If x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId IsNot Nothing Then
                If x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId.Value = Int32.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"), DbType.Int32, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"), DbType.Int32, x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId)
                End If
            End If
            If x_chargeforaverageminimumbalance.AccountId IsNot Nothing Then
                If x_chargeforaverageminimumbalance.AccountId.Value = Int32.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("AccountId"), DbType.Int32, x_chargeforaverageminimumbalance.AccountId)
                End If
            End If
            If x_chargeforaverageminimumbalance.Balance IsNot Nothing Then
                If x_chargeforaverageminimumbalance.Balance.Value = Decimal.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("Balance"), DbType.Decimal, x_chargeforaverageminimumbalance.Balance)
                End If
            End If
            If x_chargeforaverageminimumbalance.LedgerId IsNot Nothing Then
                If x_chargeforaverageminimumbalance.LedgerId.Value = Int32.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("LedgerId"), DbType.Int32, x_chargeforaverageminimumbalance.LedgerId)
                End If
            End If
            If x_chargeforaverageminimumbalance.IsCloseAccountIfZeroBalance IsNot Nothing Then
                dbn.AddInParameter(cmd, dbn.BuildParameterName("IsCloseAccountIfZeroBalance"), DbType.Boolean, x_chargeforaverageminimumbalance.IsCloseAccountIfZeroBalance)
            End If
            If x_chargeforaverageminimumbalance.Posted IsNot Nothing Then
                dbn.AddInParameter(cmd, dbn.BuildParameterName("Posted"), DbType.Boolean, x_chargeforaverageminimumbalance.Posted)
            End If
            If x_chargeforaverageminimumbalance.Remarks IsNot Nothing Then
                dbn.AddInParameter(cmd, dbn.BuildParameterName("Remarks"), DbType.String, x_chargeforaverageminimumbalance.Remarks)
            End If
            If x_chargeforaverageminimumbalance.CreatedBy IsNot Nothing Then
                If x_chargeforaverageminimumbalance.CreatedBy.Value = Int32.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("CreatedBy"), DbType.Int32, x_chargeforaverageminimumbalance.CreatedBy)
                End If
            End If
            If x_chargeforaverageminimumbalance.CreatedOn IsNot Nothing Then
                If x_chargeforaverageminimumbalance.CreatedOn.Value = DateTime.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("CreatedOn"), DbType.DateTime, x_chargeforaverageminimumbalance.CreatedOn)
                End If
            End If
            If x_chargeforaverageminimumbalance.LastModifiedBy IsNot Nothing Then
                If x_chargeforaverageminimumbalance.LastModifiedBy.Value = Int32.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chargeforaverageminimumbalance.LastModifiedBy)
                End If
            End If
            If x_chargeforaverageminimumbalance.LastModifiedOn IsNot Nothing Then
                If x_chargeforaverageminimumbalance.LastModifiedOn.Value = DateTime.MinValue Then
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbn.AddInParameter(cmd, dbn.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chargeforaverageminimumbalance.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                dbn.AddInParameter(cmd, dbn.BuildParameterName("ChargeForAverageMinimumBalanceId"), DbType.Int32, x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceId)
            End If

            Dim recordsAffected As Integer
            Try
                If transaction Is Nothing Then
                    recordsAffected = dbn.ExecuteNonQuery(cmd)
                Else
                    recordsAffected = dbn.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            Return recordsAffected
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' This method deletes a record from the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be deleted</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance) As Int32
            Dim rowsAffected As Int32 = Delete(x_chargeforaverageminimumbalance, Nothing, Nothing, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method deletes a record from the x_ChargeForAverageMinimumBalance table using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be deleted</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction) As Int32
            Dim rowsAffected As Int32 = Delete(x_chargeforaverageminimumbalance, Nothing, transaction, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method deletes a record from the x_ChargeForAverageMinimumBalance table using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be deleted</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
            Dim rowsAffected As Int32 = Delete(x_chargeforaverageminimumbalance, Nothing, transaction, connectionStringName)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method deletes a record from the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="criteria">The criteria expression for the delete e.g "AccountNumber = 123 etc "</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' This method deletes a record from the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="criteria">The criteria expression for the delete e.g "AccountNumber = 123 etc "</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the x_ChargeForAverageMinimumBalance table using the specified database transaction.
        ''' </summary>
        ''' <param name="criteria">The criteria expression for the delete e.g "AccountNumber = 123 etc "</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Int32
            Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, String.Empty)

            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the x_ChargeForAverageMinimumBalance table using the specified database transaction.
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalance">x_chargeforaverageminimumbalance object to be deleted</param>
        ''' <param name="criteria">The criteria expression for the delete e.g "AccountNumber = 123 etc "</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <param name="transaction">The transaction to be used</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Int32
            Dim dbn As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbn = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbn = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As System.Data.Common.DbCommand

            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from x_ChargeForAverageMinimumBalance")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ChargeForAverageMinimumBalanceId =  {0}", dbn.BuildParameterName("ChargeForAverageMinimumBalanceId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = dbn.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                dbn.AddInParameter(cmd, dbn.BuildParameterName("ChargeForAverageMinimumBalanceId"), DbType.Int32, x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceId)
            End If

            Dim recordsAffected As Integer
            Try

                If transaction Is Nothing Then
                    recordsAffected = dbn.ExecuteNonQuery(cmd)
                Else
                    recordsAffected = dbn.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = System.Data.ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

            Return recordsAffected
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' This method retrieves records from the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="criteria">The criteria expression for the retrieval of records e.g "AccountNumber = 123 etc "</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <returns>Returns a List of x_ChargeForAverageMinimumBalance objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.x_ChargeForAverageMinimumBalance)
            Dim sqlCommand As String = "select * from x_ChargeForAverageMinimumBalance"
            If (Not String.IsNullOrEmpty(criteria)) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If
            Dim dbn As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                dbn = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbn = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As System.Data.Common.DbDataReader = Nothing

            Try
                dataReader = CType(dbn.ExecuteReader(CommandType.Text, sqlCommand), System.Data.Common.DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If (dataReader IsNot Nothing AndAlso Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method retrieves records from the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <returns>Returns a List of x_ChargeForAverageMinimumBalance objects.</returns>
        Public Shared Function Retrieve() As List(Of Model.x_ChargeForAverageMinimumBalance)
            Dim x_chargeforaverageminimumbalanceList As List(Of Model.x_ChargeForAverageMinimumBalance) = Retrieve(String.Empty, String.Empty)

            Return x_chargeforaverageminimumbalanceList
        End Function

        ''' <summary>
        ''' This method retrieves records from the x_ChargeForAverageMinimumBalance table.
        ''' </summary>
        ''' <param name="criteria">The criteria expression for the retrieval of records e.g "AccountNumber = 123 etc "</param>
        ''' <returns>Returns a List of x_ChargeForAverageMinimumBalance objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.x_ChargeForAverageMinimumBalance)
            Dim x_chargeforaverageminimumbalanceList As List(Of Model.x_ChargeForAverageMinimumBalance) = Retrieve(criteria, String.Empty)
            Return x_chargeforaverageminimumbalanceList
        End Function
        ''' <summary>
        ''' This method retrieves the x_chargeforaverageminimumbalance from the x_ChargeForAverageMinimumBalance table, for the specified key
        ''' </summary>
        ''' <param name="chargeforaverageminimumbalanceid">The ChargeForAverageMinimumBalanceId of the record.</param>
        ''' <param name="connectionStringName">The connection string name.</param>
        ''' <returns>x_ChargeForAverageMinimumBalance object</returns>
        Public Shared Function RetrieveByKey(ByVal chargeforaverageminimumbalanceid As Int32, ByVal connectionStringName As String) As Model.x_ChargeForAverageMinimumBalance
            Dim x_chargeforaverageminimumbalanceList As List(Of Model.x_ChargeForAverageMinimumBalance) = Retrieve(String.Format("ChargeForAverageMinimumBalanceId = {0}", chargeforaverageminimumbalanceid), connectionStringName)

            If x_chargeforaverageminimumbalanceList.Count = 0 Then
                Return Nothing
            End If

            Return x_chargeforaverageminimumbalanceList(0)
        End Function

        ''' <summary>
        ''' This method retrieves the x_chargeforaverageminimumbalance from the x_ChargeForAverageMinimumBalance table, for the specified key
        ''' </summary>
        ''' <param name="chargeforaverageminimumbalanceid">The ChargeForAverageMinimumBalanceId of the record.</param>
        ''' <returns>x_ChargeForAverageMinimumBalance object</returns>
        Public Shared Function RetrieveByKey(ByVal chargeforaverageminimumbalanceid As Int32) As Model.x_ChargeForAverageMinimumBalance
            Return RetrieveByKey(chargeforaverageminimumbalanceid, String.Empty)
        End Function

#End Region

#Region "BuildList Methods"

        ''' <summary>
        ''' This method takes a data reader and builds a List of x_ChargeForAverageMinimumBalance objects.
        ''' </summary>
        ''' <param name="dataReader">The data reader that contains the list x_ChargeForAverageMinimumBalance objects information.</param>
        ''' <returns>Returns a List of x_ChargeForAverageMinimumBalance objects.</returns>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of Model.x_ChargeForAverageMinimumBalance)
            Dim x_chargeforaverageminimumbalanceList As New List(Of Model.x_ChargeForAverageMinimumBalance)

            While dataReader.Read()
                Dim x_chargeforaverageminimumbalance As New Model.x_ChargeForAverageMinimumBalance()

                If Not IsDBNull(dataReader("ChargeForAverageMinimumBalanceId")) Then
                    x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceId = CInt(dataReader("ChargeForAverageMinimumBalanceId"))
                End If
                If Not IsDBNull(dataReader("ChargeForAverageMinimumBalanceHistoryId")) Then
                    x_chargeforaverageminimumbalance.ChargeForAverageMinimumBalanceHistoryId = CInt(dataReader("ChargeForAverageMinimumBalanceHistoryId"))
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    x_chargeforaverageminimumbalance.AccountId = CInt(dataReader("AccountId"))
                End If
                If Not IsDBNull(dataReader("Balance")) Then
                    x_chargeforaverageminimumbalance.Balance = CDec(dataReader("Balance"))
                End If
                If Not IsDBNull(dataReader("LedgerId")) Then
                    x_chargeforaverageminimumbalance.LedgerId = CInt(dataReader("LedgerId"))
                End If
                If Not IsDBNull(dataReader("IsCloseAccountIfZeroBalance")) Then
                    x_chargeforaverageminimumbalance.IsCloseAccountIfZeroBalance = CBool(dataReader("IsCloseAccountIfZeroBalance"))
                End If
                If Not IsDBNull(dataReader("Posted")) Then
                    x_chargeforaverageminimumbalance.Posted = CBool(dataReader("Posted"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    x_chargeforaverageminimumbalance.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_chargeforaverageminimumbalance.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_chargeforaverageminimumbalance.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_chargeforaverageminimumbalance.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_chargeforaverageminimumbalance.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                x_chargeforaverageminimumbalanceList.Add(x_chargeforaverageminimumbalance)
            End While

            Return x_chargeforaverageminimumbalanceList
        End Function

        ''' <summary>
        ''' This method maps a dataTable to a List of x_ChargeForAverageMinimumBalance objects.
        ''' </summary>
        ''' <param name="dt"> datatable .</param>
        ''' <returns>Returns a List of x_ChargeForAverageMinimumBalance objects.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.x_ChargeForAverageMinimumBalance)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_chargeforaverageminimumbalanceList As List(Of Model.x_ChargeForAverageMinimumBalance) = New List(Of Model.x_ChargeForAverageMinimumBalance)()
            Dim x_chargeforaverageminimumbalance As New Model.x_ChargeForAverageMinimumBalance()
            Dim propertyInfo() As Reflection.PropertyInfo = x_chargeforaverageminimumbalance.[GetType]().GetProperties()
            For Each dr As DataRow In dt.Rows
                x_chargeforaverageminimumbalance = New Model.x_ChargeForAverageMinimumBalance()
                For Each info As Reflection.PropertyInfo In propertyInfo
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(x_chargeforaverageminimumbalance, Nothing, Nothing)
                    Else
                        info.SetValue(x_chargeforaverageminimumbalance, dr(info.Name), Nothing)
                    End If
                Next
                x_chargeforaverageminimumbalanceList.Add(x_chargeforaverageminimumbalance)
            Next
            x_chargeforaverageminimumbalance = Nothing
            propertyInfo = Nothing
            Return x_chargeforaverageminimumbalanceList
        End Function

        ''' <summary>
        ''' This method maps a List of x_ChargeForAverageMinimumBalance objects to a datatable .
        ''' </summary>
        ''' <param name="x_chargeforaverageminimumbalanceList">The List of x_ChargeForAverageMinimumBalance objects</param>
        ''' <returns>Returns a datatable of x_ChargeForAverageMinimumBalance objects.</returns>
        Public Shared Function ToDataTable(ByVal x_chargeforaverageminimumbalanceList As List(Of Model.x_ChargeForAverageMinimumBalance)) As DataTable
            If x_chargeforaverageminimumbalanceList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfo() As Reflection.PropertyInfo = x_chargeforaverageminimumbalanceList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow
            For index As Integer = 0 To propertyInfo.Length - 1
                Dim info As Reflection.PropertyInfo = CType(propertyInfo(index), Reflection.PropertyInfo)
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next
            For index As Integer = 0 To x_chargeforaverageminimumbalanceList.Count - 1
                Dim x_chargeforaverageminimumbalance As Model.x_ChargeForAverageMinimumBalance = x_chargeforaverageminimumbalanceList(index)
                dr = dt.NewRow()
                For Each info As Reflection.PropertyInfo In propertyInfo
                    If info.GetValue(x_chargeforaverageminimumbalance, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(x_chargeforaverageminimumbalance, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            propertyInfo = Nothing
            Return dt
        End Function

#End Region

    End Class

End Namespace
