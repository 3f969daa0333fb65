#Region "Namespace(s) required"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Static data access for the al_ProcessedAlerts table: insert, partial update, delete,
    ''' retrieve, and conversion between entity lists and DataTables. The class keeps no state. Each
    ''' public overload only fills in defaults and forwards to one full-parameter worker per
    ''' operation. The worker resolves the Database, builds SQL text with provider-specific
    ''' parameter names, binds values, and runs the command either on its own or inside the caller's
    ''' transaction.
    ''' </summary>
    Public Class al_ProcessedAlertsDalc
#Region "Insert Method(s) Generation"

        ''' <summary>
        ''' Passes a throwaway local by reference, so the identity the insert produces is discarded.
        ''' It uses the default connection and no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts)
            Dim ProcessedAlertId As Integer = 0
            Insert(al_processedalerts, CType(Nothing, DbTransaction), String.Empty, ProcessedAlertId)
        End Sub


        ''' <summary>
        ''' Same as the simplest overload, except the Database comes from the named connection
        ''' string. The new identity is still discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByVal connectionStringName As String)
            Dim processedAlertId As Integer = 0
            Insert(al_processedalerts, CType(Nothing, DbTransaction), connectionStringName, processedAlertId)
        End Sub

        ''' <summary>
        ''' The caller's variable receives the new row's identity through the ByRef parameter once
        ''' the insert succeeds. The default connection is used and there is no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByRef ProcessedAlertId As Integer)
            Insert(al_processedalerts, CType(Nothing, DbTransaction), String.Empty, ProcessedAlertId)
        End Sub

        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByVal connectionStringName As String, ByRef ProcessedAlertId As Integer)
            Insert(al_processedalerts, CType(Nothing, DbTransaction), connectionStringName, ProcessedAlertId)
        End Sub

        ''' <summary>
        ''' The connection name is empty, so the worker still builds the default Database. It uses
        ''' that Database to name parameters and to execute inside the given transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction, ByRef ProcessedAlertId As Integer)
            Insert(al_processedalerts, transaction, String.Empty, ProcessedAlertId)
        End Sub

        ''' <summary>
        ''' The new identity goes into a local and is dropped. Use the ByRef overloads when the key
        ''' is needed.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim processedAlertId As Integer = 0
            Insert(al_processedalerts, transaction, connectionStringName, processedAlertId)
        End Sub

        ''' <summary>
        ''' This overload runs inside the transaction on the default connection and discards the
        ''' generated identity.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction)
            Dim processedAlertId As Integer = 0
            Insert(al_processedalerts, transaction, String.Empty, processedAlertId)
        End Sub
        ''' <summary>
        ''' The worker every Insert overload reaches. ProcessedAlertId is not in the column list,
        ''' because the database assigns it. The same batch ends with scope_identity(), so
        ''' ExecuteScalar returns the new key and the caller needs no second round trip.
        ''' </summary>
        Public Shared Sub Insert(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ProcessedAlertId As Integer)
            Dim db As Database

            ' A Nothing or empty name falls back to the default connection string name from
            ' ConfigManager. Any other value must name a configured connection, or DatabaseFactory
            ' cannot create the Database.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim paramValue As Object

            ' Each placeholder must sit at the same position as its column in the list above. With
            ' a SQL Server provider, BuildParameterName turns AlertId into @AlertId, so the text
            ' reads "insert into al_ProcessedAlerts([AlertId], ...) values( @AlertId,
            ' @ProcessedDate, ...) select scope_identity()".
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into al_ProcessedAlerts(")
            sqlCommand.Append("[AlertId], [ProcessedDate], [AccountId], [AlertMessage], [DefaultDate], [ExtraInfo1], [ExtraInfo2], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AlertId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ProcessedDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AlertMessage"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DefaultDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExtraInfo1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExtraInfo2"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' scope_identity() returns the identity created in this batch's scope, so identities
            ' created by other scopes do not leak into the result.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
            ' The integer columns map only Nothing to NULL. Unlike Update, an Int32.MinValue here
            ' is sent as an actual value.
            If al_processedalerts.AlertId IsNot Nothing Then
                paramValue = al_processedalerts.AlertId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AlertId"), DbType.Int32, paramValue)
            ' Date columns treat both Nothing and DateTime.MinValue as NULL. AndAlso
            ' short-circuits, so .Value is never read on an empty nullable.
            If al_processedalerts.ProcessedDate IsNot Nothing AndAlso al_processedalerts.ProcessedDate.Value <> DateTime.MinValue Then
                paramValue = al_processedalerts.ProcessedDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ProcessedDate"), DbType.DateTime, paramValue)
            If al_processedalerts.AccountId IsNot Nothing Then
                paramValue = al_processedalerts.AccountId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)
            ' For strings, only Nothing becomes NULL. An empty string is stored as an empty
            ' string.
            If al_processedalerts.AlertMessage IsNot Nothing Then
                paramValue = al_processedalerts.AlertMessage
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AlertMessage"), DbType.String, paramValue)
            If al_processedalerts.DefaultDate IsNot Nothing AndAlso al_processedalerts.DefaultDate.Value <> DateTime.MinValue Then
                paramValue = al_processedalerts.DefaultDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DefaultDate"), DbType.DateTime, paramValue)
            If al_processedalerts.ExtraInfo1 IsNot Nothing Then
                paramValue = al_processedalerts.ExtraInfo1
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInfo1"), DbType.String, paramValue)
            If al_processedalerts.ExtraInfo2 IsNot Nothing Then
                paramValue = al_processedalerts.ExtraInfo2
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInfo2"), DbType.String, paramValue)
            If al_processedalerts.CreatedBy IsNot Nothing Then
                paramValue = al_processedalerts.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            If al_processedalerts.CreatedOn IsNot Nothing AndAlso al_processedalerts.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = al_processedalerts.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If al_processedalerts.LastModifyBy IsNot Nothing Then
                paramValue = al_processedalerts.LastModifyBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
            If al_processedalerts.LastModifiedOn IsNot Nothing AndAlso al_processedalerts.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = al_processedalerts.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            ' Without a transaction, the Database opens and closes its own connection for this
            ' call. With one, the command runs on the transaction's connection, and commit or
            ' rollback stays with the caller.
            Try
                If transaction Is Nothing Then
                    ' scope_identity() comes back as a numeric value, so CType narrows it to
                    ' Integer before it is written to the ByRef parameter.
                    ProcessedAlertId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    ProcessedAlertId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                ' If execution fails, the exception reaches the caller and the ByRef
                ' ProcessedAlertId keeps whatever value it had before the call.
                Throw ex
            Finally
                ' The close runs only when no transaction was passed. A transaction's connection
                ' must stay open until the caller commits or rolls back.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Method(s) Generation"
        ''' <summary>
        ''' Passing no criteria makes the worker target the single row whose key equals the entity's
        ''' ProcessedAlertId.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts) As Integer
            Dim rowsAffected As Integer = Update(al_processedalerts, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload updates by the entity's key inside the caller's transaction, on the
        ''' default connection.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(al_processedalerts, CType(Nothing, String), transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload updates by key inside the transaction, with the Database resolved from the
        ''' named connection.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(al_processedalerts, CType(Nothing, String), transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' The criteria text goes into the statement verbatim after "where", and ProcessedAlertId
        ''' is then not bound. For example, "AccountId = 7" would apply the same SET list to every
        ''' row of that account.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts, ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Update(al_processedalerts, criteria, CType(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload updates by criteria on the named connection, without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(al_processedalerts, criteria, CType(Nothing, DbTransaction), connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload updates by criteria inside the caller's transaction, on the default
        ''' connection.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(al_processedalerts, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This is a partial update. A property left as Nothing is left out of the SET list, so its
        ''' column keeps its value. Int32.MinValue or DateTime.MinValue writes NULL. Strings have no
        ''' such marker, so this method cannot set a string column to NULL. The function returns the
        ''' affected-row count.
        ''' </summary>
        Public Shared Function Update(ByVal al_processedalerts As al_ProcessedAlerts, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder()

            ' The builder starts empty because the "update ... set" prefix is only inserted at the
            ' end. So a non-empty builder means an assignment already exists and needs a comma
            ' before the next one.
            If al_processedalerts.AlertId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AlertId = {0}", db.BuildParameterName("AlertId"))
            End If
            If al_processedalerts.ProcessedDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ProcessedDate = {0}", db.BuildParameterName("ProcessedDate"))
            End If
            ' AccountId is added here in fixed order. The binding block below must test exactly
            ' the same condition, or a placeholder would have no parameter.
            If al_processedalerts.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If al_processedalerts.AlertMessage IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AlertMessage = {0}", db.BuildParameterName("AlertMessage"))
            End If
            If al_processedalerts.DefaultDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DefaultDate = {0}", db.BuildParameterName("DefaultDate"))
            End If
            ' For example, an entity with only ExtraInfo1 = "a" and ExtraInfo2 = "b" set builds
            ' "ExtraInfo1 = @ExtraInfo1, ExtraInfo2 = @ExtraInfo2" on a SQL Server provider.
            If al_processedalerts.ExtraInfo1 IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ExtraInfo1 = {0}", db.BuildParameterName("ExtraInfo1"))
            End If
            If al_processedalerts.ExtraInfo2 IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ExtraInfo2 = {0}", db.BuildParameterName("ExtraInfo2"))
            End If
            If al_processedalerts.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' The CreatedOn assignment is added whenever the property has a value, including
            ' DateTime.MinValue. That value is turned into NULL only at binding time.
            If al_processedalerts.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If al_processedalerts.LastModifyBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If al_processedalerts.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' When no property has a value, the function returns 0 without executing any command,
            ' because an empty SET list would be invalid SQL.
            If sqlCommand.Length = 0 Then
                Return 0
            End If
            ' With empty criteria, the WHERE clause is keyed on the ProcessedAlertId parameter
            ' bound further down. Otherwise the caller's text is used and no key parameter is
            ' added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  ProcessedAlertId = {0}", db.BuildParameterName("ProcessedAlertId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted at position 0 only now. For an entity with only AlertMessage
            ' set and key 5, the final text is "update al_ProcessedAlerts set AlertMessage =
            ' @AlertMessage  where  ProcessedAlertId = @ProcessedAlertId", with the key bound as
            ' 5.
            sqlCommand.Insert(0, "update al_ProcessedAlerts set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' Binding repeats each IsNot Nothing test from the SET block, so every placeholder
            ' gets exactly one parameter. Int32.MinValue is the marker for writing NULL to an
            ' integer column.
            If al_processedalerts.AlertId IsNot Nothing Then
                If al_processedalerts.AlertId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AlertId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AlertId"), DbType.Int32, al_processedalerts.AlertId)
                End If
            End If
            If al_processedalerts.ProcessedDate IsNot Nothing Then
                If al_processedalerts.ProcessedDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProcessedDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProcessedDate"), DbType.DateTime, al_processedalerts.ProcessedDate)
                End If
            End If
            If al_processedalerts.AccountId IsNot Nothing Then
                If al_processedalerts.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, al_processedalerts.AccountId)
                End If
            End If
            ' String columns are bound as they are. An empty string is written as an empty string,
            ' not NULL.
            If al_processedalerts.AlertMessage IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AlertMessage"), DbType.String, al_processedalerts.AlertMessage)
            End If
            If al_processedalerts.DefaultDate IsNot Nothing Then
                If al_processedalerts.DefaultDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DefaultDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DefaultDate"), DbType.DateTime, al_processedalerts.DefaultDate)
                End If
            End If
            If al_processedalerts.ExtraInfo1 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInfo1"), DbType.String, al_processedalerts.ExtraInfo1)
            End If
            If al_processedalerts.ExtraInfo2 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInfo2"), DbType.String, al_processedalerts.ExtraInfo2)
            End If
            If al_processedalerts.CreatedBy IsNot Nothing Then
                If al_processedalerts.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, al_processedalerts.CreatedBy)
                End If
            End If
            If al_processedalerts.CreatedOn IsNot Nothing Then
                If al_processedalerts.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, al_processedalerts.CreatedOn)
                End If
            End If
            If al_processedalerts.LastModifyBy IsNot Nothing Then
                If al_processedalerts.LastModifyBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, al_processedalerts.LastModifyBy)
                End If
            End If
            If al_processedalerts.LastModifiedOn IsNot Nothing Then
                If al_processedalerts.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, al_processedalerts.LastModifiedOn)
                End If
            End If
            ' The key is bound only when the WHERE clause was built from ProcessedAlertId, which
            ' mirrors the criteria test above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ProcessedAlertId"), DbType.Int32, al_processedalerts.ProcessedAlertId)
            End If

            ' ExecuteNonQuery returns the number of rows matched and changed. A result of 0 means
            ' no row met the WHERE clause.
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The command's connection is closed only when the call owns it. A transaction's
                ' connection stays open for the caller.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
#End Region

#Region "Delete Method(s) Generation"
        ''' <summary>
        ''' This overload deletes the single row whose key equals the entity's ProcessedAlertId,
        ''' using the default connection.
        ''' </summary>
        Public Shared Function Delete(ByVal al_processedalerts As al_ProcessedAlerts) As Integer
            Dim rowsAffected As Integer = Delete(al_processedalerts, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload deletes by the entity's key inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(al_processedalerts, CType(Nothing, String), transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload deletes by key inside the transaction, with the Database resolved from the
        ''' named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal al_processedalerts As al_ProcessedAlerts, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(al_processedalerts, CType(Nothing, String), transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' The entity passed on is Nothing, and the worker reads the entity only when criteria is
        ''' empty. These criteria-only overloads therefore need a non-empty criteria string.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Delete(CType(Nothing, al_ProcessedAlerts), criteria, CType(Nothing, DbTransaction), String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload deletes by criteria on the named connection, without a transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(CType(Nothing, al_ProcessedAlerts), criteria, CType(Nothing, DbTransaction), connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This overload deletes by criteria inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(CType(Nothing, al_ProcessedAlerts), criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' This worker serves every Delete overload. It builds "delete from al_ProcessedAlerts"
        ''' with either a key-based or a caller-supplied WHERE clause, and returns the number of
        ''' rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal al_processedalerts As al_ProcessedAlerts, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from al_ProcessedAlerts")
            ' Empty criteria target one row by its key. Otherwise the criteria text is appended
            ' verbatim, so "AccountId = 7" removes every row of that account.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ProcessedAlertId =  {0}", db.BuildParameterName("ProcessedAlertId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
            ' The key parameter exists only in the key-based form. Here al_processedalerts must
            ' not be Nothing.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ProcessedAlertId"), DbType.Int32, al_processedalerts.ProcessedAlertId)
            End If

            ' On its own, the delete commits at once. Inside a transaction, it is undone if the
            ' caller rolls back.
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when no transaction was passed, as in Insert
                ' and Update.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
#End Region

#Region "Retrieve Method(s) Generation"
        ''' <summary>
        ''' The criteria become the WHERE clause as given, and empty criteria select every row.
        ''' Because of the Return inside Try, BuildList reads the whole reader before Finally closes
        ''' it, so the returned list is fully built.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of al_ProcessedAlerts)
            Dim commandText As String
            commandText = "select * from al_ProcessedAlerts"
            If Not String.IsNullOrEmpty(criteria) Then
                commandText += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim reader As DbDataReader = Nothing
            Try
                ' This reader overload opens its own connection and never takes a transaction, so
                ' rows written but not yet committed by a caller's transaction follow the
                ' database's isolation rules.
                reader = db.ExecuteReader(CommandType.Text, commandText)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader also releases the connection the Database opened for it.
                If Not reader Is Nothing Then
                    If Not reader.IsClosed Then
                        reader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' This overload returns every row through the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of al_ProcessedAlerts)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This overload returns the rows matching the criteria, using the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of al_ProcessedAlerts)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The integer key is formatted into the criteria, so key 42 becomes "ProcessedAlertId =
        ''' 42". The function returns the first match, or Nothing when the list is empty.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal processedalertid As Integer, ByVal connectionStringName As String) As al_ProcessedAlerts
            Dim al_processedalertslist As List(Of al_ProcessedAlerts) = Retrieve(String.Format("ProcessedAlertId = {0}", processedalertid), connectionStringName)
            If al_processedalertslist.Count = 0 Then
                Return Nothing
            Else
                Return al_processedalertslist(0)
            End If
        End Function

        ''' <summary>
        ''' This overload looks up by key on the default connection. It returns Nothing when no row
        ''' has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal processedalertid As Integer) As al_ProcessedAlerts
            Return RetrieveByKey(processedalertid, String.Empty)
        End Function


        ' *********************************************************************************************
        ' BuildList function is invoked from all Retrieve() prototypes to build the list
        ' of the entity starting type.
        ' *********************************************************************************************
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of al_ProcessedAlerts)

            ' Columns are read by name, so column order in "select *" does not matter. Every named
            ' column must still be present in the result, or the indexer throws.
            Dim al_processedalertsList As New List(Of al_ProcessedAlerts)
            Dim al_processedalerts As al_ProcessedAlerts
            ' Each Read advances one row. An empty result gives an empty list, not Nothing, and
            ' RetrieveByKey relies on that for its Count check.
            While dataReader.Read()
                al_processedalerts = New al_ProcessedAlerts()

                ' A NULL column leaves that property at the value a new al_ProcessedAlerts has.
                ' Non-NULL values are cast to the property's type.
                If Not (IsDBNull(dataReader("ProcessedAlertId"))) Then al_processedalerts.ProcessedAlertId = CType(dataReader("ProcessedAlertId"), Integer)
                If Not (IsDBNull(dataReader("AlertId"))) Then al_processedalerts.AlertId = CType(dataReader("AlertId"), Integer)
                If Not (IsDBNull(dataReader("ProcessedDate"))) Then al_processedalerts.ProcessedDate = CType(dataReader("ProcessedDate"), DateTime)
                If Not (IsDBNull(dataReader("AccountId"))) Then al_processedalerts.AccountId = CType(dataReader("AccountId"), Integer)
                If Not (IsDBNull(dataReader("AlertMessage"))) Then al_processedalerts.AlertMessage = CType(dataReader("AlertMessage"), String)
                If Not (IsDBNull(dataReader("DefaultDate"))) Then al_processedalerts.DefaultDate = CType(dataReader("DefaultDate"), DateTime)
                If Not (IsDBNull(dataReader("ExtraInfo1"))) Then al_processedalerts.ExtraInfo1 = CType(dataReader("ExtraInfo1"), String)
                If Not (IsDBNull(dataReader("ExtraInfo2"))) Then al_processedalerts.ExtraInfo2 = CType(dataReader("ExtraInfo2"), String)
                If Not (IsDBNull(dataReader("CreatedBy"))) Then al_processedalerts.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                If Not (IsDBNull(dataReader("CreatedOn"))) Then al_processedalerts.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not (IsDBNull(dataReader("LastModifyBy"))) Then al_processedalerts.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then al_processedalerts.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                al_processedalertsList.Add(al_processedalerts)
            End While
            Return al_processedalertsList

        End Function
#End Region

        ''' <summary>
        ''' Unlike BuildList, this returns Nothing for a table with no rows. Every public property
        ''' of al_ProcessedAlerts must have a column with the same name in dt, and each value must
        ''' suit the property's type, because values are assigned by reflection without conversion.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of al_ProcessedAlerts)
            If dt.Rows.Count = 0 Then Return Nothing

            Dim al_processedalertsList As New List(Of al_ProcessedAlerts)
            ' This first instance is used only to read the property list once. Each row then gets
            ' its own new instance.
            Dim al_processedalerts As New al_ProcessedAlerts
            Dim properties As System.Reflection.PropertyInfo() = al_processedalerts.GetType.GetProperties

            Dim row As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                al_processedalerts = New al_ProcessedAlerts
                For Each prop As System.Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing, so nullable properties end up empty rather than
                    ' holding DBNull.
                    If row.Item(prop.Name) Is DBNull.Value Then
                        prop.SetValue(al_processedalerts, Nothing, Nothing)
                    Else
                        prop.SetValue(al_processedalerts, row.Item(prop.Name), Nothing)
                    End If
                Next
                al_processedalertsList.Add(al_processedalerts)
            Next
            al_processedalerts = Nothing
            properties = Nothing
            Return al_processedalertsList
        End Function

        ''' <summary>
        ''' This returns Nothing for an empty list. Columns are taken from the runtime type of the
        ''' first item, and the same properties are read from every item.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal al_processedalertsList As List(Of al_ProcessedAlerts)) As DataTable
            If al_processedalertsList.Count = 0 Then Return Nothing

            Dim properties As System.Reflection.PropertyInfo() = al_processedalertsList(0).GetType.GetProperties
            Dim dt As New DataTable
            Dim i As Integer = 0
            While (i < properties.Length)
                Dim [property] As System.Reflection.PropertyInfo = properties(i)
                ' A DataColumn is given the plain underlying type. For a generic property type,
                ' the text between the brackets is extracted: "System.Nullable`1[System.Int32]"
                ' becomes "System.Int32". Type.GetType then resolves it, with throwOnError False
                ' and ignoreCase True.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i = (i + 1)
            End While
            Dim al_processedalerts As al_ProcessedAlerts
            Dim row As DataRow
            i = 0
            While (i < al_processedalertsList.Count)
                al_processedalerts = al_processedalertsList(i)
                row = dt.NewRow
                Dim j As Integer = 0
                While (j < properties.Length)
                    Dim [property] As System.Reflection.PropertyInfo = properties(j)
                    ' A property that is Nothing becomes DBNull.Value in the row, which is the
                    ' reverse of the mapping in ToListOfObjects.
                    If [property].GetValue(al_processedalerts, Nothing) Is Nothing Then
                        row.Item([property].Name) = DBNull.Value
                    Else
                        row.Item([property].Name) = [property].GetValue(al_processedalerts, Nothing)
                    End If
                    j = (j + 1)
                End While
                ' Rows are added in list order, so row i of the table corresponds to item i of the
                ' list.
                dt.Rows.Add(row)
                i = (i + 1)
            End While
            row = Nothing
            properties = Nothing
            Return dt
        End Function

    End Class
End Namespace
