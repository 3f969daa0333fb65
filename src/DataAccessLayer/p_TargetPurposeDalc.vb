Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' This class is designed to handle basic database operations for table 'p_TargetPurpose'.
    ''' </summary>
    Public Class p_TargetPurposeDalc

#Region "Insert Methods"

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table using ConnectionStringName specified in the Config property.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose)
            Dim targetpurposeid As Integer = 0
            Insert(p_targetpurpose, Nothing, String.Empty, targetpurposeid)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table using the specified connection string name.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal connectionStringName As String)
            Dim targetpurposeid As Integer = 0
            Insert(p_targetpurpose, Nothing, connectionStringName, targetpurposeid)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table using ConnectionStringName specified in the Config property.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='TargetPurposeId'>Receives the identity of the new record.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByRef TargetPurposeId As Integer)
            Insert(p_targetpurpose, Nothing, String.Empty, TargetPurposeId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table using the specified connection string name.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <param name='TargetPurposeId'>Receives the identity of the new record.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal connectionStringName As String, ByRef TargetPurposeId As Integer)
            Insert(p_targetpurpose, Nothing, connectionStringName, TargetPurposeId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='TargetPurposeId'>Receives the identity of the new record.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction, ByRef TargetPurposeId As Integer)
            Insert(p_targetpurpose, transaction, String.Empty, TargetPurposeId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table using the specified connection string name.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim targetpurposeid As Integer = 0
            Insert(p_targetpurpose, transaction, connectionStringName, targetpurposeid)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction)
            Dim targetpurposeid As Integer = 0
            Insert(p_targetpurpose, transaction, String.Empty, targetpurposeid)
        End Sub

        ''' <summary>
        ''' This method inserts a record into the 'p_TargetPurpose' table.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <param name='TargetPurposeId'>Receives the identity of the new record.</param>
        ''' <returns>Void</returns>
        Public Shared Sub Insert(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TargetPurposeId As Integer)
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommandWrapper As DbCommand = Nothing
            Dim paramValue As Object
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into p_TargetPurpose(")
            sqlCommand.Append("[TargetMarketId], [CreditPurposeTypeId], [Amount], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("TargetMarketId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreditPurposeTypeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Amount"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")

            sqlCommand.Append(" select scope_identity()")
            dbCommandWrapper = db.GetSqlStringCommand(sqlCommand.ToString())

            If p_targetpurpose.TargetMarketId IsNot Nothing Then
                paramValue = p_targetpurpose.TargetMarketId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("TargetMarketId"), DbType.Int32, paramValue)

            If p_targetpurpose.CreditPurposeTypeId IsNot Nothing Then
                paramValue = p_targetpurpose.CreditPurposeTypeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreditPurposeTypeId"), DbType.Int32, paramValue)

            If p_targetpurpose.Amount IsNot Nothing Then
                paramValue = p_targetpurpose.Amount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

            If p_targetpurpose.Remarks IsNot Nothing Then
                paramValue = p_targetpurpose.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Remarks"), DbType.String, paramValue)

            If p_targetpurpose.Status IsNot Nothing Then
                paramValue = p_targetpurpose.Status
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Status"), DbType.Int32, paramValue)

            If p_targetpurpose.CreatedBy IsNot Nothing Then
                paramValue = p_targetpurpose.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If p_targetpurpose.CreatedOn IsNot Nothing AndAlso p_targetpurpose.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = p_targetpurpose.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If p_targetpurpose.LastModifiedBy IsNot Nothing Then
                paramValue = p_targetpurpose.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If p_targetpurpose.LastModifiedOn IsNot Nothing AndAlso p_targetpurpose.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = p_targetpurpose.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                If transaction Is Nothing Then
                    TargetPurposeId = CInt(db.ExecuteScalar(dbCommandWrapper))
                Else
                    TargetPurposeId = CInt(db.ExecuteScalar(dbCommandWrapper, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' This method updates a record in the 'p_TargetPurpose' table.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose) As Integer
            Return Update(p_targetpurpose, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the 'p_TargetPurpose' table.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction) As Integer
            Return Update(p_targetpurpose, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the 'p_TargetPurpose' table.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_targetpurpose, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates record(s) in the 'p_TargetPurpose' table using the specified criteria.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal criteria As String) As Integer
            Return Update(p_targetpurpose, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates record(s) in the 'p_TargetPurpose' table using the specified criteria and connectionStringName.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_targetpurpose, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates record(s) in the 'p_TargetPurpose' table using the specified criteria.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_targetpurpose, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates record(s) in the 'p_TargetPurpose' table using the specified criteria and connectionStringName.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Update(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommandWrapper As DbCommand = Nothing
            Dim sqlCommand As New StringBuilder
            Dim rowsAffected As Integer = 0
            If p_targetpurpose.TargetMarketId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("TargetMarketId = {0}", db.BuildParameterName("TargetMarketId"))
            End If

            If p_targetpurpose.CreditPurposeTypeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreditPurposeTypeId = {0}", db.BuildParameterName("CreditPurposeTypeId"))
            End If

            If p_targetpurpose.Amount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If

            If p_targetpurpose.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If p_targetpurpose.Status IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            If p_targetpurpose.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If p_targetpurpose.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If p_targetpurpose.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If p_targetpurpose.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  TargetPurposeId = {0}", db.BuildParameterName("TargetPurposeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update p_TargetPurpose set ")

            dbCommandWrapper = db.GetSqlStringCommand(sqlCommand.ToString())

            If p_targetpurpose.TargetMarketId IsNot Nothing Then
                If p_targetpurpose.TargetMarketId = Int32.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("TargetMarketId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("TargetMarketId"), DbType.Int32, p_targetpurpose.TargetMarketId)
                End If
            End If

            If p_targetpurpose.CreditPurposeTypeId IsNot Nothing Then
                If p_targetpurpose.CreditPurposeTypeId = Int32.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreditPurposeTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreditPurposeTypeId"), DbType.Int32, p_targetpurpose.CreditPurposeTypeId)
                End If
            End If

            If p_targetpurpose.Amount IsNot Nothing Then
                If p_targetpurpose.Amount = Decimal.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Amount"), DbType.Decimal, p_targetpurpose.Amount)
                End If
            End If

            If p_targetpurpose.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Remarks"), DbType.String, p_targetpurpose.Remarks)
            End If

            If p_targetpurpose.Status IsNot Nothing Then
                If p_targetpurpose.Status = Int32.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Status"), DbType.Int32, p_targetpurpose.Status)
                End If
            End If

            If p_targetpurpose.CreatedBy IsNot Nothing Then
                If p_targetpurpose.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, p_targetpurpose.CreatedBy)
                End If
            End If

            If p_targetpurpose.CreatedOn IsNot Nothing Then
                If p_targetpurpose.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_targetpurpose.CreatedOn)
                End If
            End If

            If p_targetpurpose.LastModifiedBy IsNot Nothing Then
                If p_targetpurpose.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_targetpurpose.LastModifiedBy)
                End If
            End If

            If p_targetpurpose.LastModifiedOn IsNot Nothing Then
                If p_targetpurpose.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_targetpurpose.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommandWrapper, db.BuildParameterName("TargetPurposeId"), DbType.Int32, p_targetpurpose.TargetPurposeId)
            End If

            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommandWrapper)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommandWrapper, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End Try

            Return rowsAffected
        End Function

#End Region 'Update Methods

#Region "Delete Methods"

        ''' <summary>
        ''' This method deletes a record from the 'p_TargetPurpose' table.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose) As Integer
            Return Delete(p_targetpurpose, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the 'p_TargetPurpose' table.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_targetpurpose, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the 'p_TargetPurpose' table.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_targetpurpose, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes record(s) from the 'p_TargetPurpose' table using the specified criteria.
        ''' </summary>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes record(s) from the 'p_TargetPurpose' table using the specified criteria and connectionStringName.
        ''' </summary>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes record(s) from the 'p_TargetPurpose' table using the specified criteria.
        ''' </summary>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes record(s) from the 'p_TargetPurpose' table using the specified criteria and connectionStringName.
        ''' </summary>
        ''' <param name='p_targetpurpose'>Model that represents a record of 'p_TargetPurpose' table.</param>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='transaction'>The specified Transaction</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>Integer: the number of rows affected</returns>
        Public Shared Function Delete(ByVal p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommandWrapper As DbCommand = Nothing
            Dim sqlCommand As New StringBuilder
            Dim rowsAffected As Integer = 0
            sqlCommand.AppendFormat("delete from p_TargetPurpose")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where TargetPurposeId =  {0}", db.BuildParameterName("TargetPurposeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommandWrapper = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommandWrapper, db.BuildParameterName("TargetPurposeId"), DbType.Int32, p_targetpurpose.TargetPurposeId)
            End If

            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommandWrapper)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommandWrapper, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommandWrapper.Connection IsNot Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
                    dbCommandWrapper.Connection.Close()
                End If
            End Try

            Return rowsAffected
        End Function

#End Region 'Delete Methods

#Region "Select Methods"

        ''' <summary>
        ''' This method selects record(s) from the 'p_TargetPurpose' table using the specified criteria and connectionStringName.
        ''' </summary>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>A collection of 'p_TargetPurpose' Model objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.p_TargetPurpose)
            Dim sqlQuery As String = "select * from p_TargetPurpose"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method selects all records from the 'p_TargetPurpose' table.
        ''' </summary>
        ''' <returns>A collection of 'p_TargetPurpose' Model objects.</returns>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.p_TargetPurpose)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This method selects record(s) from the 'p_TargetPurpose' table using the specified criteria.
        ''' </summary>
        ''' <param name='criteria'>The where clause that selects the records.</param>
        ''' <returns>A collection of 'p_TargetPurpose' Model objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.p_TargetPurpose)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method returns a record from the 'p_TargetPurpose' table using the specified connection string name.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='targetpurposeid'>Specifies the Value from the Database.</param>
        ''' <param name='connectionStringName'>The name of the connection string to use.</param>
        ''' <returns>p_TargetPurpose Object</returns>
        Public Shared Function RetrieveByKey(ByVal targetpurposeid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_TargetPurpose

            Dim p_targetpurposeList As List(Of Pelravia.Bank.Model.p_TargetPurpose) = Retrieve(String.Format("TargetPurposeId = {0}", targetpurposeid), connectionStringName)
            If p_targetpurposeList.Count = 0 Then
                Return Nothing
            End If

            Return p_targetpurposeList(0)
        End Function

        ''' <summary>
        ''' This method returns a record from the 'p_TargetPurpose' table using ConnectionStringName specified in the Config property.
        ''' Note: The table must have a primary key to use this function.
        ''' </summary>
        ''' <param name='targetpurposeid'>Specifies the Value from the Database.</param>
        ''' <returns>p_TargetPurpose Object</returns>
        Public Shared Function RetrieveByKey(ByVal targetpurposeid As Int32) As Pelravia.Bank.Model.p_TargetPurpose

            Return RetrieveByKey(targetpurposeid, String.Empty)
        End Function

        ''' <summary>
        ''' This method builds a list of p_TargetPurpose objects from the specified dataReader.
        ''' </summary>
        ''' <param name='dataReader'>An System.Data.Common.DbDataReader Object.</param>
        ''' <returns>A list of Pelravia.Bank.Model.p_TargetPurpose object.</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.p_TargetPurpose)
            Dim p_targetpurposeList As New List(Of Pelravia.Bank.Model.p_TargetPurpose)
            Dim p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose

            While dataReader.Read()
                p_targetpurpose = New Pelravia.Bank.Model.p_TargetPurpose
                If Not IsDBNull(dataReader("TargetPurposeId")) Then _
                   p_targetpurpose.TargetPurposeId = CInt(dataReader("TargetPurposeId"))

                If Not IsDBNull(dataReader("TargetMarketId")) Then _
                   p_targetpurpose.TargetMarketId = CInt(dataReader("TargetMarketId"))

                If Not IsDBNull(dataReader("CreditPurposeTypeId")) Then _
                   p_targetpurpose.CreditPurposeTypeId = CInt(dataReader("CreditPurposeTypeId"))

                If Not IsDBNull(dataReader("Amount")) Then _
                   p_targetpurpose.Amount = CDec(dataReader("Amount"))

                If Not IsDBNull(dataReader("Remarks")) Then _
                    p_targetpurpose.Remarks = CStr(dataReader("Remarks"))

                If Not IsDBNull(dataReader("Status")) Then _
                   p_targetpurpose.Status = CInt(dataReader("Status"))

                If Not IsDBNull(dataReader("CreatedBy")) Then _
                   p_targetpurpose.CreatedBy = CInt(dataReader("CreatedBy"))

                If Not IsDBNull(dataReader("CreatedOn")) Then _
                   p_targetpurpose.CreatedOn = CDate(dataReader("CreatedOn"))

                If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                   p_targetpurpose.LastModifiedBy = CInt(dataReader("LastModifiedBy"))

                If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                   p_targetpurpose.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                p_targetpurposeList.Add(p_targetpurpose)
            End While

            Return p_targetpurposeList
        End Function

        ''' <summary>
        ''' This method maps the contents of a database table to the values of the Model objects.
        ''' </summary>
        ''' <returns>A collection Model of 'p_TargetPurpose' objects.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.p_TargetPurpose)
            If dt.Rows.Count = 0 Then Return Nothing

            Dim p_targetpurposeList As New List(Of Pelravia.Bank.Model.p_TargetPurpose)
            Dim p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose = New Pelravia.Bank.Model.p_TargetPurpose
            Dim properties As PropertyInfo() = p_targetpurpose.GetType().GetProperties()


            For Each row As DataRow In dt.Rows
                p_targetpurpose = New Pelravia.Bank.Model.p_TargetPurpose
                For Each pi As PropertyInfo In properties
                    If row(pi.Name) Is DBNull.Value Then
                        pi.SetValue(p_targetpurpose, Nothing, Nothing)
                    Else
                        pi.SetValue(p_targetpurpose, row(pi.Name), Nothing)
                    End If
                Next
                p_targetpurposeList.Add(p_targetpurpose)
            Next
            p_targetpurpose = Nothing
            properties = Nothing

            Return p_targetpurposeList
        End Function

        ''' <summary>
        ''' This method maps the contents of a collection of Model objects to a normal database table.
        ''' </summary>
        ''' <returns>A DataTable with values for all Model objects specified in the input.</returns>
        Public Shared Function ToDataTable(ByVal p_targetpurposeList As List(Of Pelravia.Bank.Model.p_TargetPurpose)) As DataTable
            If p_targetpurposeList.Count = 0 Then Return Nothing

            Dim properties As PropertyInfo() = p_targetpurposeList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            Dim row As DataRow
            For Each p As PropertyInfo In properties
                If p.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
            Next

            Dim i As Integer = 0

            While i < p_targetpurposeList.Count
                Dim p_targetpurpose As Pelravia.Bank.Model.p_TargetPurpose = p_targetpurposeList(i)
                row = dt.NewRow()

                For Each p As PropertyInfo In properties
                    If p.GetValue(p_targetpurpose, Nothing) Is Nothing Then
                        row(p.Name) = DBNull.Value
                    Else
                        row(p.Name) = p.GetValue(p_targetpurpose, Nothing)
                    End If
                Next

                dt.Rows.Add(row)
                i += 1
            End While

            row = Nothing
            properties = Nothing

            Return dt
        End Function

#End Region

    End Class

End Namespace
