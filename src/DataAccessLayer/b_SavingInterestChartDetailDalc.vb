Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    Public Class b_SavingInterestChartDetailDalc

        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail)
            Insert(b_savinginterestchartdetail, Nothing, String.Empty, 0)
        End Sub
        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal connectionStringName As String)
            Insert(b_savinginterestchartdetail, Nothing, connectionStringName, 0)
        End Sub
        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="SavingInterestChartDetailId"> The Auto Increment primary key</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByRef SavingInterestChartDetailId As Integer)
            Insert(b_savinginterestchartdetail, Nothing, String.Empty, SavingInterestChartDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        ''' <param name="SavingInterestChartDetailId"> The Auto Increment primary key</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal connectionStringName As String, ByRef SavingInterestChartDetailId As Integer)
            Insert(b_savinginterestchartdetail, Nothing, connectionStringName, SavingInterestChartDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="SavingInterestChartDetailId"> The Auto Increment primary key</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction, ByRef SavingInterestChartDetailId As Integer)
            Insert(b_savinginterestchartdetail, transaction, String.Empty, SavingInterestChartDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(b_savinginterestchartdetail, transaction, connectionStringName, 0)
        End Sub
        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction)
            Insert(b_savinginterestchartdetail, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        ''' <param name="SavingInterestChartDetailId"> The Auto Increment primary key</param>
        Public Shared Sub Insert(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SavingInterestChartDetailId As Integer)

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder

            sqlQuery.Append("insert into b_SavingInterestChartDetail(")
            sqlQuery.Append("[SavingInterestChartId], [AccountCategory], [ExtraInterestRate], [MinimumInterestAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("SavingInterestChartId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountCategory"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ExtraInterestRate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("MinimumInterestAmount"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim bParam As Object
            If b_savinginterestchartdetail.SavingInterestChartId IsNot Nothing Then
                bParam = b_savinginterestchartdetail.SavingInterestChartId
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SavingInterestChartId"), DbType.Int32, bParam)
            If b_savinginterestchartdetail.AccountCategory IsNot Nothing Then
                bParam = b_savinginterestchartdetail.AccountCategory
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountCategory"), DbType.Int32, bParam)
            If b_savinginterestchartdetail.ExtraInterestRate IsNot Nothing Then
                bParam = b_savinginterestchartdetail.ExtraInterestRate
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, bParam)
            If b_savinginterestchartdetail.MinimumInterestAmount IsNot Nothing Then
                bParam = b_savinginterestchartdetail.MinimumInterestAmount
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, bParam)
            If b_savinginterestchartdetail.CreatedBy IsNot Nothing Then
                bParam = b_savinginterestchartdetail.CreatedBy
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, bParam)
            If b_savinginterestchartdetail.CreatedOn IsNot Nothing AndAlso b_savinginterestchartdetail.CreatedOn.Value <> DateTime.MinValue Then
                bParam = b_savinginterestchartdetail.CreatedOn
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, bParam)
            If b_savinginterestchartdetail.LastModifiedBy IsNot Nothing Then
                bParam = b_savinginterestchartdetail.LastModifiedBy
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, bParam)
            If b_savinginterestchartdetail.LastModifiedOn IsNot Nothing AndAlso b_savinginterestchartdetail.LastModifiedOn.Value <> DateTime.MinValue Then
                bParam = b_savinginterestchartdetail.LastModifiedOn
            Else
                bParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, bParam)
            Try
                If transaction Is Nothing Then
                    SavingInterestChartDetailId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    SavingInterestChartDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail) As Integer
            Return Update(b_savinginterestchartdetail, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction) As Integer
            Return Update(b_savinginterestchartdetail, Nothing, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Updates a record in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_savinginterestchartdetail, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a list of records in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="criteria">Conditions on which records will be updated</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal criteria As String) As Integer
            Return Update(b_savinginterestchartdetail, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a list of records in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="criteria">Conditions on which records will be updated</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_savinginterestchartdetail, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a list of records in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="criteria">Conditions on which records will be updated</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_savinginterestchartdetail, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a list of records in the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="criteria">Conditions on which records will be updated</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Update(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlQuery As New StringBuilder

            If b_savinginterestchartdetail.SavingInterestChartId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("SavingInterestChartId = {0}", db.BuildParameterName("SavingInterestChartId"))
            End If
            If b_savinginterestchartdetail.AccountCategory IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("AccountCategory = {0}", db.BuildParameterName("AccountCategory"))
            End If
            If b_savinginterestchartdetail.ExtraInterestRate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("ExtraInterestRate = {0}", db.BuildParameterName("ExtraInterestRate"))
            End If
            If b_savinginterestchartdetail.MinimumInterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("MinimumInterestAmount = {0}", db.BuildParameterName("MinimumInterestAmount"))
            End If
            If b_savinginterestchartdetail.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If b_savinginterestchartdetail.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_savinginterestchartdetail.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If b_savinginterestchartdetail.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  SavingInterestChartDetailId = {0}", db.BuildParameterName("SavingInterestChartDetailId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlQuery.Insert(0, "update b_SavingInterestChartDetail set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If b_savinginterestchartdetail.SavingInterestChartId IsNot Nothing Then
                If b_savinginterestchartdetail.SavingInterestChartId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SavingInterestChartId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SavingInterestChartId"), DbType.Int32, b_savinginterestchartdetail.SavingInterestChartId)
                End If
            End If
            If b_savinginterestchartdetail.AccountCategory IsNot Nothing Then
                If b_savinginterestchartdetail.AccountCategory = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountCategory"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountCategory"), DbType.Int32, b_savinginterestchartdetail.AccountCategory)
                End If
            End If
            If b_savinginterestchartdetail.ExtraInterestRate IsNot Nothing Then
                If b_savinginterestchartdetail.ExtraInterestRate = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, b_savinginterestchartdetail.ExtraInterestRate)
                End If
            End If
            If b_savinginterestchartdetail.MinimumInterestAmount IsNot Nothing Then
                If b_savinginterestchartdetail.MinimumInterestAmount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, b_savinginterestchartdetail.MinimumInterestAmount)
                End If
            End If
            If b_savinginterestchartdetail.CreatedBy IsNot Nothing Then
                If b_savinginterestchartdetail.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_savinginterestchartdetail.CreatedBy)
                End If
            End If
            If b_savinginterestchartdetail.CreatedOn IsNot Nothing Then
                If b_savinginterestchartdetail.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_savinginterestchartdetail.CreatedOn)
                End If
            End If
            If b_savinginterestchartdetail.LastModifiedBy IsNot Nothing Then
                If b_savinginterestchartdetail.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_savinginterestchartdetail.LastModifiedBy)
                End If
            End If
            If b_savinginterestchartdetail.LastModifiedOn IsNot Nothing Then
                If b_savinginterestchartdetail.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_savinginterestchartdetail.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SavingInterestChartDetailId"), DbType.Int32, b_savinginterestchartdetail.SavingInterestChartDetailId)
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
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes a record from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Delete(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail) As Integer
            Return Delete(b_savinginterestchartdetail, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param> 
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Delete(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_savinginterestchartdetail, Nothing, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Deletes a record from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param> 
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Delete(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_savinginterestchartdetail, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a list of records from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="criteria">Conditions on which records will be deleted</param>
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a list of records from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="criteria">Conditions on which records will be deleted</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param> 
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a list of records from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="b_savinginterestchartdetail">Entitybehaviour class of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"></see>.</param>
        ''' <param name="criteria">Conditions on which records will be deleted</param>
        ''' <param name="transaction">Transaction type <see cref="DbTransaction"></see> object.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param>  
        ''' <returns>A <see cref="System.Int32"/> instance containing the number of rows updated.</returns>
        Public Shared Function Delete(ByVal b_savinginterestchartdetail As Pelravia.Bank.Model.b_SavingInterestChartDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from b_SavingInterestChartDetail")

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where SavingInterestChartDetailId =  {0}", db.BuildParameterName("SavingInterestChartDetailId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SavingInterestChartDetailId"), DbType.Int32, b_savinginterestchartdetail.SavingInterestChartDetailId)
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
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves a record from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="criteria">Conditions on which records will be retrieved</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param> 
        ''' <returns>List of object of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail">.</see></returns>

        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("select * from b_SavingInterestChartDetail")
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery.ToString()), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a record from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="criteria">Conditions on which records will be retrieved</param>
        ''' <returns>List of object of type <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail">.</see></returns>

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves record from the b_SavingInterestChartDetail table.
        ''' </summary>
        ''' <param name="savinginterestchartdetailid">The primary key of the record to retrieve.</param>
        ''' <param name="connectionStringName">Name of the connection string in config file.</param> 
        ''' <returns>A <see cref="Pelravia.Bank.Model.b_SavingInterestChartDetail"/> instance containing the records retrieved else returns null.</returns>
        Public Shared Function RetrieveByKey(ByVal savinginterestchartdetailid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_SavingInterestChartDetail
            Dim list__1 As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail) = Retrieve(String.Format("SavingInterestChartDetailId = {0}", savinginterestchartdetailid), connectionStringName)
            If list__1.Count = 0 Then
                Return Nothing
            End If
            ' return first element
            Return list__1(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal savinginterestchartdetailid As Integer) As Pelravia.Bank.Model.b_SavingInterestChartDetail
            Return RetrieveByKey(savinginterestchartdetailid, String.Empty)
        End Function

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            Dim assemblyObject As Pelravia.Bank.Model.b_SavingInterestChartDetail
            Dim b_savinginterestchartdetailList As New List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            While dataReader.Read()
                assemblyObject = New Pelravia.Bank.Model.b_SavingInterestChartDetail()
                If (IsDBNull(dataReader("SavingInterestChartDetailId")) = False) Then
                    assemblyObject.SavingInterestChartDetailId = CType(dataReader("SavingInterestChartDetailId"), Integer)
                End If
                If (IsDBNull(dataReader("SavingInterestChartId")) = False) Then
                    assemblyObject.SavingInterestChartId = CType(dataReader("SavingInterestChartId"), Integer)
                End If
                If (IsDBNull(dataReader("AccountCategory")) = False) Then
                    assemblyObject.AccountCategory = CType(dataReader("AccountCategory"), Integer)
                End If
                If (IsDBNull(dataReader("ExtraInterestRate")) = False) Then
                    assemblyObject.ExtraInterestRate = CType(dataReader("ExtraInterestRate"), Decimal)
                End If
                If (IsDBNull(dataReader("MinimumInterestAmount")) = False) Then
                    assemblyObject.MinimumInterestAmount = CType(dataReader("MinimumInterestAmount"), Decimal)
                End If
                If (IsDBNull(dataReader("CreatedBy")) = False) Then
                    assemblyObject.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If (IsDBNull(dataReader("CreatedOn")) = False) Then
                    assemblyObject.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If (IsDBNull(dataReader("LastModifiedBy")) = False) Then
                    assemblyObject.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If (IsDBNull(dataReader("LastModifiedOn")) = False) Then
                    assemblyObject.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                b_savinginterestchartdetailList.Add(assemblyObject)
            End While
            Return b_savinginterestchartdetailList
        End Function

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim b_savinginterestchartdetailList As New List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)
            Dim assemblyObject As New Pelravia.Bank.Model.b_SavingInterestChartDetail()
            Dim rowProperties As System.Reflection.PropertyInfo() = assemblyObject.[GetType]().GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                assemblyObject = New Pelravia.Bank.Model.b_SavingInterestChartDetail()

                For Each myProperty As System.Reflection.PropertyInfo In rowProperties
                    If dr(myProperty.Name) Is DBNull.Value Then
                        myProperty.SetValue(assemblyObject, Nothing, Nothing)
                    Else
                        myProperty.SetValue(assemblyObject, dr(myProperty.Name), Nothing)
                    End If
                Next

                b_savinginterestchartdetailList.Add(assemblyObject)
            Next
            assemblyObject = Nothing
            rowProperties = Nothing
            Return b_savinginterestchartdetailList
        End Function

        Public Shared Function ToDataTable(ByVal b_savinginterestchartdetailList As List(Of Pelravia.Bank.Model.b_SavingInterestChartDetail)) As DataTable
            If (b_savinginterestchartdetailList.Count = 0) Then
                Return Nothing
            End If

            Dim rowProperties As System.Reflection.PropertyInfo() = b_savinginterestchartdetailList(0).[GetType]().GetProperties()

            Dim dataTable As New DataTable()
            Dim i As Integer = 0
            While i < rowProperties.Length
                Dim rowProperty As System.Reflection.PropertyInfo = rowProperties(i)
                If rowProperty.PropertyType.IsGenericType Then
                    dataTable.Columns.Add(New DataColumn(rowProperty.Name, Type.[GetType](rowProperty.PropertyType.ToString().Substring(rowProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable.Columns.Add(New DataColumn(rowProperty.Name, rowProperty.PropertyType))
                End If
                i += 1
            End While

            Dim assemblyObject As Pelravia.Bank.Model.b_SavingInterestChartDetail
            Dim dr As DataRow
            For index As Integer = 0 To b_savinginterestchartdetailList.Count - 1
                assemblyObject = b_savinginterestchartdetailList(index)
                dr = dataTable.NewRow()

                For Each myProperty As System.Reflection.PropertyInfo In rowProperties
                    If myProperty.GetValue(assemblyObject, Nothing) Is Nothing Then
                        dr(myProperty.Name) = DBNull.Value
                    Else
                        dr(myProperty.Name) = myProperty.GetValue(assemblyObject, Nothing)
                    End If
                Next
                dataTable.Rows.Add(dr)
            Next
            dr = Nothing
            rowProperties = Nothing
            Return dataTable
        End Function


    End Class
End Namespace
