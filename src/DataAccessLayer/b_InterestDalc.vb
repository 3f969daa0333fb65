#Region "Imports"

Imports System.Data.Common
Imports System.Text
Imports System.Reflection


Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' DAL class for table b_Interest
    ''' </summary>
    Public Class b_InterestDalc

#Region "Insert methods"

        ''' <summary>
        ''' Insert a record in the b_Interest table.
        ''' </summary>
        ''' <param name="b_interest">The b_Interest object to insert.</param>
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest)
            Dim InterestId As Integer = 0
            Insert(b_interest, Nothing, String.Empty, InterestId)

        End Sub
        ''' <summary>
        ''' Insert a record in the b_Interest table.
        '''	This method uses the given connection string from the configuration file.
        ''' </summary>
        ''' <param name="b_interest">The b_Interest object to insert.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByVal connectionStringName As String)
            Dim InterestId As Integer = 0
            Insert(b_interest, Nothing, connectionStringName, InterestId)

        End Sub
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByRef InterestId As Integer)

            Insert(b_interest, Nothing, String.Empty, InterestId)
        End Sub
        ''' <summary>
        ''' Insert a record in the b_Interest table.
        '''	This method uses the given connection string from the configuration file.
        ''' </summary>
        ''' <param name="b_interest">The object to insert.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByVal connectionStringName As String, ByRef InterestId As Integer)
            Insert(b_interest, Nothing, connectionStringName, InterestId)
        End Sub


        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction, ByRef InterestId As Integer)

            Insert(b_interest, transaction, String.Empty, InterestId)
        End Sub

        ''' <summary>
        ''' Insert a record in the b_Interest table.
        '''	This method uses the given connection string from the configuration file.
        ''' </summary>
        ''' <param name="b_interest">The object to insert.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim InterestId As Integer = 0

            Insert(b_interest, transaction, connectionStringName, InterestId)
        End Sub

        ''' <summary>
        ''' Insert a record in the b_Interest table.
        '''	This method uses the ConfigManager strategy to resolve the connection string to use, based on the configuration setting for the entity.
        ''' </summary>
        ''' <param name="b_interest">The object to insert.</param>
        ''' <param name="transaction">The transaction to use.</param>
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction)
            Dim InterestId As Integer = 0

            Insert(b_interest, transaction, String.Empty, InterestId)
        End Sub

        ''' <summary>
        ''' Insert a record in the b_Interest table.
        ''' </summary>
        ''' <param name="b_interest">The object to insert.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Sub Insert(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InterestId As Integer)
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into b_Interest(")
            sqlCommand.Append("[AccountId], [InterestReceivedPaid], [InterestReceivablePayable], [ToDate], [OpeningBalance], [OpeningInterest], [CurrentInterest], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [LastInterestChargedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestReceivedPaid"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestReceivablePayable"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OpeningBalance"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OpeningInterest"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CurrentInterest"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastInterestChargedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            Dim objVal As Object
            If (b_interest.AccountId.HasValue) Then
                objVal = b_interest.AccountId
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, objVal)
            If (b_interest.InterestReceivedPaid.HasValue) Then
                objVal = b_interest.InterestReceivedPaid
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestReceivedPaid"), DbType.Decimal, objVal)
            If (b_interest.InterestReceivablePayable.HasValue) Then
                objVal = b_interest.InterestReceivablePayable
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestReceivablePayable"), DbType.Decimal, objVal)
            If (b_interest.ToDate.HasValue AndAlso b_interest.ToDate.Value <> DateTime.MinValue) Then
                objVal = b_interest.ToDate
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, objVal)
            If (b_interest.OpeningBalance.HasValue) Then
                objVal = b_interest.OpeningBalance
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, objVal)
            If (b_interest.OpeningInterest.HasValue) Then
                objVal = b_interest.OpeningInterest
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OpeningInterest"), DbType.Decimal, objVal)
            If (b_interest.CurrentInterest.HasValue) Then
                objVal = b_interest.CurrentInterest
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CurrentInterest"), DbType.Decimal, objVal)
            If (b_interest.CreatedBy.HasValue) Then
                objVal = b_interest.CreatedBy
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objVal)
            If (b_interest.CreatedOn.HasValue AndAlso b_interest.CreatedOn.Value <> DateTime.MinValue) Then
                objVal = b_interest.CreatedOn
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objVal)
            If (b_interest.LastModifiedBy.HasValue) Then
                objVal = b_interest.LastModifiedBy
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objVal)
            If (b_interest.LastModifiedOn.HasValue AndAlso b_interest.LastModifiedOn.Value <> DateTime.MinValue) Then
                objVal = b_interest.LastModifiedOn
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objVal)
            If (b_interest.LastInterestChargedOn.HasValue AndAlso b_interest.LastInterestChargedOn.Value <> DateTime.MinValue) Then
                objVal = b_interest.LastInterestChargedOn
            Else
                objVal = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastInterestChargedOn"), DbType.DateTime, objVal)


            'Pk is identity
            Try
                If (transaction Is Nothing) Then
                    InterestId = CInt(db.ExecuteScalar(cmd))
                Else
                    InterestId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally

                If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Updates a record in the b_Interest table.
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest) As Integer
            Dim affectedRows As Integer = Update(b_interest, Nothing, Nothing, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates a record in the b_Interest table.
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        ''' <param name="transaction">The transaction to use.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Update(b_interest, Nothing, transaction, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates a record in the b_Interest table.
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim affectedRows As Integer = Update(b_interest, Nothing, transaction, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates records in the b_Interest table that match the given criteria
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        ''' <param name="criteria">The criteria defining which records to update.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest, ByVal criteria As String) As Integer
            Dim affectedRows As Integer = Update(b_interest, criteria, Nothing, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates records in the b_Interest table that match the given criteria
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        ''' <param name="criteria">The criteria defining which records to update.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim affectedRows As Integer = Update(b_interest, criteria, Nothing, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates records in the b_Interest table that match the given criteria
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        ''' <param name="criteria">The criteria defining which records to update.</param>
        ''' <param name="transaction">The transaction to use.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Update(b_interest, criteria, transaction, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Updates records in the b_Interest table that match the given criteria
        ''' </summary>
        ''' <param name="b_interest">The object to update.</param>
        ''' <param name="criteria">The criteria defining which records to update.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        Public Overloads Shared Function Update(ByVal b_interest As b_Interest, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder
            If (b_interest.AccountId.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If (b_interest.InterestReceivedPaid.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestReceivedPaid = {0}", db.BuildParameterName("InterestReceivedPaid"))
            End If
            If (b_interest.InterestReceivablePayable.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("InterestReceivablePayable = {0}", db.BuildParameterName("InterestReceivablePayable"))
            End If
            If (b_interest.ToDate.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If
            If (b_interest.OpeningBalance.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OpeningBalance = {0}", db.BuildParameterName("OpeningBalance"))
            End If
            If (b_interest.OpeningInterest.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OpeningInterest = {0}", db.BuildParameterName("OpeningInterest"))
            End If
            If (b_interest.CurrentInterest.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CurrentInterest = {0}", db.BuildParameterName("CurrentInterest"))
            End If
            If (b_interest.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (b_interest.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (b_interest.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (b_interest.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If (b_interest.LastInterestChargedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastInterestChargedOn = {0}", db.BuildParameterName("LastInterestChargedOn"))
            End If
            If (sqlCommand.Length = 0) Then
                'nothing to update
                Return 0
            End If
            If (String.IsNullOrEmpty(criteria)) Then
                'update with pk
                sqlCommand.AppendFormat("  where  InterestId = {0}", db.BuildParameterName("InterestId"))
            Else
                'update with given criteria
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand.Insert(0, "update b_Interest set ")

            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            If (b_interest.AccountId.HasValue) Then
                If (b_interest.AccountId.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, b_interest.AccountId)
                End If
            End If
            If (b_interest.InterestReceivedPaid.HasValue) Then
                If (b_interest.InterestReceivedPaid.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestReceivedPaid"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestReceivedPaid"), DbType.Decimal, b_interest.InterestReceivedPaid)
                End If
            End If
            If (b_interest.InterestReceivablePayable.HasValue) Then
                If (b_interest.InterestReceivablePayable.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestReceivablePayable"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestReceivablePayable"), DbType.Decimal, b_interest.InterestReceivablePayable)
                End If
            End If
            If (b_interest.ToDate.HasValue) Then
                If (b_interest.ToDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, b_interest.ToDate)
                End If
            End If
            If (b_interest.OpeningBalance.HasValue) Then
                If (b_interest.OpeningBalance.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, b_interest.OpeningBalance)
                End If
            End If
            If (b_interest.OpeningInterest.HasValue) Then
                If (b_interest.OpeningInterest.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("OpeningInterest"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OpeningInterest"), DbType.Decimal, b_interest.OpeningInterest)
                End If
            End If
            If (b_interest.CurrentInterest.HasValue) Then
                If (b_interest.CurrentInterest.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CurrentInterest"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CurrentInterest"), DbType.Decimal, b_interest.CurrentInterest)
                End If
            End If
            If (b_interest.CreatedBy.HasValue) Then
                If (b_interest.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_interest.CreatedBy)
                End If
            End If
            If (b_interest.CreatedOn.HasValue) Then
                If (b_interest.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_interest.CreatedOn)
                End If
            End If
            If (b_interest.LastModifiedBy.HasValue) Then
                If (b_interest.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_interest.LastModifiedBy)
                End If
            End If
            If (b_interest.LastModifiedOn.HasValue) Then
                If (b_interest.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_interest.LastModifiedOn)
                End If
            End If
            If (b_interest.LastInterestChargedOn.HasValue) Then
                If (b_interest.LastInterestChargedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastInterestChargedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastInterestChargedOn"), DbType.DateTime, b_interest.LastInterestChargedOn)
                End If
            End If
            If (String.IsNullOrEmpty(criteria)) Then
                'update with pk
                db.AddInParameter(cmd, db.BuildParameterName("InterestId"), DbType.Int32, b_interest.InterestId)
            End If
            Try
                Dim affectedRows As Integer
                If (transaction Is Nothing) Then
                    affectedRows = db.ExecuteNonQuery(cmd)
                Else
                    affectedRows = db.ExecuteNonQuery(cmd, transaction)
                End If
                Return affectedRows
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes a record from the b_Interest table by its primary key.
        ''' </summary>
        ''' <param name="b_interest">Object to delete.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_interest As b_Interest) As Integer
            Dim affectedRows As Integer = Delete(b_interest, Nothing, Nothing, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes a record from the b_Interest table by its primary key.
        ''' </summary>
        ''' <param name="b_interest">Object to delete.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(b_interest, Nothing, transaction, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes a record from the b_Interest table by its primary key.
        ''' </summary>
        ''' <param name="b_interest">Object to delete.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_interest As b_Interest, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(b_interest, Nothing, transaction, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes records from the b_Interest table that match the given criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria defining which records to delete.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes records from the b_Interest table that match the given criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria defining which records to delete.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes records from the b_Interest table that match the given criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria defining which records to delete.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes records from the b_Interest table that match the given criteria.
        ''' </summary>
        ''' <param name="b_interest">The object to delete.</param>
        ''' <param name="criteria">The criteria defining which records to delete.</param>
        ''' <param name="transaction">The transaction to use.</param>
        ''' <param name="connectionStringName">The name of the connection string to use.</param>
        ''' <returns>Number of affected records.</returns>
        Public Overloads Shared Function Delete(ByVal b_interest As b_Interest, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from b_Interest")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat(" where InterestId =  {0}", db.BuildParameterName("InterestId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(cmd, db.BuildParameterName("InterestId"), DbType.Int32, b_interest.InterestId)
            End If
            Dim affectedRows As Integer
            Try
                If (transaction Is Nothing) Then
                    affectedRows = db.ExecuteNonQuery(cmd)
                Else
                    affectedRows = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally

                If (transaction Is Nothing AndAlso cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
            Return affectedRows
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Retrieves records from the b_Interest table based on given criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria.</param>
        ''' <param name="connectionStringName">The name of the connection string.</param>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Interest)
            Dim sqlCommand As String = "select * from b_Interest"
            If (Not String.IsNullOrEmpty(criteria)) Then
                sqlCommand += " where " + criteria
            End If

            Dim db As Database = Nothing
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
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
                If (dataReader IsNot Nothing AndAlso Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves records from the b_Interest table.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of b_Interest)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves records from the b_Interest table based on given criteria.
        ''' </summary>
        ''' <param name="criteria">The SQL criteria to retrieve records.</param>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_Interest)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves an instance from the b_Interest table by its primary key.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal interestid As Integer, ByVal connectionStringName As String) As b_Interest
            Dim b_interestList As List(Of b_Interest) = Retrieve(String.Format("InterestId = {0}", interestid), connectionStringName)
            If (b_interestList.Count = 0) Then
                RetrieveByKey = Nothing
            Else
                RetrieveByKey = b_interestList.Item(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves an instance from the b_Interest table by its primary key.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal interestid As Integer) As b_Interest
            RetrieveByKey = RetrieveByKey(interestid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a list from the data in the Datareader.
        ''' </summary>
        ''' <param name="dataReader">The datareader containing the data.</param>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_Interest)
            Dim results As New List(Of b_Interest)
            Dim b_interest As b_Interest
            'read the datareader and populate the list
            While dataReader.Read()
                'create new object
                b_interest = New b_Interest
                'check for null and assign   
                If Not IsDBNull(dataReader("InterestId")) Then b_interest.InterestId = CType(dataReader("InterestId"), Integer)
                If Not IsDBNull(dataReader("AccountId")) Then b_interest.AccountId = CType(dataReader("AccountId"), Integer)
                If Not IsDBNull(dataReader("InterestReceivedPaid")) Then b_interest.InterestReceivedPaid = CType(dataReader("InterestReceivedPaid"), Decimal)
                If Not IsDBNull(dataReader("InterestReceivablePayable")) Then b_interest.InterestReceivablePayable = CType(dataReader("InterestReceivablePayable"), Decimal)
                If Not IsDBNull(dataReader("ToDate")) Then b_interest.ToDate = CType(dataReader("ToDate"), DateTime)
                If Not IsDBNull(dataReader("OpeningBalance")) Then b_interest.OpeningBalance = CType(dataReader("OpeningBalance"), Decimal)
                If Not IsDBNull(dataReader("OpeningInterest")) Then b_interest.OpeningInterest = CType(dataReader("OpeningInterest"), Decimal)
                If Not IsDBNull(dataReader("CurrentInterest")) Then b_interest.CurrentInterest = CType(dataReader("CurrentInterest"), Decimal)
                If Not IsDBNull(dataReader("CreatedBy")) Then b_interest.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                If Not IsDBNull(dataReader("CreatedOn")) Then b_interest.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then b_interest.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then b_interest.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                If Not IsDBNull(dataReader("LastInterestChargedOn")) Then b_interest.LastInterestChargedOn = CType(dataReader("LastInterestChargedOn"), DateTime)
                'add to the list
                results.Add(b_interest)
            End While
            Return results
        End Function

#End Region

#Region "ToList using Reflection Method"

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_Interest)

            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim data As List(Of b_Interest) = New List(Of b_Interest)()
            Dim row As DataRow
            Dim entity As b_Interest = New b_Interest()
            Dim properties() As PropertyInfo = entity.GetType().GetProperties()
            Dim i As Integer = 0

            For i = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)

                entity = New b_Interest()

                For Each prop As PropertyInfo In properties
                    If row(prop.Name) Is DBNull.Value Then
                        prop.SetValue(entity, Nothing, Nothing)
                    Else
                        prop.SetValue(entity, row(prop.Name), Nothing)
                    End If
                Next

                data.Add(entity)

            Next

            entity = Nothing
            properties = Nothing
            Return data

        End Function

#End Region

#Region "ToDataTable using Reflection Method"

        Public Shared Function ToDataTable(ByVal b_interestList As List(Of b_Interest)) As DataTable

            If (b_interestList.Count = 0) Then
                Return Nothing
            End If

            Dim properties() As PropertyInfo = b_interestList(0).[GetType]().GetProperties()

            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0

            Do While (i < properties.Length)
                Dim [property] As PropertyInfo = properties(i)

                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If

                i = i + 1
            Loop

            Dim row As DataRow
            Dim entity As b_Interest
            i = 0

            Do While (i < b_interestList.Count)
                entity = b_interestList(i)
                row = dt.NewRow()

                Dim j As Integer = 0

                Do While (j < properties.Length)
                    Dim [property] As PropertyInfo = properties(j)

                    If ([property].GetValue(entity, Nothing) Is Nothing) Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(entity, Nothing)
                    End If

                    j = j + 1
                Loop

                dt.Rows.Add(row)
                i = i + 1
            Loop

            row = Nothing
            properties = Nothing
            Return dt

        End Function

#End Region


    End Class
End Namespace
