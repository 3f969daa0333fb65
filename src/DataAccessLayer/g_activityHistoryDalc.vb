#Region "Namespace Imports "

Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Collections
Imports System.Reflection

#End Region

Namespace DataAccessLayer

#Region "g_activityHistory Data Access Class "

    ''' <summary>
    ''' This class is to do database operation for table g_activityHistory
    ''' </summary>
    ''' <remarks></remarks>
    Public Class g_activityHistoryDalc


#Region "Insert Methods "

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory)
            Dim activityhistoryid As Integer = 0
            Insert(g_activityhistory, Nothing, String.Empty, activityhistoryid)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal connectionStringName As String)
            Dim activityhistoryid As Integer = 0
            Insert(g_activityhistory, Nothing, connectionStringName, activityhistoryid)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="activityhistoryid">auto incremental field for the table</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByRef activityHistoryId As Integer)
            Insert(g_activityhistory, Nothing, String.Empty, activityHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <param name="activityhistoryid">auto incremental field for the table</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal connectionStringName As String, ByRef activityHistoryId As Integer)
            Insert(g_activityhistory, Nothing, connectionStringName, activityHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="activityhistoryid">auto incremental field for the table</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction, ByRef activityHistoryId As Integer)
            Insert(g_activityhistory, transaction, String.Empty, activityHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim activityhistoryid As Integer = 0
            Insert(g_activityhistory, transaction, connectionStringName, activityhistoryid)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction)
            Dim activityhistoryid As Integer = 0
            Insert(g_activityhistory, transaction, String.Empty, activityhistoryid)
        End Sub

        ''' <summary>
        ''' This method inserts an instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object into the database
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be inserted into the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <param name="activityhistoryid">auto incremental field for the table</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef activityHistoryId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New StringBuilder
            Dim objvalue As Object
            sqlCommand.Append("insert into g_activityHistory(")
            sqlCommand.Append("[activityName], [activityBy], [tag1], [orgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [tag2]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("activityName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("activityBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("tag1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("orgElementId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("tag2"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If Not g_activityhistory.activityName Is Nothing Then
                objValue = g_activityhistory.activityName
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("activityName"), DbType.String, objValue)

            If g_activityhistory.activityBy.HasValue() Then
                objValue = g_activityhistory.activityBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("activityBy"), DbType.Int32, objValue)

            If Not g_activityhistory.tag1 Is Nothing Then
                objValue = g_activityhistory.tag1
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("tag1"), DbType.String, objValue)

            If g_activityhistory.orgElementId.HasValue() Then
                objValue = g_activityhistory.orgElementId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("orgElementId"), DbType.Int32, objValue)

            If g_activityhistory.CreatedBy.HasValue() Then
                objValue = g_activityhistory.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            If g_activityhistory.CreatedOn.HasValue() AndAlso g_activityhistory.CreatedOn.Value <> DateTime.MinValue Then
                objValue = g_activityhistory.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If g_activityhistory.LastModifiedBy.HasValue() Then
                objValue = g_activityhistory.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            If g_activityhistory.LastModifiedOn.HasValue() AndAlso g_activityhistory.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = g_activityhistory.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            If Not g_activityhistory.tag2 Is Nothing Then
                objValue = g_activityhistory.tag2
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("tag2"), DbType.String, objValue)

            Try
                If transaction Is Nothing Then
                    activityHistoryId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    activityHistoryId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods "

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory) As Integer
            Update = Update(g_activityhistory, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Update = Update(g_activityhistory, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(g_activityhistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <param name="criteria">user defined criteria to update the table data</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal criteria As String) As Integer
            Update = Update(g_activityhistory, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <param name="criteria">user defined criteria to update the table data</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(g_activityhistory, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <param name="criteria">user defined criteria to update the table data</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Update = Update(g_activityhistory, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the table g_activityHistory
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be updated in the database</param>
        ''' <param name="criteria">user defined criteria to update the table data</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New StringBuilder

            If Not g_activityhistory.activityName Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("activityName = {0}", db.BuildParameterName("activityName"))
            End If

            If g_activityhistory.activityBy.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("activityBy = {0}", db.BuildParameterName("activityBy"))
            End If

            If Not g_activityhistory.tag1 Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("tag1 = {0}", db.BuildParameterName("tag1"))
            End If

            If g_activityhistory.orgElementId.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("orgElementId = {0}", db.BuildParameterName("orgElementId"))
            End If

            If g_activityhistory.CreatedBy.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If g_activityhistory.CreatedOn.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_activityhistory.LastModifiedBy.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If g_activityhistory.LastModifiedOn.HasValue() Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If Not g_activityhistory.tag2 Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("tag2 = {0}", db.BuildParameterName("tag2"))
            End If
            If sqlCommand.Length = 0 Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  activityHistoryId = {0}", db.BuildParameterName("activityHistoryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand.Insert(0, "update g_activityHistory set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If Not g_activityhistory.activityName Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("activityName"), DbType.String, g_activityhistory.activityName)
            End If

            If g_activityhistory.activityBy.HasValue() Then
                If g_activityhistory.activityBy.Value() = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("activityBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("activityBy"), DbType.Int32, g_activityhistory.activityBy)
                End If
            End If

            If Not g_activityhistory.tag1 Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("tag1"), DbType.String, g_activityhistory.tag1)
            End If

            If g_activityhistory.orgElementId.HasValue() Then
                If g_activityhistory.orgElementId.Value() = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("orgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("orgElementId"), DbType.Int32, g_activityhistory.orgElementId)
                End If
            End If

            If g_activityhistory.CreatedBy.HasValue() Then
                If g_activityhistory.CreatedBy.Value() = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_activityhistory.CreatedBy)
                End If
            End If

            If g_activityhistory.CreatedOn.HasValue() Then
                If g_activityhistory.CreatedOn.Value() = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_activityhistory.CreatedOn)
                End If
            End If

            If g_activityhistory.LastModifiedBy.HasValue() Then
                If g_activityhistory.LastModifiedBy.Value() = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_activityhistory.LastModifiedBy)
                End If
            End If

            If g_activityhistory.LastModifiedOn.HasValue() Then
                If g_activityhistory.LastModifiedOn.Value() = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_activityhistory.LastModifiedOn)
                End If
            End If

            If Not g_activityhistory.tag2 Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("tag2"), DbType.String, g_activityhistory.tag2)
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("activityHistoryId"), DbType.Int32, g_activityhistory.activityHistoryId)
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
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods "

        ''' <summary>
        ''' This method deletes a record from the g_activityHistory table
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be deleted from the database</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory) As Integer
            Delete = Delete(g_activityhistory, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_activityHistory table
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be deleted from the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Delete = Delete(g_activityhistory, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_activityHistory table
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be deleted from the database</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(g_activityhistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the g_activityHistory table according to the specified criteria
        ''' </summary>
        ''' <param name="criteria">user defined criteria to delete records from the table</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the g_activityHistory table according to the specified criteria
        ''' </summary>
        ''' <param name="criteria">user defined criteria to delete records from the table</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the g_activityHistory table according to the specified criteria
        ''' </summary>
        ''' <param name="criteria">user defined criteria to delete records from the table</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the g_activityHistory table according to the specified criteria
        ''' </summary>
        ''' <param name="g_activityhistory">Instance of <see cref="Pelravia.Bank.Model.g_activityHistory"/> object which needs to be deleted from the database</param>
        ''' <param name="criteria">user defined criteria to delete records from the table</param>
        ''' <param name="transaction">DbTransaction object if the insert is the part of the transaction, else Nothing</param>
        ''' <param name="connectionStringName">name of the connection string for the database</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal g_activityhistory As Pelravia.Bank.Model.g_activityHistory, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from g_activityHistory")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where activityHistoryId =  {0}", db.BuildParameterName("activityHistoryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("activityHistoryId"), DbType.Int32, g_activityhistory.activityHistoryId)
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
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods "

        ''' <summary>
        ''' This method is used to retrieve records of g_activityHistory table from the database according to the specified criteria
        ''' </summary>
        ''' <param name="criteria">user defined criteria to retrieve data from the database</param>
        ''' <param name="connectionStringName">name of the connection string</param>
        ''' <returns>List of Objects <see cref="Pelravia.Bank.Model.g_activityHistory"/></returns>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_activityHistory)
            Dim db As Database
            Dim dataReader As System.Data.Common.DbDataReader
            Dim sqlCommand As String = "select * from g_activityHistory"
            If Not (String.IsNullOrEmpty(criteria)) Then
                sqlCommand += " where " + criteria
            End If
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            dataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlCommand), System.Data.Common.DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If (Not (dataReader) Is Nothing) _
                            AndAlso (Not (dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method is used to retrieve all records of g_activityHistory table from the database
        ''' </summary>
        ''' <returns>List of Objects <see cref="Pelravia.Bank.Model.g_activityHistory"/></returns>
        ''' <remarks></remarks>
        Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_activityHistory)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This method is used to retrieve records of g_activityHistory table from the database according to the specified criteria
        ''' </summary>
        ''' <param name="criteria">user defined criteria to retrieve data from the database</param>
        ''' <returns>List of Objects <see cref="Pelravia.Bank.Model.g_activityHistory"/></returns>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_activityHistory)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' This method is used to retrieve record of g_activityHistory table from the database for the speccified primary key
        ''' </summary>
        ''' <returns>Object <see cref="Pelravia.Bank.Model.g_activityHistory"/>, or Nothing if no record is found</returns>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal activityhistoryid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.g_activityHistory
            Dim ds As List(Of Pelravia.Bank.Model.g_activityHistory) = Retrieve(String.Format("activityHistoryId = {0}", activityhistoryid), connectionStringName)
            If ds.Count = 0 Then
                Return Nothing
            Else
                Return ds(0)
            End If
        End Function

        ''' <summary>
        ''' This method is used to retrieve record of g_activityHistory table from the database for the speccified primary key
        ''' </summary>
        ''' <returns>Object <see cref="Pelravia.Bank.Model.g_activityHistory"/>, or Nothing if no record is found</returns>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal activityhistoryid As Integer) As Pelravia.Bank.Model.g_activityHistory
            RetrieveByKey = RetrieveByKey(activityhistoryid, String.Empty)
        End Function

#End Region

#Region "Private helper methods"

        ''' <summary>
        ''' This method maps the records to g_activityHistory objects
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.g_activityHistory)

            Dim result As New System.Collections.Generic.List(Of Pelravia.Bank.Model.g_activityHistory)
            Dim g_activityhistory As Pelravia.Bank.Model.g_activityHistory
            While dataReader.Read

                g_activityhistory = New Pelravia.Bank.Model.g_activityHistory

                If Not (IsDBNull(dataReader("activityHistoryId"))) Then
                    g_activityhistory.activityHistoryId = CType((dataReader("activityHistoryId")), Integer)
                End If

                If Not (IsDBNull(dataReader("activityName"))) Then
                    g_activityhistory.activityName = CType(dataReader("activityName"), String)
                End If

                If Not (IsDBNull(dataReader("activityBy"))) Then
                    g_activityhistory.activityBy = CType((dataReader("activityBy")), Integer)
                End If

                If Not (IsDBNull(dataReader("tag1"))) Then
                    g_activityhistory.tag1 = CType(dataReader("tag1"), String)
                End If

                If Not (IsDBNull(dataReader("orgElementId"))) Then
                    g_activityhistory.orgElementId = CType((dataReader("orgElementId")), Integer)
                End If

                If Not (IsDBNull(dataReader("CreatedBy"))) Then
                    g_activityhistory.CreatedBy = CType((dataReader("CreatedBy")), Integer)
                End If

                If Not (IsDBNull(dataReader("CreatedOn"))) Then
                    g_activityhistory.CreatedOn = CType((dataReader("CreatedOn")), Date)
                End If

                If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                    g_activityhistory.LastModifiedBy = CType((dataReader("LastModifiedBy")), Integer)
                End If

                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                    g_activityhistory.LastModifiedOn = CType((dataReader("LastModifiedOn")), Date)
                End If

                If Not (IsDBNull(dataReader("tag2"))) Then
                    g_activityhistory.tag2 = CType(dataReader("tag2"), String)
                End If

                result.Add(g_activityhistory)

            End While

            Return result

        End Function


#End Region

#Region "Type Converters "

        ''' <summary>
        ''' This method is a type converter for DataTable to List of type g_activityHistory
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.g_activityHistory)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim g_activityhistoryList As List(Of Pelravia.Bank.Model.g_activityHistory)
            g_activityhistoryList = New List(Of Pelravia.Bank.Model.g_activityHistory)
            Dim dr As DataRow
            Dim g_activityhistory As New Pelravia.Bank.Model.g_activityHistory
            Dim pInfoList() As System.Reflection.PropertyInfo = g_activityhistory.GetType.GetProperties
            For i As Integer = 0 To dt.Rows.Count - 1

                dr = dt.Rows(i)

                g_activityhistory = New Pelravia.Bank.Model.g_activityHistory

                For Each pInfo As System.Reflection.PropertyInfo In pInfoList

                    If dr(pInfo.Name) Is DBNull.Value Then
                        pInfo.SetValue(g_activityhistory, Nothing, Nothing)
                    Else
                        pInfo.SetValue(g_activityhistory, dr(pInfo.Name), Nothing)
                    End If

                Next

                g_activityhistoryList.Add(g_activityhistory)

            Next
            g_activityhistory = Nothing
            pInfoList = Nothing

            Return g_activityhistoryList
        End Function

        ''' <summary>
        ''' This method is a type converter for type g_activityHistory List to DataTable
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal g_activityhistoryList As List(Of Pelravia.Bank.Model.g_activityHistory)) As DataTable
            If g_activityhistoryList.Count = 0 Then
                Return Nothing
            End If
            Dim pInfoList() As Reflection.PropertyInfo = g_activityhistoryList.Item(0).GetType.GetProperties
            Dim dataTable As DataTable = New DataTable
            Dim dataRow As DataRow
            Dim count As Integer = 0
            While (count < pInfoList.Length)
                Dim pInfo As Reflection.PropertyInfo = pInfoList(count)
                If (pInfo.PropertyType.IsGenericType) Then
                    dataTable.Columns.Add(New DataColumn((pInfo.Name), System.Type.GetType(pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")) _
                                        .Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable.Columns.Add(New DataColumn((pInfo.Name), pInfo.PropertyType))
                End If
                count = (count + 1)
            End While
            count = 0
            While (count < g_activityhistoryList.Count)
                Dim g_activityhistory As Pelravia.Bank.Model.g_activityHistory = g_activityhistoryList(count)
                dataRow = dataTable.NewRow
                For Each pInfo As Reflection.PropertyInfo In pInfoList
                    If (pInfo.GetValue(g_activityhistory, Nothing) Is Nothing) Then
                        dataRow(pInfo.Name) = DBNull.Value
                    Else
                        dataRow(pInfo.Name) = pInfo.GetValue(g_activityhistory, Nothing)
                    End If
                Next
                dataTable.Rows.Add(dataRow)
                count = (count + 1)
            End While
            dataRow = Nothing
            pInfoList = Nothing
            Return dataTable
        End Function


#End Region

    End Class

#End Region

End Namespace
