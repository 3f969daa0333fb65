#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Runtime.CompilerServices

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
    Public Class b_DormantHistoryDalc
#Region "Insert Methods"
        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter using the ConnectionString mentioned in the configuration file.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <returns>This method does not return any value</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory)
            Insert(b_dormanthistory, Nothing, [String].Empty, 0)
        End Sub
        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter using the Connection string stored in the configuration file and the connection string specified by the connectionStringName argument.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method does not return any value</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByVal connectionStringName As String)
            Insert(b_dormanthistory, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter using connection string mentioned in the configuration file and returns the DormantHistoryId value of the record inserted.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="DormantHistoryId">DormantHistoryId is a reference parameter and it gets populated with the newly inserted record's DormantHistoryId</param>
        ''' <returns>Returns the DormantHistoryId value of newly inserted record</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByRef DormantHistoryId As Integer)
            Insert(b_dormanthistory, Nothing, [String].Empty, DormantHistoryId)
        End Sub
        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter using the Connection string stored in the configuration file and the connection string specified by the connectionStringName argument and returns the DormantHistoryId value of the record inserted.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <param name="DormantHistoryId">DormantHistoryId is a reference parameter and it gets populated with the newly inserted record's DormantHistoryId</param>
        ''' <returns>Returns the DormantHistoryId value of newly inserted record</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByVal connectionStringName As String, _
         ByRef DormantHistoryId As Integer)
            Insert(b_dormanthistory, Nothing, connectionStringName, DormantHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter and a DbTransaction object is provided, using connection string mentioned in the configuration file and returns the DormantHistoryId value of the record inserted.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="DormantHistoryId">DormantHistoryId is a reference parameter and it gets populated with the newly inserted record's DormantHistoryId</param>
        ''' <returns>This method returns DormantHistoryId value of newly inserted record</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction, ByRef DormantHistoryId As Integer)
            Insert(b_dormanthistory, transaction, [String].Empty, DormantHistoryId)
        End Sub

        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter and a DbTransaction object is provided, using the Connection string stored in the configuration file and the connection string specified by the connectionStringName argument.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method does not return any value</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(b_dormanthistory, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter and a DbTransaction object is provided, using connection string mentioned in the configuration file.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <returns>This method does not return any value</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction)
            Insert(b_dormanthistory, transaction, [String].Empty, 0)
        End Sub
        ''' <summary>
        ''' This method inserts a new record into the table when an instance of b_dormanthistory is passed as a parameter and a DbTransaction object is provided, using the Connection string stored in the configuration file and the connection string specified by the connectionStringName argument and returns the DormantHistoryId value of the record inserted.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains data to be inserted in table b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <param name="DormantHistoryId">DormantHistoryId is a reference parameter and it gets populated with the newly inserted record's DormantHistoryId</param>
        ''' <returns>This method returns DormantHistoryId value of newly inserted record</returns>
        Public Shared Sub Insert(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DormantHistoryId As Integer)
            Dim genericDatabase As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlCmd As StringBuilder = New StringBuilder()
            sqlCmd.Append("insert into b_DormantHistory(")
            sqlCmd.Append("[AccountId], [DormantDate], [LastTransactionDate], [DormantStatus], [Amount], [OpenCloseDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCmd.Append(") values( ")
            sqlCmd.AppendFormat("{0}", genericDatabase.BuildParameterName("AccountId"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("DormantDate"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastTransactionDate"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("DormantStatus"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("Amount"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("OpenCloseDate"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedBy"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
            sqlCmd.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
            sqlCmd.Append(")")
            sqlCmd.Append(" select scope_identity()")

            cmd = genericDatabase.GetSqlStringCommand(sqlCmd.ToString())

            Dim objectValue As Object
            If b_dormanthistory.AccountId.HasValue Then
                objectValue = b_dormanthistory.AccountId
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, objectValue)

            If b_dormanthistory.DormantDate.HasValue AndAlso b_dormanthistory.DormantDate.Value <> DateTime.MinValue Then
                objectValue = b_dormanthistory.DormantDate
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantDate"), DbType.DateTime, objectValue)

            If b_dormanthistory.LastTransactionDate.HasValue AndAlso b_dormanthistory.LastTransactionDate.Value <> DateTime.MinValue Then
                objectValue = b_dormanthistory.LastTransactionDate
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastTransactionDate"), DbType.DateTime, objectValue)

            If b_dormanthistory.DormantStatus.HasValue Then
                objectValue = b_dormanthistory.DormantStatus
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantStatus"), DbType.Int32, objectValue)

            If b_dormanthistory.Amount.HasValue Then
                objectValue = b_dormanthistory.Amount
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Amount"), DbType.Decimal, objectValue)

            If b_dormanthistory.OpenCloseDate.HasValue AndAlso b_dormanthistory.OpenCloseDate.Value <> DateTime.MinValue Then
                objectValue = b_dormanthistory.OpenCloseDate
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OpenCloseDate"), DbType.DateTime, objectValue)

            If b_dormanthistory.CreatedBy.HasValue Then
                objectValue = b_dormanthistory.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            If b_dormanthistory.CreatedOn.HasValue AndAlso b_dormanthistory.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = b_dormanthistory.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            If b_dormanthistory.LastModifiedBy.HasValue Then
                objectValue = b_dormanthistory.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

            If b_dormanthistory.LastModifiedOn.HasValue AndAlso b_dormanthistory.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = b_dormanthistory.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            Try
                If transaction Is Nothing Then
                    DormantHistoryId = CInt(genericDatabase.ExecuteScalar(cmd))
                Else
                    DormantHistoryId = CInt(genericDatabase.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Methods"
        ''' <summary>
        ''' This method updates a record in the table using the connection string mentioned in the configuration file and returns number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains update data for table b_DormantHistory</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory) As Integer
            Return Update(b_dormanthistory, Nothing, Nothing, [String].Empty)
        End Function
        ''' <summary>
        ''' This method updates a record in the table using the connection string stored in the configuration file using a passed DbTransaction object and returns number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains update data for table b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction) As Integer
            Return Update(b_dormanthistory, Nothing, transaction, [String].Empty)
        End Function
        ''' <summary>
        ''' This method updates a record in the table using the connection string stored in the configuration file and the connection string specified by the connectionStringName argument using a passed DbTransaction object when transaction operation is active and returns number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">b_dormanthistory contains update data for table b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_dormanthistory, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' This method updates a record in the table using the connection string stored in the configuration file using the criteria fields and values specified by the criteria argument and returns the number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains update data for table b_DormantHistory </param>
        ''' <param name="criteria">criteria specifies which fields of b_DormantHistory are used in the WHERE clause of the update statement with their values coming from b_DormantHistory</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory, ByVal criteria As String) As Integer
            Return Update(b_dormanthistory, criteria, Nothing, [String].Empty)
        End Function
        ''' <summary>
        ''' This method updates a record in the table using the connection string stored in the configuration file and the connection string specified by the connectionStringName argument using the criteria fields and values specified by the criteria argument and returns the number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains update data for table b_DormantHistory </param>
        ''' <param name="criteria">criteria specifies which fields of b_DormantHistory are used in the WHERE clause of the update statement with their values coming from b_DormantHistory</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_dormanthistory, criteria, Nothing, connectionStringName)
        End Function
        ''' <summary>
        ''' This method updates a record in the table using the connection string stored in the configuration file using a passed DbTransaction object when transaction operation is active and the criteria fields and values specified by the criteria argument and returns the number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains update data for table b_DormantHistory </param>
        ''' <param name="criteria">criteria specifies which fields of b_DormantHistory are used in the WHERE clause of the update statement with their values coming from b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_dormanthistory, criteria, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the table using a passed DbTransaction object when transaction operation is active and the criteria fields and values specified by the criteria argument and returns the number of rows updated.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains data for update in table b_DormantHistory </param>
        ''' <param name="criteria">criteria specifies which fields of b_DormantHistory are used in the WHERE clause of the update statement with their values coming from b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns number of rows updated.</returns>
        Public Shared Function Update(ByVal b_dormanthistory As b_DormantHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim genericDatabase As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            Dim updateCmd As StringBuilder = New StringBuilder()
            If b_dormanthistory.AccountId.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("AccountId = {0}", genericDatabase.BuildParameterName("AccountId"))
            End If
            If b_dormanthistory.DormantDate.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("DormantDate = {0}", genericDatabase.BuildParameterName("DormantDate"))
            End If
            If b_dormanthistory.LastTransactionDate.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("LastTransactionDate = {0}", genericDatabase.BuildParameterName("LastTransactionDate"))
            End If
            If b_dormanthistory.DormantStatus.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("DormantStatus = {0}", genericDatabase.BuildParameterName("DormantStatus"))
            End If
            If b_dormanthistory.Amount.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("Amount = {0}", genericDatabase.BuildParameterName("Amount"))
            End If
            If b_dormanthistory.OpenCloseDate.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("OpenCloseDate = {0}", genericDatabase.BuildParameterName("OpenCloseDate"))
            End If
            If b_dormanthistory.CreatedBy.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))
            End If
            If b_dormanthistory.CreatedOn.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
            End If
            If b_dormanthistory.LastModifiedBy.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
            End If
            If b_dormanthistory.LastModifiedOn.HasValue Then
                If Not [String].IsNullOrEmpty(updateCmd.ToString()) Then
                    updateCmd.Append(", ")
                End If
                updateCmd.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
            End If

            If updateCmd.Length = 0 Then
                Return 0
            End If

            If [String].IsNullOrEmpty(criteria) Then
                updateCmd.AppendFormat("  where  DormantHistoryId = {0}", genericDatabase.BuildParameterName("DormantHistoryId"))
            Else
                updateCmd.AppendFormat(" where {0}", criteria)
            End If

            updateCmd.Insert(0, "update b_DormantHistory set ")
            cmd = genericDatabase.GetSqlStringCommand(updateCmd.ToString())
            If b_dormanthistory.AccountId.HasValue Then
                If b_dormanthistory.AccountId.Value = Integer.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("AccountId"), DbType.Int32, b_dormanthistory.AccountId)
                End If
            End If
            If b_dormanthistory.DormantDate.HasValue Then
                If b_dormanthistory.DormantDate.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantDate"), DbType.DateTime, b_dormanthistory.DormantDate)
                End If
            End If
            If b_dormanthistory.LastTransactionDate.HasValue Then
                If b_dormanthistory.LastTransactionDate.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastTransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastTransactionDate"), DbType.DateTime, b_dormanthistory.LastTransactionDate)
                End If
            End If
            If b_dormanthistory.DormantStatus.HasValue Then
                If b_dormanthistory.DormantStatus.Value = Integer.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantStatus"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantStatus"), DbType.Int32, b_dormanthistory.DormantStatus)
                End If
            End If
            If b_dormanthistory.Amount.HasValue Then
                If b_dormanthistory.Amount.Value = Decimal.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Amount"), DbType.Decimal, b_dormanthistory.Amount)
                End If
            End If
            If b_dormanthistory.OpenCloseDate.HasValue Then
                If b_dormanthistory.OpenCloseDate.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OpenCloseDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OpenCloseDate"), DbType.DateTime, b_dormanthistory.OpenCloseDate)
                End If
            End If
            If b_dormanthistory.CreatedBy.HasValue Then
                If b_dormanthistory.CreatedBy.Value = Integer.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, b_dormanthistory.CreatedBy)
                End If
            End If
            If b_dormanthistory.CreatedOn.HasValue Then
                If b_dormanthistory.CreatedOn.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, b_dormanthistory.CreatedOn)
                End If
            End If
            If b_dormanthistory.LastModifiedBy.HasValue Then
                If b_dormanthistory.LastModifiedBy.Value = Integer.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, b_dormanthistory.LastModifiedBy)
                End If
            End If
            If b_dormanthistory.LastModifiedOn.HasValue Then
                If b_dormanthistory.LastModifiedOn.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_dormanthistory.LastModifiedOn)
                End If
            End If
            If [String].IsNullOrEmpty(criteria) Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantHistoryId"), DbType.Int32, b_dormanthistory.DormantHistoryId)
            End If

            Dim ret As Integer
            Try
                If transaction Is Nothing Then
                    ret = genericDatabase.ExecuteNonQuery(cmd)
                Else
                    ret = genericDatabase.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return ret
        End Function
#End Region

#Region "Delete Methods"
        ''' <summary>
        ''' This method deletes a record from the table using the connection string mentioned in the configuration file.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains the data to be deleted from table b_DormantHistory </param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal b_dormanthistory As b_DormantHistory) As Integer
            Return Delete(b_dormanthistory, Nothing, Nothing, [String].Empty)
        End Function
        ''' <summary>
        ''' This method deletes a record from the table using the connection string mentioned in the configuration file stored in the configuration file and using the DbTransaction object.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains the data to be deleted from table b_DormantHistory </param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_dormanthistory, Nothing, transaction, [String].Empty)
        End Function
        ''' <summary>
        ''' This method deletes a record from the table using the connection string stored in the configuration file and the connection string specified by the connectionStringName argument.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains the data to be deleted from table b_DormantHistory </param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal b_dormanthistory As b_DormantHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_dormanthistory, Nothing, transaction, connectionStringName)
        End Function
        ''' <summary>
        ''' This method deletes records from the table on the basis of the passed criteria using the connection string mentioned in the configuration file.
        ''' </summary>
        ''' <param name="criteria">criteria specifies which fields of table b_DormantHistory are used in the WHERE clause of the delete statement with their values coming from b_DormantHistory</param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, [String].Empty)
        End Function
        ''' <summary>
        ''' This method deletes records from the table on the basis of the passed criteria using the connection string stored in the configuration file and the connection string specified by the connectionStringName argument.
        ''' </summary>
        ''' <param name="criteria">criteria specifies which fields of table b_DormantHistory are used in the WHERE clause of the delete statement with their values coming from b_DormantHistory</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes records from the table on the basis of the passed criteria using the connection string stored in the configuration file.
        ''' </summary>
        ''' <param name="criteria">criteria specifies which fields of table b_DormantHistory are used in the WHERE clause of the delete statement with their values coming from b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the table using the connection string stored in the configuration file and the connection string specified by the connectionStringName argument on the basis of the passed criteria.
        ''' </summary>
        ''' <param name="b_dormanthistory">  contains the data to be deleted from table b_DormantHistory </param>
        ''' <param name="criteria">criteria specifies which fields of table b_DormantHistory are used in the WHERE clause of the delete statement with their values coming from b_DormantHistory</param>
        ''' <param name="transaction">This is the DbTransaction object, passed to the method with an already existing transaction operation.</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns number of rows deleted.</returns>
        Public Shared Function Delete(ByVal b_dormanthistory As b_DormantHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim genericDatabase As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            Dim deleteCmd As StringBuilder = New StringBuilder()
            deleteCmd.AppendFormat("delete from b_DormantHistory")
            If [String].IsNullOrEmpty(criteria) Then
                deleteCmd.AppendFormat(" where DormantHistoryId =  {0}", genericDatabase.BuildParameterName("DormantHistoryId"))
            Else
                deleteCmd.AppendFormat(" where {0}", criteria)
            End If
            cmd = genericDatabase.GetSqlStringCommand(deleteCmd.ToString())

            If [String].IsNullOrEmpty(criteria) Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DormantHistoryId"), DbType.Int32, b_dormanthistory.DormantHistoryId)
            End If

            Dim ret As Integer

            Try
                If transaction Is Nothing Then
                    ret = genericDatabase.ExecuteNonQuery(cmd)
                Else
                    ret = genericDatabase.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return ret
        End Function

#End Region

#Region "Retrieve Methods"
        ''' <summary>
        ''' This method returns the list of objects of type b_dormanthistory with values of corresponding fields from database table b_DormantHistory, the connection string stored in the configuration file and the connection string specified by the connectionStringName argument.
        ''' </summary>
        ''' <param name="criteria">criteria specifies which fields of table b_DormantHistory are used in the WHERE clause of the select statement with their values coming from b_DormantHistory</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns the list of instances of the class b_DormantHistory.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_DormantHistory)
            Dim sqlCmd As String = "select * from b_DormantHistory"
            If Not [String].IsNullOrEmpty(criteria) Then
                sqlCmd = sqlCmd & " where " & criteria
            End If

            Dim genericDatabase As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(genericDatabase.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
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
        ''' This method returns the list of objects of type b_dormanthistory with values of corresponding fields from the table b_DormantHistory using the connection string mentioned in the configuration file.
        ''' </summary>
        ''' <returns>This method returns the list of instances of the class b_DormantHistory.</returns>
        Public Shared Function Retrieve() As List(Of b_DormantHistory)
            Return Retrieve([String].Empty, [String].Empty)
        End Function
        ''' <summary>
        ''' This method returns the list of objects of type b_dormanthistory with values of corresponding fields from database table b_DormantHistory using the connection string mentioned in the configuration file.
        ''' </summary>
        ''' <param name="criteria">criteria specifies which fields of table b_dormanthistory are used in the WHERE clause of the select statement with their values coming from b_dormanthistory</param>
        ''' <returns>This method returns the list of instances of the class b_DormantHistory.</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_DormantHistory)
            Return Retrieve(criteria, [String].Empty)
        End Function
        ''' <summary>
        ''' This method returns an instance of the class b_DormantHistory. The values of this object are populated from the database table b_DormantHistory using the Connection string stored in the configuration file and the connection string specified by the connectionStringName argument.
        ''' </summary>
        ''' <param name="dormanthistoryid">This is a parameter of type Integer which is used in the WHERE clause of the SQL statement to return a single instance of the class</param>
        ''' <param name="connectionStringName">This is the name of the configuration section which contains the connection string values. This is used to connect to different databases.</param>
        ''' <returns>This method returns the instance of the class b_DormantHistory.</returns>
        Public Shared Function RetrieveByKey(ByVal dormanthistoryid As Integer, ByVal connectionStringName As String) As b_DormantHistory
            Dim b_dormanthistoryList As List(Of b_DormantHistory) = Retrieve(String.Format("DormantHistoryId = {0}", dormanthistoryid), connectionStringName)
            If b_dormanthistoryList.Count = 0 Then
                Return Nothing
            Else
                Return b_dormanthistoryList(0)
            End If
        End Function
        ''' <summary>
        ''' This method returns an instance of the class b_DormantHistory. The values of this object are populated from the database table b_DormantHistory using the connection string mentioned in the configuration file.
        ''' </summary>
        ''' <param name="dormanthistoryid">This is a parameter of type Integer which is used in the WHERE clause of the SQL statement to return a single instance of the class</param>
        ''' <returns>This method returns the instance of the class b_DormantHistory.</returns>
        Public Shared Function RetrieveByKey(ByVal dormanthistoryid As Integer) As b_DormantHistory
            Return RetrieveByKey(dormanthistoryid, [String].Empty)
        End Function
#End Region

#Region "Build List"
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_DormantHistory)
            Dim BuildListList As List(Of b_DormantHistory) = New List(Of b_DormantHistory)
            Dim b_dormanthistory As b_DormantHistory
            Do While dataReader.Read()
                b_dormanthistory = New b_DormantHistory()
                If Not IsDBNull(dataReader("DormantHistoryId")) Then b_dormanthistory.DormantHistoryId = CInt(dataReader("DormantHistoryId"))
                If Not IsDBNull(dataReader("AccountId")) Then b_dormanthistory.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("DormantDate")) Then b_dormanthistory.DormantDate = CDate(dataReader("DormantDate"))
                If Not IsDBNull(dataReader("LastTransactionDate")) Then b_dormanthistory.LastTransactionDate = CDate(dataReader("LastTransactionDate"))
                If Not IsDBNull(dataReader("DormantStatus")) Then b_dormanthistory.DormantStatus = CInt(dataReader("DormantStatus"))
                If Not IsDBNull(dataReader("Amount")) Then b_dormanthistory.Amount = CDec(dataReader("Amount"))
                If Not IsDBNull(dataReader("OpenCloseDate")) Then b_dormanthistory.OpenCloseDate = CDate(dataReader("OpenCloseDate"))
                If Not IsDBNull(dataReader("CreatedBy")) Then b_dormanthistory.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then b_dormanthistory.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then b_dormanthistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then b_dormanthistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                BuildListList.Add(b_dormanthistory)
            Loop
            Return BuildListList
        End Function
#End Region

#Region "Convert From / To"
        ''' <summary>
        ''' This method returns list of objects of type b_dormanthistory when an instance of System.Data.DataTable is passed.
        ''' </summary>
        ''' <param name="dt">dt is the instance of System.Data.DataTable to be used to get the list of objects of b_dormanthistory.</param>
        ''' <returns>This method returns the list of instances of the class b_DormantHistory.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_DormantHistory)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim iCount As Integer
            Dim dr As DataRow
            Dim b_dormanthistoryList As List(Of b_DormantHistory) = New List(Of b_DormantHistory)()
            Dim b_dormanthistory As b_DormantHistory = New b_DormantHistory()
            Dim props As System.Reflection.PropertyInfo() = b_dormanthistory.[GetType]().GetProperties()

            For iCount = 0 To dt.Rows.Count - 1
                dr = dt.Rows(iCount)
                b_dormanthistory = New b_DormantHistory()

                For Each prop As System.Reflection.PropertyInfo In props
                    If (dr(prop.Name) Is DBNull.Value) Then
                        prop.SetValue(b_dormanthistory, Nothing, Nothing)
                    Else
                        prop.SetValue(b_dormanthistory, dr(prop.Name), Nothing)
                    End If
                Next

                b_dormanthistoryList.Add(b_dormanthistory)
            Next

            b_dormanthistory = Nothing
            props = Nothing

            Return b_dormanthistoryList
        End Function

        ''' <summary>
        ''' This method returns an instance of System.Data.DataTable when a list of objects of type b_dormanthistory is passed.
        ''' </summary>
        ''' <param name="b_dormanthistoryList">b_dormanthistoryList is the instance of List(Of b_dormanthistory) to be used to fill the System.Data.DataTable.</param>
        ''' <returns>This method returns the instance of the System.Data.DataTable</returns>
        Public Shared Function ToDataTable(ByVal b_dormanthistoryList As List(Of b_DormantHistory)) As DataTable
            If b_dormanthistoryList.Count = 0 Then
                Return Nothing
            End If
            Dim b_dormanthistory As b_DormantHistory
            Dim dr As DataRow
            Dim props As System.Reflection.PropertyInfo() = b_dormanthistoryList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While i < props.Length
                Dim [property] As System.Reflection.PropertyInfo = props(i)
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < b_dormanthistoryList.Count
                b_dormanthistory = b_dormanthistoryList(i)
                dr = dt.NewRow()
                For Each prop As System.Reflection.PropertyInfo In props
                    If prop.GetValue(b_dormanthistory, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(b_dormanthistory, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            props = Nothing
            Return dt
        End Function
#End Region
    End Class
End Namespace
