Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
 
Imports Pelravia.Bank.Model
 

Namespace DataAccessLayer

    ''' <summary>
	''' This class is designed to handle all that functionality related to database 
	''' </summary> 
    Public Class p_LoanDocumentRateDalc

#Region "Insert"
        ''' <summary>
        ''' Creates a new record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns></returns> 
        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate)
            Dim LoanDocumentRateId As Integer = 0
            Insert(p_loandocumentrate, Nothing, String.Empty, LoanDocumentRateId)
        End Sub

        ''' <summary>
        ''' Creates a new record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate"></param>
        ''' <param name="connectionStringName">The connection sring name. See also <seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param> 
        ''' <remarks></remarks>
        ''' <returns></returns> 
        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal connectionStringName As String)
            Dim LoanDocumentRateId As Integer = 0
            Insert(p_loandocumentrate, Nothing, connectionStringName, LoanDocumentRateId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByRef LoanDocumentRateId As Integer)
            Insert(p_loandocumentrate, Nothing, String.Empty, LoanDocumentRateId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal connectionStringName As String, ByRef LoanDocumentRateId As Integer)
            Insert(p_loandocumentrate, Nothing, connectionStringName, LoanDocumentRateId)
        End Sub
        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction, ByRef LoanDocumentRateId As Integer)
            Insert(p_loandocumentrate, transaction, String.Empty, LoanDocumentRateId)
        End Sub

        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LoanDocumentRateId As Integer = 0
            Insert(p_loandocumentrate, transaction, connectionStringName, LoanDocumentRateId)
        End Sub

        ''' <summary>
        ''' Creates a new record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate"></param> 
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <remarks></remarks>
        ''' <returns></returns>
        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction)
            Dim LoanDocumentRateId As Integer = 0
            Insert(p_loandocumentrate, transaction, String.Empty, LoanDocumentRateId)
        End Sub

        ''' <summary>
        ''' Creates a new record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate"></param> 
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <param name="connectionStringName">The connection sring name. See also <seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param> 
        ''' <remarks></remarks>
        ''' <returns></returns>
        Public Shared Sub Insert(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanDocumentRateId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As New StringBuilder
            sql.Append("insert into p_LoanDocumentRate(")

            sql.Append("[LoanDocumentId], [CommitteeId], [Rate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            sql.Append(") values( ")
            sql.AppendFormat("{0}", db.BuildParameterName("LoanDocumentId"))
            sql.AppendFormat(",{0}", db.BuildParameterName("CommitteeId"))
            sql.AppendFormat(",{0}", db.BuildParameterName("Rate"))
            sql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sql.Append(")")
            sql.Append(" select scope_identity()")

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
            Dim val As Object


            If p_loandocumentrate.LoanDocumentId IsNot Nothing Then
                val = p_loandocumentrate.LoanDocumentId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanDocumentId"), DbType.Int32, val)
            If p_loandocumentrate.CommitteeId IsNot Nothing Then
                val = p_loandocumentrate.CommitteeId
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, val)
            If p_loandocumentrate.Rate IsNot Nothing Then
                val = p_loandocumentrate.Rate
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Rate"), DbType.Int32, val)
            If p_loandocumentrate.Remarks IsNot Nothing Then
                val = p_loandocumentrate.Remarks
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, val)
            If p_loandocumentrate.CreatedBy IsNot Nothing Then
                val = p_loandocumentrate.CreatedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
            If p_loandocumentrate.CreatedOn IsNot Nothing AndAlso p_loandocumentrate.CreatedOn.Value <> DateTime.MinValue Then
                val = p_loandocumentrate.CreatedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
            If p_loandocumentrate.LastModifiedBy IsNot Nothing Then
                val = p_loandocumentrate.LastModifiedBy
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
            If p_loandocumentrate.LastModifiedOn IsNot Nothing AndAlso p_loandocumentrate.LastModifiedOn.Value <> DateTime.MinValue Then
                val = p_loandocumentrate.LastModifiedOn
            Else
                val = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

            Try
                If transaction Is Nothing Then
                    LoanDocumentRateId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    LoanDocumentRateId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
                End If
            End Try
        End Sub

#End Region

#Region "Update"
        ''' <summary>
        ''' Updates a record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param> 
        ''' <remarks></remarks>
        ''' <returns></returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate) As Integer
            Dim returnValue As Integer = Update(p_loandocumentrate, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param> 
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <remarks></remarks>
        ''' <returns></returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Update(p_loandocumentrate, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param> 
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <param name="connectionStringName">The connection sring name. See also <seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <remarks></remarks>
        ''' <returns></returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Update(p_loandocumentrate, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates records in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="criteria">Refine the update. Do not include 'Where'.</param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal criteria As String) As Integer
            Dim returnValue As Integer = Update(p_loandocumentrate, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates records in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="criteria">Refine the update. Do not include 'Where'.</param>
        ''' <param name="connectionStringName">The connection sring name. See also<seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Update(p_loandocumentrate, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates records in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="criteria">Refine the update. Do not include 'Where'.</param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Update(p_loandocumentrate, criteria, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates records in the p_LoanDocumentRate table.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="criteria">Refine the update. Do not include 'Where'.</param>
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <param name="connectionStringName">The connection sring name. See also<seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Update(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As New StringBuilder
            If p_loandocumentrate.LoanDocumentId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("LoanDocumentId = {0}", db.BuildParameterName("LoanDocumentId"))
            End If
            If p_loandocumentrate.CommitteeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CommitteeId = {0}", db.BuildParameterName("CommitteeId"))
            End If
            If p_loandocumentrate.Rate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("Rate = {0}", db.BuildParameterName("Rate"))
            End If
            If p_loandocumentrate.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If p_loandocumentrate.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If p_loandocumentrate.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If p_loandocumentrate.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If p_loandocumentrate.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sql.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  LoanDocumentRateId = {0}", db.BuildParameterName("LoanDocumentRateId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            sql.Insert(0, "update p_LoanDocumentRate set ")
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())
            If p_loandocumentrate.LoanDocumentId IsNot Nothing Then
                If p_loandocumentrate.LoanDocumentId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanDocumentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanDocumentId"), DbType.Int32, p_loandocumentrate.LoanDocumentId)
                End If
            End If
            If p_loandocumentrate.CommitteeId IsNot Nothing Then
                If p_loandocumentrate.CommitteeId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, p_loandocumentrate.CommitteeId)
                End If
            End If
            If p_loandocumentrate.Rate IsNot Nothing Then
                If p_loandocumentrate.Rate.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Rate"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Rate"), DbType.Int32, p_loandocumentrate.Rate)
                End If
            End If
            If p_loandocumentrate.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loandocumentrate.Remarks)
            End If
            If p_loandocumentrate.CreatedBy IsNot Nothing Then
                If p_loandocumentrate.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loandocumentrate.CreatedBy)
                End If
            End If
            If p_loandocumentrate.CreatedOn IsNot Nothing Then
                If p_loandocumentrate.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loandocumentrate.CreatedOn)
                End If
            End If
            If p_loandocumentrate.LastModifiedBy IsNot Nothing Then
                If p_loandocumentrate.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loandocumentrate.LastModifiedBy)
                End If
            End If
            If p_loandocumentrate.LastModifiedOn IsNot Nothing Then
                If p_loandocumentrate.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loandocumentrate.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanDocumentRateId"), DbType.Int32, p_loandocumentrate.LoanDocumentRateId)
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
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "Delete"
        ''' <summary>
        ''' Deletes a record from the p_LoanDocumentRate table by a composite primary key.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal p_loandocumentrate As p_LoanDocumentRate) As Integer
            Dim returnValue As Integer = Delete(p_loandocumentrate, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the p_LoanDocumentRate table by a composite primary key.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Delete(p_loandocumentrate, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the p_LoanDocumentRate table by a composite primary key.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <param name="connectionStringName">The connection sring name. See also<seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Delete(p_loandocumentrate, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanDocumentRate table that meet the condition of the <c>criteria</c> parameter.
        ''' </summary>
        ''' <param name="criteria">Refine the delete. Do not include 'Where'.</param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanDocumentRate table that meet the condition of the <c>criteria</c> parameter.
        ''' </summary>
        ''' <param name="criteria">Refine the delete. Do not include 'Where'.</param>
        ''' <param name="connectionStringName">The connection sring name. See also<seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanDocumentRate table that meet the condition of the <c>criteria</c> parameter.
        ''' </summary>
        ''' <param name="criteria">Refine the delete. Do not include 'Where'.</param>
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes records from the p_LoanDocumentRate table by primary key or by the <c>criteria</c> parameter.
        ''' </summary>
        ''' <param name="p_loandocumentrate">Instance of the p_LoanDocumentRate table.<seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <param name="criteria">Refine the delete. Do not include 'Where'.</param>
        ''' <param name="transaction">The transaction to execute the command</param>
        ''' <param name="connectionStringName">The connection sring name. See also<seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <returns>The number of rows affected.</returns>
        Public Shared Function Delete(ByVal p_loandocumentrate As p_LoanDocumentRate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sql As New StringBuilder
            sql.AppendFormat("delete from p_LoanDocumentRate")

            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where LoanDocumentRateId =  {0}", db.BuildParameterName("LoanDocumentRateId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sql.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanDocumentRateId"), DbType.Int32, p_loandocumentrate.LoanDocumentRateId)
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
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
                End If
            End Try
        End Function
#End Region

#Region "Retrieve"
        ''' <summary>
        ''' The records are retrieved from p_LoanDocumentRate table that meet the condition of the <c>criteria</c> parameter.
        ''' </summary> 
        ''' <param name="criteria">Refine the retrieval. Do not include 'Where'.</param>
        ''' <param name="connectionStringName">The connection sring name. See also<seealso cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName"></seealso></param>
        ''' <returns>List of p_LoanDocumentRate records <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></returns>
        ''' <example>This method is accessed as shown in the following example.
        ''' <code>
        ''' Dim p_loandocumentrate As List(Of p_LoanDocumentRate) 
        ''' p_loandocumentrate = p_LoanDocumentRateDalc.Retrieve("CommitteeId = 5", String.Empty)
        ''' </code>
        ''' </example>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanDocumentRate)
            Dim sql As String = "select * from p_LoanDocumentRate"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, sql)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            End Try
        End Function


        ''' <summary>
        ''' Retrieves all the records of the p_LoanDocumentRate table.
        ''' </summary>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>List of p_LoanDocumentRate objects. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></returns>
        Public Shared Function Retrieve() As List(Of p_LoanDocumentRate)
            Dim returnValue As List(Of p_LoanDocumentRate) = Retrieve(String.Empty, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Retrieves all the records that meet the condition of the <c>criteria</c> parameter.
        ''' </summary>
        ''' <param name="criteria">Refine the retrieval. Do not include 'Where'.</param>
        ''' <remarks>This method uses the ConfigManager.ConnectionStringName</remarks>
        ''' <returns>List of p_LoanDocumentRate objects. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanDocumentRate)
            Dim returnValue As List(Of p_LoanDocumentRate) = Retrieve(criteria, String.Empty)
            Return returnValue
        End Function


        ''' <summary>
        ''' Retrieves a record of the p_LoanDocumentRate table by its primary key.
        ''' </summary>
        ''' <returns>p_LoanDocumentRate instance. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></returns>
        Public Shared Function RetrieveByKey(ByVal loandocumentrateid As Integer, ByVal connectionStringName As String) As p_LoanDocumentRate
            Dim returnValue As List(Of p_LoanDocumentRate) = Retrieve(String.Format("LoanDocumentRateId = {0}", loandocumentrateid), connectionStringName)
            If returnValue.Count = 0 Then Return Nothing
            Return returnValue(0)
        End Function

        ''' <summary>
        ''' Retrieves a record of the p_LoanDocumentRate table by its primary key.
        ''' </summary>
        ''' <returns>p_LoanDocumentRate instance. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></returns>
        Public Shared Function RetrieveByKey(ByVal loandocumentrateid As Integer) As p_LoanDocumentRate
            Dim returnValue As p_LoanDocumentRate = RetrieveByKey(loandocumentrateid, String.Empty)
            Return returnValue
        End Function

        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of p_LoanDocumentRate)
            Dim p_loandocumentrateList As New List(Of p_LoanDocumentRate)
            While dataReader.Read()
                Dim p_loandocumentrate As New p_LoanDocumentRate()

                If Not IsDBNull(dataReader("LoanDocumentRateId")) Then p_loandocumentrate.LoanDocumentRateId = CInt(dataReader("LoanDocumentRateId"))
                If Not IsDBNull(dataReader("LoanDocumentId")) Then p_loandocumentrate.LoanDocumentId = CInt(dataReader("LoanDocumentId"))
                If Not IsDBNull(dataReader("CommitteeId")) Then p_loandocumentrate.CommitteeId = CInt(dataReader("CommitteeId"))
                If Not IsDBNull(dataReader("Rate")) Then p_loandocumentrate.Rate = CInt(dataReader("Rate"))
                If Not IsDBNull(dataReader("Remarks")) Then p_loandocumentrate.Remarks = CStr(dataReader("Remarks"))
                If Not IsDBNull(dataReader("CreatedBy")) Then p_loandocumentrate.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then p_loandocumentrate.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then p_loandocumentrate.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then p_loandocumentrate.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                p_loandocumentrateList.Add(p_loandocumentrate)
            End While
            Return p_loandocumentrateList
        End Function

#End Region

#Region "Generic Methods"

        ''' <summary>
        ''' This method maps the data in the DataTable to the list of p_LoanDocumentRate objects
        ''' </summary>
	    ''' <param name="dt">The data table that needs to be mapped</param>
        ''' <remarks></remarks>
        ''' <returns>List of p_LoanDocumentRate objects. <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanDocumentRate)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim rowList As List(Of p_LoanDocumentRate) = New List(Of p_LoanDocumentRate)
            Dim obj As New p_LoanDocumentRate()

            Dim properties As PropertyInfo() = obj.[GetType]().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(i)
                obj = New p_LoanDocumentRate()
                For Each info As PropertyInfo In properties
                    If row(info.Name) Is DBNull.Value Then
                        info.SetValue(obj, Nothing, Nothing)
                    Else
                        info.SetValue(obj, row(info.Name), Nothing)
                    End If
                Next
                rowList.Add(obj)
            Next
            obj = Nothing
            properties = Nothing
            Return rowList
        End Function
         
        ''' <summary>
        ''' This method maps the data in the list of p_LoanDocumentRate objects to a DataTable 
        ''' </summary>
	    ''' <param name="p_loandocumentrateList">List of p_LoanDocumentRate objects <seealso cref="Pelravia.Bank.Model.p_LoanDocumentRate"></seealso></param>
        ''' <remarks></remarks>
        ''' <returns></returns>
        Public Shared Function ToDataTable(ByVal p_loandocumentrateList As List(Of p_LoanDocumentRate)) As DataTable
            If p_loandocumentrateList.Count = 0 Then Return Nothing
            Dim dt As DataTable
            Dim row As DataRow
            Dim obj As p_LoanDocumentRate
            Dim properties As PropertyInfo() = p_loandocumentrateList(0).[GetType]().GetProperties()

            dt = New DataTable()
            Dim i As Integer = 0
            While i < properties.Length
                Dim info As PropertyInfo = properties(i)
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < p_loandocumentrateList.Count
                obj = p_loandocumentrateList(i)
                row = dt.NewRow()
                Dim x As Integer = 0
                While x < properties.Length
                    Dim info As PropertyInfo = properties(x)
                    If info.GetValue(obj, Nothing) Is Nothing Then
                        row(info.Name) = DBNull.Value

                    Else
                        row(info.Name) = info.GetValue(obj, Nothing)
                    End If
                    x += 1
                End While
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
