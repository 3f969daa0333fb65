#Region "Namespace Reference"
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.Common
Imports System.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Data access class for table : x_ChequeBookDetails
	''' </summary>    
	Public Class x_ChequeBookDetailsDalc

#Region "Insert Overloads"

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>    
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails)
            Dim ChequeBookDetailId As Integer = 0
            Insert(x_chequebookdetails, Nothing, String.Empty, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="connectionStringName">Connection string name.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal connectionStringName As String)
            Dim ChequeBookDetailId As Integer = 0
            Insert(x_chequebookdetails, Nothing, connectionStringName, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>    
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="ChequeBookDetailId">Auto Increment id has been returned.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByRef ChequeBookDetailId As Integer)
            Insert(x_chequebookdetails, Nothing, String.Empty, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <param name="ChequeBookDetailId">Auto Increment id has been returned.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal connectionStringName As String, ByRef ChequeBookDetailId As Integer)
            Insert(x_chequebookdetails, Nothing, connectionStringName, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="ChequeBookDetailId">Auto Increment id has been returned.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction, ByRef ChequeBookDetailId As Integer)
            Insert(x_chequebookdetails, transaction, String.Empty, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ChequeBookDetailId As Integer = 0
            Insert(x_chequebookdetails, transaction, connectionStringName, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction)
            Dim ChequeBookDetailId As Integer = 0
            Insert(x_chequebookdetails, transaction, String.Empty, ChequeBookDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being inserted.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name.</param>     
        ''' <param name="ChequeBookDetailId">Auto Increment id has been returned.</param>
        Public Shared Sub Insert(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChequeBookDetailId As Integer)
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlComm As New StringBuilder()

            sqlComm.Append("insert into x_ChequeBookDetails(")
            sqlComm.Append("[ChequeBookId], [ChequeNumber], [TransactionDate], [ChequeDate], [ChequeAmount], [ChequeStatus], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsPrinting]")
            sqlComm.Append(") values( ")
            sqlComm.AppendFormat("{0}", db.BuildParameterName("ChequeBookId"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("ChequeNumber"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("ChequeDate"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("ChequeAmount"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("ChequeStatus"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlComm.AppendFormat(",{0}", db.BuildParameterName("IsPrinting"))
            sqlComm.Append(")")

            sqlComm.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sqlComm.ToString())
            Dim o As Object
            If (x_chequebookdetails.ChequeBookId.HasValue) Then
                o = x_chequebookdetails.ChequeBookId
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ChequeBookId"), DbType.Int32, o)
            If (x_chequebookdetails.ChequeNumber.HasValue) Then
                o = x_chequebookdetails.ChequeNumber
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ChequeNumber"), DbType.Int32, o)
            If (x_chequebookdetails.TransactionDate.HasValue AndAlso x_chequebookdetails.TransactionDate.Value <> DateTime.MinValue) Then
                o = x_chequebookdetails.TransactionDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, o)
            If (x_chequebookdetails.ChequeDate.HasValue AndAlso x_chequebookdetails.ChequeDate.Value <> DateTime.MinValue) Then
                o = x_chequebookdetails.ChequeDate
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ChequeDate"), DbType.DateTime, o)
            If (x_chequebookdetails.ChequeAmount.HasValue) Then
                o = x_chequebookdetails.ChequeAmount
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ChequeAmount"), DbType.Decimal, o)
            If (x_chequebookdetails.ChequeStatus.HasValue) Then
                o = x_chequebookdetails.ChequeStatus
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ChequeStatus"), DbType.Int32, o)
            If (x_chequebookdetails.EnteredBy.HasValue) Then
                o = x_chequebookdetails.EnteredBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, o)
            If (x_chequebookdetails.PassedBy.HasValue) Then
                o = x_chequebookdetails.PassedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, o)
            If (x_chequebookdetails.CreatedBy.HasValue) Then
                o = x_chequebookdetails.CreatedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)
            If (x_chequebookdetails.CreatedOn.HasValue AndAlso x_chequebookdetails.CreatedOn.Value <> DateTime.MinValue) Then
                o = x_chequebookdetails.CreatedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)
            If (x_chequebookdetails.LastModifiedBy.HasValue) Then
                o = x_chequebookdetails.LastModifiedBy
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)
            If (x_chequebookdetails.LastModifiedOn.HasValue AndAlso x_chequebookdetails.LastModifiedOn.Value <> DateTime.MinValue) Then
                o = x_chequebookdetails.LastModifiedOn
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)
            If (x_chequebookdetails.IsPrinting.HasValue) Then
                o = x_chequebookdetails.IsPrinting
            Else
                o = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsPrinting"), DbType.Boolean, o)
            Try
                If transaction Is Nothing Then
                    ChequeBookDetailId = CInt(db.ExecuteScalar(cmd))
                Else
                    ChequeBookDetailId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Overloads"

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails) As Integer
            Dim result As Integer = Update(x_chequebookdetails, Nothing, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        ''' <param name="transaction">Valid transaction object.</param>        
        ''' <returns>Number of effected records.</returns>
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Update(x_chequebookdetails, Nothing, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        ''' <param name="transaction">Valid transaction object.</param>     
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>Number of effected records.</returns>
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(x_chequebookdetails, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        ''' <param name="criteria">Custom WHERE condition to update. Do not write WHERE clause in your criteria. </param>        
        ''' <returns>Number of effected records.</returns> 
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal criteria As String) As Integer
            Dim result As Integer = Update(x_chequebookdetails, criteria, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        ''' <param name="criteria">Custom WHERE condition to update. Do not write WHERE clause in your criteria. </param>     
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>Number of effected records.</returns> 
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Update(x_chequebookdetails, criteria, Nothing, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        ''' <param name="criteria">Custom WHERE condition to update. Do not write WHERE clause in your criteria. </param> 
        ''' <param name="transaction">Valid transaction object.</param>       
        ''' <returns>Number of effected records.</returns>
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Update(x_chequebookdetails, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object being updated.</param>
        ''' <param name="criteria">Custom WHERE condition to update. Do not write WHERE clause in your criteria. </param> 
        ''' <param name="transaction">Valid transaction object.</param>     
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>Number of effected records.</returns>
        Public Shared Function Update(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlComm As New StringBuilder()

            If (x_chequebookdetails.ChequeBookId.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("ChequeBookId = {0}", db.BuildParameterName("ChequeBookId"))
            End If
            If (x_chequebookdetails.ChequeNumber.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("ChequeNumber = {0}", db.BuildParameterName("ChequeNumber"))
            End If
            If (x_chequebookdetails.TransactionDate.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If (x_chequebookdetails.ChequeDate.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("ChequeDate = {0}", db.BuildParameterName("ChequeDate"))
            End If
            If (x_chequebookdetails.ChequeAmount.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("ChequeAmount = {0}", db.BuildParameterName("ChequeAmount"))
            End If
            If (x_chequebookdetails.ChequeStatus.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("ChequeStatus = {0}", db.BuildParameterName("ChequeStatus"))
            End If
            If (x_chequebookdetails.EnteredBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If (x_chequebookdetails.PassedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            If (x_chequebookdetails.CreatedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (x_chequebookdetails.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (x_chequebookdetails.LastModifiedBy.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (x_chequebookdetails.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If (x_chequebookdetails.IsPrinting.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlComm.ToString())) Then
                    sqlComm.Append(", ")
                End If
                sqlComm.AppendFormat("IsPrinting = {0}", db.BuildParameterName("IsPrinting"))
            End If
            If sqlComm.Length = 0 Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                sqlComm.AppendFormat("  where  ChequeBookDetailId = {0}", db.BuildParameterName("ChequeBookDetailId"))
            Else
                sqlComm.AppendFormat(" where {0}", criteria)
            End If
            sqlComm.Insert(0, "update x_ChequeBookDetails set ")


            cmd = db.GetSqlStringCommand(sqlComm.ToString())


            If (x_chequebookdetails.ChequeBookId.HasValue) Then
                If (x_chequebookdetails.ChequeBookId.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeBookId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeBookId"), DbType.Int32, x_chequebookdetails.ChequeBookId)
                End If
            End If
            If (x_chequebookdetails.ChequeNumber.HasValue) Then
                If (x_chequebookdetails.ChequeNumber.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeNumber"), DbType.Int32, x_chequebookdetails.ChequeNumber)
                End If
            End If
            If (x_chequebookdetails.TransactionDate.HasValue) Then
                If (x_chequebookdetails.TransactionDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_chequebookdetails.TransactionDate)
                End If
            End If
            If (x_chequebookdetails.ChequeDate.HasValue) Then
                If (x_chequebookdetails.ChequeDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeDate"), DbType.DateTime, x_chequebookdetails.ChequeDate)
                End If
            End If
            If (x_chequebookdetails.ChequeAmount.HasValue) Then
                If (x_chequebookdetails.ChequeAmount.Value = Decimal.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeAmount"), DbType.Decimal, x_chequebookdetails.ChequeAmount)
                End If
            End If
            If (x_chequebookdetails.ChequeStatus.HasValue) Then
                If (x_chequebookdetails.ChequeStatus.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeStatus"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ChequeStatus"), DbType.Int32, x_chequebookdetails.ChequeStatus)
                End If
            End If
            If (x_chequebookdetails.EnteredBy.HasValue) Then
                If (x_chequebookdetails.EnteredBy.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, x_chequebookdetails.EnteredBy)
                End If
            End If
            If (x_chequebookdetails.PassedBy.HasValue) Then
                If (x_chequebookdetails.PassedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, x_chequebookdetails.PassedBy)
                End If
            End If
            If (x_chequebookdetails.CreatedBy.HasValue) Then
                If (x_chequebookdetails.CreatedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_chequebookdetails.CreatedBy)
                End If
            End If
            If (x_chequebookdetails.CreatedOn.HasValue) Then
                If (x_chequebookdetails.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chequebookdetails.CreatedOn)
                End If
            End If
            If (x_chequebookdetails.LastModifiedBy.HasValue) Then
                If (x_chequebookdetails.LastModifiedBy.Value = Integer.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chequebookdetails.LastModifiedBy)
                End If
            End If
            If (x_chequebookdetails.LastModifiedOn.HasValue) Then
                If (x_chequebookdetails.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chequebookdetails.LastModifiedOn)
                End If
            End If
            If (x_chequebookdetails.IsPrinting.HasValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("IsPrinting"), DbType.Boolean, x_chequebookdetails.IsPrinting)
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, x_chequebookdetails.ChequeBookDetailId)
            End If
            Dim result As Integer
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function

#End Region

#Region "Delete Overloads"

        ''' <summary>
        ''' Deletes a record from the x_ChequeBookDetails table. 
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object to delete.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal x_chequebookdetails As x_ChequeBookDetails) As Integer
            Dim result As Integer = Delete(x_chequebookdetails, Nothing, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Deletes a record from the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object to delete.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Delete(x_chequebookdetails, Nothing, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Deletes a record from the x_ChequeBookDetails table.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object to delete.</param>
        ''' <param name="transaction">A valid transaction object.</param>        
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(x_chequebookdetails, Nothing, transaction, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary>
        ''' <param name="criteria">Custom WHERE condition to delete. Do not write WHERE clause in your criteria. </param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary>
        ''' <param name="criteria">Custom WHERE condition to delete. Do not write WHERE clause in your criteria.</param>        
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary>
        ''' <param name="criteria">Custom WHERE condition to delete. Do not write WHERE clause in your criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary>
        ''' <param name="x_chequebookdetails">x_ChequeBookDetails object to delete.</param>
        ''' <param name="criteria">Custom WHERE condition to delete. Do not write WHERE clause in your criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>        
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>Number of affected records.</returns>
        Public Shared Function Delete(ByVal x_chequebookdetails As x_ChequeBookDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlComm As New StringBuilder()
            sqlComm.AppendFormat("delete from x_ChequeBookDetails")

            If String.IsNullOrEmpty(criteria) Then
                sqlComm.AppendFormat(" where ChequeBookDetailId =  {0}", db.BuildParameterName("ChequeBookDetailId"))
            Else
                sqlComm.AppendFormat(" where {0}", criteria)
            End If


            cmd = db.GetSqlStringCommand(sqlComm.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("ChequeBookDetailId"), DbType.Int32, x_chequebookdetails.ChequeBookDetailId)
            End If
            Dim result As Integer
            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
            Return result
        End Function

#End Region

#Region "Select Overloads"

        ''' <summary>
        ''' Retrieves records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary> 
        ''' <param name="criteria">Custom WHERE condition to find. Do not write WHERE clause in your criteria.</param>
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>A list of x_ChequeBookDetails objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChequeBookDetails)
            Dim sqlQuery As String = "select * from x_ChequeBookDetails"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery = sqlQuery & " where " & criteria
            End If
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves all records from the x_ChequeBookDetails table.
        ''' </summary> 
        ''' <returns>A list of x_ChequeBookDetails objects.</returns>
        Public Shared Function Retrieve() As List(Of x_ChequeBookDetails)
            Dim result As List(Of x_ChequeBookDetails) = Retrieve(String.Empty, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Retrieves records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary> 
        ''' <param name="criteria">Custom WHERE condition to find. Do not write WHERE clause in your criteria.</param>
        ''' <returns>A list of x_ChequeBookDetails objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChequeBookDetails)
            Dim result As List(Of x_ChequeBookDetails) = Retrieve(criteria, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Retrieves records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary> 
        ''' <param name="chequebookdetailid">Primary key value of the record to find.</param>
        ''' <param name="connectionStringName">Connection string name.</param>
        ''' <returns>A valid x_ChequeBookDetails object if found, otherwise null.</returns>
        Public Shared Function RetrieveByKey(ByVal chequebookdetailid As Integer, ByVal connectionStringName As String) As x_ChequeBookDetails
            Dim items As List(Of x_ChequeBookDetails) = Retrieve(String.Format("ChequeBookDetailId = {0}", chequebookdetailid), connectionStringName)
            If items.Count = 0 Then
                Return Nothing
            Else
                Return items(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves records from the x_ChequeBookDetails table that matches the given criteria.
        ''' </summary> 
        ''' <param name="chequebookdetailid">Primary key value of the record to find.</param>
        ''' <returns>A valid x_ChequeBookDetails object if found, otherwise null.</returns>
        Public Shared Function RetrieveByKey(ByVal chequebookdetailid As Integer) As x_ChequeBookDetails
            Dim result As x_ChequeBookDetails = RetrieveByKey(chequebookdetailid, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Retrieves records from the x_ChequeBookDetails table with a data reader. 
        ''' </summary>
        ''' <param name="dataReader">IDataReader to read from.</param>
        ''' <returns>A list of x_ChequeBookDetails objects.</returns>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_ChequeBookDetails)
            Dim results As List(Of x_ChequeBookDetails) = New List(Of x_ChequeBookDetails)()
            While dataReader.Read()
                Dim x_chequebookdetails As x_ChequeBookDetails = New x_ChequeBookDetails()

                If (Not IsDBNull(dataReader("ChequeBookDetailId"))) Then
                    x_chequebookdetails.ChequeBookDetailId = CInt(dataReader("ChequeBookDetailId"))
                End If
                If (Not IsDBNull(dataReader("ChequeBookId"))) Then
                    x_chequebookdetails.ChequeBookId = CInt(dataReader("ChequeBookId"))
                End If
                If (Not IsDBNull(dataReader("ChequeNumber"))) Then
                    x_chequebookdetails.ChequeNumber = CInt(dataReader("ChequeNumber"))
                End If
                If (Not IsDBNull(dataReader("TransactionDate"))) Then
                    x_chequebookdetails.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If (Not IsDBNull(dataReader("ChequeDate"))) Then
                    x_chequebookdetails.ChequeDate = CDate(dataReader("ChequeDate"))
                End If
                If (Not IsDBNull(dataReader("ChequeAmount"))) Then
                    x_chequebookdetails.ChequeAmount = CDec(dataReader("ChequeAmount"))
                End If
                If (Not IsDBNull(dataReader("ChequeStatus"))) Then
                    x_chequebookdetails.ChequeStatus = CInt(dataReader("ChequeStatus"))
                End If
                If (Not IsDBNull(dataReader("EnteredBy"))) Then
                    x_chequebookdetails.EnteredBy = CInt(dataReader("EnteredBy"))
                End If
                If (Not IsDBNull(dataReader("PassedBy"))) Then
                    x_chequebookdetails.PassedBy = CInt(dataReader("PassedBy"))
                End If
                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    x_chequebookdetails.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    x_chequebookdetails.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    x_chequebookdetails.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    x_chequebookdetails.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If (Not IsDBNull(dataReader("IsPrinting"))) Then
                    x_chequebookdetails.IsPrinting = CBool(dataReader("IsPrinting"))
                End If

                results.Add(x_chequebookdetails)
            End While
            Return results
        End Function

        ''' <summary>
        ''' Builds a list of x_ChequeBookDetails objects from a DataTable.
        ''' </summary> 
        ''' <param name="dt">DataTable object to build a list of x_ChequeBookDetails object. </param>
        ''' <returns> A list of x_ChequeBookDetails objects. </returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChequeBookDetails)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim x_chequebookdetailsList As New List(Of x_ChequeBookDetails)
                Dim x_chequebookdetails As New x_ChequeBookDetails
                Dim row As DataRow
                Dim properties() As System.Reflection.PropertyInfo = x_chequebookdetails.GetType.GetProperties()
                For count As Integer = 0 To dt.Rows.Count - 1
                    row = dt.Rows(count)
                    x_chequebookdetails = New x_ChequeBookDetails
                    For Each objPI As System.Reflection.PropertyInfo In properties
                        If (row(objPI.Name) Is DBNull.Value) Then
                            objPI.SetValue(x_chequebookdetails, Nothing, Nothing)
                        Else
                            objPI.SetValue(x_chequebookdetails, row(objPI.Name), Nothing)
                        End If
                    Next
                    x_chequebookdetailsList.Add(x_chequebookdetails)
                Next
                x_chequebookdetails = Nothing
                properties = Nothing
                Return x_chequebookdetailsList
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable from a list of x_ChequeBookDetails objects.
        ''' </summary> 
        ''' <param name="x_chequebookdetailsList">List of x_ChequeBookDetails object to build a DataTable. </param>
        ''' <returns> A DataTable holding the x_ChequeBookDetails objects. </returns>
        Public Shared Function ToDataTable(ByVal x_chequebookdetailsList As List(Of x_ChequeBookDetails)) As DataTable
            If x_chequebookdetailsList.Count = 0 Then
                Return Nothing
            Else
                Dim properties() As System.Reflection.PropertyInfo = x_chequebookdetailsList(0).GetType.GetProperties()
                Dim dataTable As New DataTable
                Dim count As Integer
                For count = 0 To properties.Length - 1
                    Dim objPropertyInfo As System.Reflection.PropertyInfo = properties(count)
                    If (objPropertyInfo.PropertyType.IsGenericType) Then
                        dataTable.Columns.Add(New DataColumn(objPropertyInfo.Name, Type.GetType(objPropertyInfo.PropertyType.ToString.Substring(objPropertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dataTable.Columns.Add(New DataColumn(objPropertyInfo.Name, objPropertyInfo.PropertyType))
                    End If
                Next
                Dim row As DataRow
                count = 0
                While count < x_chequebookdetailsList.Count
                    Dim x_chequebookdetails As x_ChequeBookDetails = x_chequebookdetailsList(count)
                    row = dataTable.NewRow
                    For Each objPI As System.Reflection.PropertyInfo In properties
                        If objPI.GetValue(x_chequebookdetails, Nothing) Is Nothing Then
                            row(objPI.Name) = DBNull.Value
                        Else
                            row(objPI.Name) = objPI.GetValue(x_chequebookdetails, Nothing)
                        End If
                    Next
                    dataTable.Rows.Add(row)
                    count += 1
                End While
                row = Nothing
                properties = Nothing
                Return dataTable
            End If
        End Function
#End Region

    End Class
End Namespace
