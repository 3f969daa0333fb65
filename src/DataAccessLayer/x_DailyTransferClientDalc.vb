#Region "Namespace"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data


Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the x_DailyTransferClient table as x_DailyTransferClient model
    ''' objects, using Enterprise Library's Database abstraction. Each public overload forwards to
    ''' one worker per operation (Insert, Update, Delete, Retrieve). Each worker resolves a Database
    ''' from the given connection string name, or from ConfigManager.ConnectionStringName when that
    ''' name is null or empty. It then builds SQL text with named parameters and runs it either on
    ''' its own or inside a DbTransaction the caller supplies. Nothing values and MinValue sentinels
    ''' map to SQL NULL under rules that differ between Insert and Update. Criteria strings are
    ''' placed verbatim after WHERE, so they must be valid SQL for the target database. BuildList
    ''' turns a data reader into model objects, while ToListOfObjects and ToDataTable convert
    ''' between DataTables and model lists by matching property names through reflection.
    ''' </summary>
    Public Class x_DailyTransferClientDalc


#Region "Insert Method"
        ''' <summary>
        ''' Uses the default configured connection and no transaction; a literal Nothing is passed
        ''' for the ByRef id, so the generated identity is not returned to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient)

            Insert(x_dailytransferclient, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Same as the plain overload but against the named connection string; the generated
        ''' identity is not returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal connectionStringName As String)

            Insert(x_dailytransferclient, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Uses the default connection and no transaction; the caller's variable is passed through
        ''' ByRef, so it receives the identity value generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByRef DailyTransferClientId As Integer)

            Insert(x_dailytransferclient, Nothing, String.Empty, DailyTransferClientId)
        End Sub

        ''' <summary>
        ''' Like the previous overload but against the named connection string; the new identity is
        ''' written back through DailyTransferClientId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal connectionStringName As String, ByRef DailyTransferClientId As Integer)

            Insert(x_dailytransferclient, Nothing, connectionStringName, DailyTransferClientId)
        End Sub

        ''' <summary>
        ''' Runs the insert on the caller's transaction and writes the new identity back; the caller
        ''' keeps ownership of the transaction and must commit or roll it back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction, ByRef DailyTransferClientId As Integer)

            Insert(x_dailytransferclient, transaction, String.Empty, DailyTransferClientId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction on the named connection; the new identity is
        ''' discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Insert(x_dailytransferclient, transaction, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction with the default connection name; the new identity
        ''' is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction)

            Insert(x_dailytransferclient, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Worker for every Insert overload. It lists every column except DailyTransferClientId,
        ''' binds each value as a named parameter, and reads back the generated key. The column
        ''' list, the placeholders and the AddInParameter calls must stay in the same set of names,
        ''' because a placeholder without a bound parameter makes the command fail.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyTransferClientId As Integer)


            ' A null or empty name falls back to ConfigManager.ConnectionStringName, so callers
            ' that pass String.Empty get the application's default database.
            Dim genericDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlCommand As StringBuilder = New StringBuilder()

            ' The column order here must match the order of the placeholders appended below,
            ' because SQL pairs values with columns by position.
            sqlCommand.Append("insert into x_DailyTransferClient(")
            sqlCommand.Append("[AgentClientId], [TransferToAgentClientId], [TransactionType], [TransactionAmount], [ModeOfTransaction], [TransactionDate], [Narration], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, for example "@AgentClientId" for SQL
            ' Server. The same call is repeated when binding so the placeholder and the parameter
            ' name always agree.
            sqlCommand.AppendFormat("{0}", genericDatabase.BuildParameterName("AgentClientId"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("TransferToAgentClientId"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("TransactionType"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("TransactionAmount"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("ModeOfTransaction"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("Narration"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' Running scope_identity in the same batch returns the identity produced by this
            ' insert in this scope, so ExecuteScalar yields the new key rather than a row count.
            sqlCommand.Append(" select scope_identity()")
            dbCommand = genericDatabase.GetSqlStringCommand(sqlCommand.ToString())
            ' objValue is reused for every column, but it is reassigned in both branches before
            ' each AddInParameter, so no earlier value carries over.
            Dim objValue As Object
            ' A Nothing property is written as SQL NULL. Here, unlike Update, Integer.MinValue is
            ' not treated as a sentinel and is sent as an ordinary value.
            If (x_dailytransferclient.AgentClientId IsNot Nothing) Then
                objValue = x_dailytransferclient.AgentClientId
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("AgentClientId"), DbType.Int32, objValue)
            If (x_dailytransferclient.TransferToAgentClientId IsNot Nothing) Then
                objValue = x_dailytransferclient.TransferToAgentClientId
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransferToAgentClientId"), DbType.Int32, objValue)
            If (x_dailytransferclient.TransactionType IsNot Nothing) Then
                objValue = x_dailytransferclient.TransactionType
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionType"), DbType.Int32, objValue)
            If (x_dailytransferclient.TransactionAmount IsNot Nothing) Then
                objValue = x_dailytransferclient.TransactionAmount
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, objValue)
            If (x_dailytransferclient.ModeOfTransaction IsNot Nothing) Then
                objValue = x_dailytransferclient.ModeOfTransaction
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("ModeOfTransaction"), DbType.Int32, objValue)
            ' Dates are written as NULL both when Nothing and when equal to DateTime.MinValue,
            ' which also keeps year 1 out of a SQL datetime column. CreatedOn and LastModifiedOn
            ' below follow the same rule.
            If (x_dailytransferclient.TransactionDate IsNot Nothing AndAlso x_dailytransferclient.TransactionDate.Value <> DateTime.MinValue) Then
                objValue = x_dailytransferclient.TransactionDate
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionDate"), DbType.DateTime, objValue)
            ' Only Nothing becomes NULL; an empty string is stored as an empty string.
            If (x_dailytransferclient.Narration IsNot Nothing) Then
                objValue = x_dailytransferclient.Narration
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("Narration"), DbType.String, objValue)
            If (x_dailytransferclient.EnteredBy IsNot Nothing) Then
                objValue = x_dailytransferclient.EnteredBy
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("EnteredBy"), DbType.Int32, objValue)
            If (x_dailytransferclient.PassedBy IsNot Nothing) Then
                objValue = x_dailytransferclient.PassedBy
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("PassedBy"), DbType.Int32, objValue)
            If (x_dailytransferclient.CreatedBy IsNot Nothing) Then
                objValue = x_dailytransferclient.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, objValue)
            If (x_dailytransferclient.CreatedOn IsNot Nothing AndAlso x_dailytransferclient.CreatedOn.Value <> DateTime.MinValue) Then
                objValue = x_dailytransferclient.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)
            If (x_dailytransferclient.LastModifiedBy IsNot Nothing) Then
                objValue = x_dailytransferclient.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)
            If (x_dailytransferclient.LastModifiedOn IsNot Nothing AndAlso x_dailytransferclient.LastModifiedOn.Value <> DateTime.MinValue) Then
                objValue = x_dailytransferclient.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            ' With no transaction, the Database manages its own connection for the call; with one,
            ' the command runs on the transaction's connection so it joins the caller's unit of
            ' work.
            Try
                If Transaction Is Nothing Then
                    ' CInt converts the decimal that scope_identity returns. If execution throws,
                    ' the assignment never happens and the caller's ByRef id keeps its previous
                    ' value.
                    DailyTransferClientId = CInt(genericDatabase.ExecuteScalar(dbCommand))
                Else
                    DailyTransferClientId = CInt(genericDatabase.ExecuteScalar(dbCommand, CType(Transaction, DbTransaction)))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. A connection belonging
                ' to a caller's transaction is left open so the caller can still commit or roll
                ' back.
                If Transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Method"
        ''' <summary>
        ''' Updates the row whose key equals the object's DailyTransferClientId, on the default
        ''' connection without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient) As Integer
            Dim returnValue As Integer
            returnValue = Update(x_dailytransferclient, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction; the transaction is not committed here.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer
            returnValue = Update(x_dailytransferclient, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction, using the named connection string to
        ''' pick the Database.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer
            returnValue = Update(x_dailytransferclient, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' The criteria replaces the key condition, so every matching row gets the same values and
        ''' the object's DailyTransferClientId is ignored.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal criteria As String) As Integer
            Dim returnValue As Integer
            returnValue = Update(x_dailytransferclient, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Criteria-based update against the named connection string, without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer
            returnValue = Update(x_dailytransferclient, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer
            returnValue = Update(x_dailytransferclient, criteria, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Worker for every Update overload. Only non-Nothing properties enter the SET list, so
        ''' Nothing means "leave the column unchanged". A MinValue sentinel means "set the column to
        ''' NULL". Returns the number of affected rows, or 0 when there is nothing to set.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer
            Dim genericDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlCommand As StringBuilder = New StringBuilder()
            ' A comma is added before every assignment except the first; an empty builder shows
            ' that no assignment has been written yet.
            If (x_dailytransferclient.AgentClientId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AgentClientId = {0}", genericDatabase.BuildParameterName("AgentClientId"))
            End If
            If (x_dailytransferclient.TransferToAgentClientId IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransferToAgentClientId = {0}", genericDatabase.BuildParameterName("TransferToAgentClientId"))
            End If
            If (x_dailytransferclient.TransactionType IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionType = {0}", genericDatabase.BuildParameterName("TransactionType"))
            End If
            If (x_dailytransferclient.TransactionAmount IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionAmount = {0}", genericDatabase.BuildParameterName("TransactionAmount"))
            End If
            If (x_dailytransferclient.ModeOfTransaction IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ModeOfTransaction = {0}", genericDatabase.BuildParameterName("ModeOfTransaction"))
            End If
            ' Unlike Insert, a TransactionDate equal to DateTime.MinValue still enters the SET
            ' list here and is later bound as NULL, which clears the column.
            If (x_dailytransferclient.TransactionDate IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionDate = {0}", genericDatabase.BuildParameterName("TransactionDate"))
            End If
            If (x_dailytransferclient.Narration IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Narration = {0}", genericDatabase.BuildParameterName("Narration"))
            End If
            If (x_dailytransferclient.EnteredBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("EnteredBy = {0}", genericDatabase.BuildParameterName("EnteredBy"))
            End If
            If (x_dailytransferclient.PassedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PassedBy = {0}", genericDatabase.BuildParameterName("PassedBy"))
            End If
            If (x_dailytransferclient.CreatedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))
            End If
            If (x_dailytransferclient.CreatedOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
            End If
            If (x_dailytransferclient.LastModifiedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
            End If
            If (x_dailytransferclient.LastModifiedOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
            End If

            ' With no property set, the method returns 0 without opening a connection. Callers
            ' cannot tell this apart from a key that matched no row.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Example: with only TransactionAmount and Narration set and no criteria, the text
            ' becomes "update x_DailyTransferClient set TransactionAmount = @TransactionAmount,
            ' Narration = @Narration  where  DailyTransferClientId = @DailyTransferClientId".
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  DailyTransferClientId = {0}", genericDatabase.BuildParameterName("DailyTransferClientId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted only now because the emptiness test and the
            ' comma logic above rely on the builder starting empty.
            sqlCommand.Insert(0, "update x_DailyTransferClient set ")
            dbCommand = genericDatabase.GetSqlStringCommand(sqlCommand.ToString())
            ' Binding repeats the same Nothing tests as the SET list, so each placeholder gets
            ' exactly one parameter and no unused parameter is added.
            If (x_dailytransferclient.AgentClientId IsNot Nothing) Then
                ' Integer.MinValue is the sentinel for NULL. Example: AgentClientId =
                ' Integer.MinValue still produces "AgentClientId = @AgentClientId", but the
                ' parameter is bound to DBNull, which clears the column.
                If x_dailytransferclient.AgentClientId = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("AgentClientId"), DbType.Int32, x_dailytransferclient.AgentClientId)
                End If
            End If
            If (x_dailytransferclient.TransferToAgentClientId IsNot Nothing) Then
                If x_dailytransferclient.TransferToAgentClientId = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransferToAgentClientId"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransferToAgentClientId"), DbType.Int32, x_dailytransferclient.TransferToAgentClientId)
                End If
            End If
            If (x_dailytransferclient.TransactionType IsNot Nothing) Then
                If x_dailytransferclient.TransactionType = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionType"), DbType.Int32, x_dailytransferclient.TransactionType)
                End If
            End If
            If (x_dailytransferclient.TransactionAmount IsNot Nothing) Then
                ' Decimal.MinValue plays the same role for the amount: it is bound as DBNull, so
                ' the stored amount becomes NULL.
                If x_dailytransferclient.TransactionAmount = Decimal.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionAmount"), DbType.Decimal, x_dailytransferclient.TransactionAmount)
                End If
            End If
            If (x_dailytransferclient.ModeOfTransaction IsNot Nothing) Then
                If x_dailytransferclient.ModeOfTransaction = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("ModeOfTransaction"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("ModeOfTransaction"), DbType.Int32, x_dailytransferclient.ModeOfTransaction)
                End If
            End If
            If (x_dailytransferclient.TransactionDate IsNot Nothing) Then
                If x_dailytransferclient.TransactionDate = DateTime.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("TransactionDate"), DbType.DateTime, x_dailytransferclient.TransactionDate)
                End If
            End If
            ' Narration has no sentinel. Any non-Nothing string, including an empty one, is
            ' written as is, so this method cannot set Narration to NULL.
            If (x_dailytransferclient.Narration IsNot Nothing) Then
                genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("Narration"), DbType.String, x_dailytransferclient.Narration)
            End If
            If (x_dailytransferclient.EnteredBy IsNot Nothing) Then
                If x_dailytransferclient.EnteredBy = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("EnteredBy"), DbType.Int32, x_dailytransferclient.EnteredBy)
                End If
            End If
            If (x_dailytransferclient.PassedBy IsNot Nothing) Then
                If x_dailytransferclient.PassedBy = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("PassedBy"), DbType.Int32, x_dailytransferclient.PassedBy)
                End If
            End If
            If (x_dailytransferclient.CreatedBy IsNot Nothing) Then
                If x_dailytransferclient.CreatedBy = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, x_dailytransferclient.CreatedBy)
                End If
            End If
            If (x_dailytransferclient.CreatedOn IsNot Nothing) Then
                If x_dailytransferclient.CreatedOn = DateTime.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, x_dailytransferclient.CreatedOn)
                End If
            End If
            If (x_dailytransferclient.LastModifiedBy IsNot Nothing) Then
                If x_dailytransferclient.LastModifiedBy = Integer.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, x_dailytransferclient.LastModifiedBy)
                End If
            End If
            If (x_dailytransferclient.LastModifiedOn IsNot Nothing) Then
                If x_dailytransferclient.LastModifiedOn = DateTime.MinValue Then
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_dailytransferclient.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only when the WHERE clause refers to it. It is read
            ' straight from the object, so the object's current DailyTransferClientId decides
            ' which row changes.
            If String.IsNullOrEmpty(criteria) Then
                genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("DailyTransferClientId"), DbType.Int32, x_dailytransferclient.DailyTransferClientId)
            End If
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows the statement changed, which
                    ' becomes this method's result.
                    returnValue = CInt(genericDatabase.ExecuteNonQuery(dbCommand))
                Else
                    returnValue = CInt(genericDatabase.ExecuteNonQuery(dbCommand, CType(transaction, DbTransaction)))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return returnValue
        End Function


#End Region

#Region "Delete Method"

        ''' <summary>
        ''' Deletes the single row whose key equals the object's DailyTransferClientId, on the
        ''' default connection without a transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailytransferclient As x_DailyTransferClient) As Integer
            Dim returnValue As Integer
            returnValue = Delete(x_dailytransferclient, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction; the caller commits or rolls back.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction) As Integer
            Dim returnValue As Integer
            returnValue = Delete(x_dailytransferclient, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction, with the named connection string
        ''' choosing the Database.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer
            returnValue = Delete(x_dailytransferclient, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes every row matching the criteria. The object argument is Nothing, so the criteria
        ''' must not be empty: an empty criteria makes the worker read DailyTransferClientId from
        ''' Nothing and throw NullReferenceException.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim returnValue As Integer
            returnValue = Delete(Nothing, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Criteria-based delete on the named connection; the same non-empty criteria requirement
        ''' applies.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer
            returnValue = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction; the criteria must be non-empty
        ''' for the same reason.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal Transaction As DbTransaction) As Integer
            Dim returnValue As Integer
            returnValue = Delete(Nothing, criteria, Transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Worker for every Delete overload. A non-empty criteria takes priority and the object is
        ''' then never read. Otherwise the object must be non-Nothing so its key can be bound.
        ''' Returns the number of rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailytransferclient As x_DailyTransferClient, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim genericDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim returnValue As Integer
            Dim sqlCommand As StringBuilder = New StringBuilder
            sqlCommand.AppendFormat("delete from x_DailyTransferClient")
            ' Example: criteria "AgentClientId = 7" gives "delete from x_DailyTransferClient where
            ' AgentClientId = 7". An empty criteria gives the parameterized key form instead.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where DailyTransferClientId =  {0}", genericDatabase.BuildParameterName("DailyTransferClientId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = genericDatabase.GetSqlStringCommand(sqlCommand.ToString())
            ' The key parameter is bound only for the key form, matching the placeholder added
            ' above.
            If String.IsNullOrEmpty(criteria) Then
                genericDatabase.AddInParameter(dbCommand, genericDatabase.BuildParameterName("DailyTransferClientId"), DbType.Int32, x_dailytransferclient.DailyTransferClientId)
            End If
            Try
                If transaction Is Nothing Then
                    returnValue = CInt(genericDatabase.ExecuteNonQuery(dbCommand))
                Else
                    returnValue = CInt(genericDatabase.ExecuteNonQuery(dbCommand, CType(transaction, DbTransaction)))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return returnValue
        End Function

#End Region

#Region "Retrieve Methods"



        ''' <summary>
        ''' Worker for every Retrieve overload. Returns a list that is empty, not Nothing, when no
        ''' row matches, and opens no transaction.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DailyTransferClient)


            ' "select *" returns every column that BuildList looks up by name. A column it reads
            ' that is missing from the result makes that lookup throw.
            Dim sqlCommand As String = "select * from x_DailyTransferClient"

            ' An empty or Nothing criteria leaves out the WHERE clause, so the whole table is
            ' returned.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            Dim genericDatabase As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(genericDatabase.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                ' The whole list is materialised before the Finally block runs, so closing the
                ' reader afterwards does not cut the result short.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed on both success and failure, which releases it even when
                ' BuildList throws partway through.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Returns every row from the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_DailyTransferClient)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Filters with the given criteria on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DailyTransferClient)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Builds the criteria from the integer itself, for example 42 becomes
        ''' "DailyTransferClientId = 42", and reuses Retrieve.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal dailytransferclientid As Integer, ByVal connectionStringName As String) As x_DailyTransferClient
            Dim x_dailytransferclientList As List(Of x_DailyTransferClient) = Retrieve(String.Format("DailyTransferClientId = {0}", dailytransferclientid), connectionStringName)
            ' Nothing assigned to an Integer compares as 0, so this returns Nothing when no row
            ' matched. If several rows matched, the first one in reader order is returned.
            If x_dailytransferclientList.Count = Nothing Then
                Return Nothing
            End If
            Return x_dailytransferclientList(0)
        End Function

        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal dailytransferclientid As Integer) As x_DailyTransferClient
            Return RetrieveByKey(dailytransferclientid, String.Empty)
        End Function

#End Region

#Region "Build Methods"

        ''' <summary>
        ''' Reads forward through the reader and creates one new object per row. Values are
        ''' converted with CInt, CDec, CDate and CStr, so the column types must be convertible to
        ''' those types.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DailyTransferClient)
            Dim x_dailytransferclientList As List(Of x_DailyTransferClient) = New List(Of x_DailyTransferClient)
            Dim x_dailytransferclient As x_DailyTransferClient
            While dataReader.Read()
                x_dailytransferclient = New x_DailyTransferClient()
                ' A DBNull column is skipped, so the property keeps whatever value the
                ' x_DailyTransferClient constructor gave it.
                If Not IsDBNull(dataReader("DailyTransferClientId")) Then x_dailytransferclient.DailyTransferClientId = CInt(dataReader("DailyTransferClientId"))
                If Not IsDBNull(dataReader("AgentClientId")) Then x_dailytransferclient.AgentClientId = CInt(dataReader("AgentClientId"))
                If Not IsDBNull(dataReader("TransferToAgentClientId")) Then x_dailytransferclient.TransferToAgentClientId = CInt(dataReader("TransferToAgentClientId"))
                If Not IsDBNull(dataReader("TransactionType")) Then x_dailytransferclient.TransactionType = CInt(dataReader("TransactionType"))
                If Not IsDBNull(dataReader("TransactionAmount")) Then x_dailytransferclient.TransactionAmount = CDec(dataReader("TransactionAmount"))
                If Not IsDBNull(dataReader("ModeOfTransaction")) Then x_dailytransferclient.ModeOfTransaction = CInt(dataReader("ModeOfTransaction"))
                If Not IsDBNull(dataReader("TransactionDate")) Then x_dailytransferclient.TransactionDate = CDate(dataReader("TransactionDate"))
                If Not IsDBNull(dataReader("Narration")) Then x_dailytransferclient.Narration = CStr(dataReader("Narration"))
                If Not IsDBNull(dataReader("EnteredBy")) Then x_dailytransferclient.EnteredBy = CInt(dataReader("EnteredBy"))
                If Not IsDBNull(dataReader("PassedBy")) Then x_dailytransferclient.PassedBy = CInt(dataReader("PassedBy"))
                If Not IsDBNull(dataReader("CreatedBy")) Then x_dailytransferclient.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then x_dailytransferclient.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_dailytransferclient.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_dailytransferclient.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                x_dailytransferclientList.Add(x_dailytransferclient)
            End While
            Return x_dailytransferclientList
        End Function


        ''' <summary>
        ''' Copies DataTable rows into model objects by matching each public property name to a
        ''' column name. Every property needs a same-named column, or dr(prop.Name) throws. Values
        ''' are assigned without conversion, so column types must be assignable to the property
        ''' types. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DailyTransferClient)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim x_dailytransferclientList As New List(Of x_DailyTransferClient)
            ' This first instance only supplies the property list; a fresh object is created for
            ' each row.
            Dim x_dailytransferclient As New x_DailyTransferClient
            Dim properties() As System.Reflection.PropertyInfo = x_dailytransferclient.GetType.GetProperties()
            Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                x_dailytransferclient = New x_DailyTransferClient()
                For Each prop As System.Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing on the property, which leaves value-type properties
                    ' at their defaults or Nullable ones empty.
                    If (dr(prop.Name) Is DBNull.Value) Then
                        prop.SetValue(x_dailytransferclient, Nothing, Nothing)
                    Else
                        prop.SetValue(x_dailytransferclient, dr(prop.Name), Nothing)
                    End If
                Next
                x_dailytransferclientList.Add(x_dailytransferclient)
            Next
            x_dailytransferclient = Nothing
            properties = Nothing
            Return x_dailytransferclientList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property, using the first element's
        ''' runtime type to get the property list, so all elements are expected to share that type.
        ''' An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_dailytransferclientList As List(Of x_DailyTransferClient)) As DataTable
            If x_dailytransferclientList.Count = 0 Then Return Nothing
            Dim properties() As System.Reflection.PropertyInfo = x_dailytransferclientList(0).GetType.GetProperties()
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As System.Reflection.PropertyInfo = properties(i)
                ' A DataColumn cannot be declared with a Nullable type, so the generic argument is
                ' taken from the type name. "System.Nullable`1[System.Int32]" becomes
                ' "[System.Int32]" and then "System.Int32", which Type.GetType resolves without
                ' throwing and ignoring case.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While
            Dim dr As DataRow
            i = 0
            While i < x_dailytransferclientList.Count
                Dim x_dailytransferclient As x_DailyTransferClient = x_dailytransferclientList(i)
                dr = dt.NewRow
                For Each [property] As System.Reflection.PropertyInfo In properties
                    ' Nothing values become DBNull, because DataRow stores a missing value as
                    ' DBNull rather than Nothing.
                    If [property].GetValue(x_dailytransferclient, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(x_dailytransferclient, Nothing)
                    End If
                Next
                ' Each row is added to the table only after every property has been copied into
                ' it.
                dt.Rows.Add(dr)
                i = i + 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End Function
#End Region

    End Class
End Namespace
