#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region
Namespace DataAccessLayer

    ''' <summary>
    ''' Stateless data-access helpers for the h_Promotion table. Each operation has several
    ''' overloads that fill in defaults and call one full-parameter method. That method picks the
    ''' database, builds the SQL with provider-specific parameter names from db.BuildParameterName,
    ''' binds values and runs the command. If a transaction is supplied, the command runs on it and
    ''' the connection is left for the caller to manage.
    ''' </summary>
    Public Class h_PromotionDalc

        ''' <summary>
        ''' Uses the configured default connection (empty name) and no transaction. The new row's
        ''' identity is written to a local variable and is not returned to the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion)
            Dim PromotionId As Integer = 0
            h_PromotionDalc.Insert(h_promotion, Nothing, String.Empty, PromotionId)
        End Sub


        ''' <summary>
        ''' Same as the simplest overload, but runs against the named connection string instead of
        ''' the configured default.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByVal connectionStringName As String)
            Dim PromotionId As Integer = 0
            h_PromotionDalc.Insert(h_promotion, Nothing, connectionStringName, PromotionId)
        End Sub

        ''' <summary>
        ''' PromotionId is passed ByRef, so after the call it holds the identity value generated for
        ''' the inserted row.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByRef PromotionId As Integer)
            h_PromotionDalc.Insert(h_promotion, Nothing, String.Empty, PromotionId)
        End Sub

        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByVal connectionStringName As String, ByRef PromotionId As Integer)
            h_PromotionDalc.Insert(h_promotion, Nothing, connectionStringName, PromotionId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection and hands back the new
        ''' identity through PromotionId.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction, ByRef PromotionId As Integer)
            h_PromotionDalc.Insert(h_promotion, transaction, String.Empty, PromotionId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction; the generated identity is written to a local and
        ''' not returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim PromotionId As Integer = 0
            h_PromotionDalc.Insert(h_promotion, transaction, connectionStringName, PromotionId)
        End Sub

        ''' <summary>
        ''' Default connection and the caller's transaction; the generated identity is not returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction)
            Dim PromotionId As Integer = 0
            h_PromotionDalc.Insert(h_promotion, transaction, String.Empty, PromotionId)
        End Sub

        ''' <summary>
        ''' Full insert: writes all thirteen data columns, runs the batch with ExecuteScalar and
        ''' stores the resulting identity in PromotionId. The key column itself is never written, so
        ''' the database must generate it.
        ''' </summary>
        Public Shared Sub Insert(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PromotionId As Integer)
            Dim db As Database
            ' Both Nothing and an empty string fall back to ConfigManager.ConnectionStringName.
            ' Every overload that passes String.Empty therefore ends up here.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim cmdTxt As New StringBuilder

            cmdTxt.Append("insert into h_Promotion(")
            ' The column list and the placeholders appended below must stay in the same order and
            ' the same count. Adding a column means extending both lists and binding a matching
            ' parameter.
            cmdTxt.Append("[EmployeeId], [PromotionDate], [ReferenceNo], [DesignationId], [DesignationIdNew], [StepId], [IsConfirmed], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsDemotion]")
            cmdTxt.Append(") values( ")
            ' db.BuildParameterName adds the provider's parameter prefix. For example,
            ' "EmployeeId" becomes "@EmployeeId" with the SQL Server database class, so the same
            ' name must be used again when the parameter is added.
            cmdTxt.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("PromotionDate"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("ReferenceNo"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("DesignationId"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("DesignationIdNew"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("StepId"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("IsConfirmed"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            cmdTxt.AppendFormat(", {0}", db.BuildParameterName("IsDemotion"))
            cmdTxt.Append(")")
            ' Appending select scope_identity() to the same batch makes ExecuteScalar return the
            ' identity created by this insert in this scope, rather than one created by a trigger.
            cmdTxt.Append(" select scope_identity()")

            ' The finished text looks like "insert into h_Promotion([EmployeeId], ...) values(
            ' @EmployeeId, ...) select scope_identity()", and it is run as plain SQL text.
            cmd = db.GetSqlStringCommand(cmdTxt.ToString())

            Dim param As Object
            ' For every nullable property, a missing value is bound as DBNull so the column is
            ' stored as NULL. The param variable is reused for each column in turn.
            If h_promotion.EmployeeId.HasValue Then
                param = h_promotion.EmployeeId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, param)

            ' For dates, DateTime.MinValue also counts as no value. A PromotionDate of MinValue is
            ' therefore stored as NULL, while an integer of Int32.MinValue is inserted as that
            ' number here.
            If h_promotion.PromotionDate.HasValue AndAlso h_promotion.PromotionDate.Value <> DateTime.MinValue Then
                param = h_promotion.PromotionDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PromotionDate"), DbType.DateTime, param)

            ' Strings are sent as NULL only when they are Nothing; an empty string is stored as an
            ' empty string.
            If h_promotion.ReferenceNo IsNot Nothing Then
                param = h_promotion.ReferenceNo
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ReferenceNo"), DbType.String, param)

            If h_promotion.DesignationId.HasValue Then
                param = h_promotion.DesignationId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DesignationId"), DbType.Int32, param)

            If h_promotion.DesignationIdNew.HasValue Then
                param = h_promotion.DesignationIdNew
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DesignationIdNew"), DbType.Int32, param)

            If h_promotion.StepId.HasValue Then
                param = h_promotion.StepId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("StepId"), DbType.Int32, param)

            If h_promotion.IsConfirmed.HasValue Then
                param = h_promotion.IsConfirmed
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsConfirmed"), DbType.Boolean, param)

            If h_promotion.Remarks IsNot Nothing Then
                param = h_promotion.Remarks
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, param)

            If h_promotion.CreatedBy.HasValue Then
                param = h_promotion.CreatedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

            ' CreatedOn and LastModifiedOn follow the same MinValue-means-NULL rule as
            ' PromotionDate.
            If h_promotion.CreatedOn.HasValue AndAlso h_promotion.CreatedOn.Value <> DateTime.MinValue Then
                param = h_promotion.CreatedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

            If h_promotion.LastModifiedBy.HasValue Then
                param = h_promotion.LastModifiedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

            If h_promotion.LastModifiedOn.HasValue AndAlso h_promotion.LastModifiedOn.Value <> DateTime.MinValue Then
                param = h_promotion.LastModifiedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

            If h_promotion.IsDemotion.HasValue Then
                param = h_promotion.IsDemotion
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsDemotion"), DbType.Boolean, param)

            ' Without a transaction, the library opens and uses its own connection. With one, the
            ' command runs on that transaction's connection.
            Try
                If transaction Is Nothing Then
                    ' CInt converts the scalar returned by scope_identity() into the Integer
                    ' handed back through PromotionId.
                    PromotionId = CInt(db.ExecuteScalar(cmd))
                Else
                    PromotionId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection has to stay open so the caller can run more commands and then commit
                ' or roll back.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub


        ''' <summary>
        ''' With criteria Nothing, the update targets the row whose PromotionId matches the entity's
        ''' key.
        ''' </summary>
        Public Shared Function Update(ByVal h_promotion As h_Promotion) As Integer
            Return h_PromotionDalc.Update(h_promotion, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction, on the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction) As Integer
            Return h_PromotionDalc.Update(h_promotion, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return h_PromotionDalc.Update(h_promotion, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria text replaces the key filter, so every row it matches gets the same SET
        ''' values.
        ''' </summary>
        Public Shared Function Update(ByVal h_promotion As h_Promotion, ByVal criteria As String) As Integer
            Return h_PromotionDalc.Update(h_promotion, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal h_promotion As h_Promotion, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return h_PromotionDalc.Update(h_promotion, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal h_promotion As h_Promotion, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return h_PromotionDalc.Update(h_promotion, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Full update: builds a SET clause only from properties that carry a value, so unset
        ''' properties leave their columns unchanged. Returns the number of rows affected, or 0
        ''' without touching the database when nothing is set.
        ''' </summary>
        Public Shared Function Update(ByVal h_promotion As h_Promotion, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            ' The builder starts empty, and that emptiness is what decides whether a comma is
            ' needed before each assignment.
            Dim cmdTxt As New StringBuilder


            If h_promotion.EmployeeId.HasValue Then
                ' A separator is written only after the first assignment. For example, with only
                ' StepId and Remarks set, the text becomes "StepId = @StepId, Remarks = @Remarks".
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If

            ' Unlike Insert, this only tests HasValue, so a MinValue date still produces an
            ' assignment; it is bound as DBNull further down.
            If h_promotion.PromotionDate.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("PromotionDate = {0}", db.BuildParameterName("PromotionDate"))
            End If

            ' A string column is included whenever it is not Nothing, even if it is empty.
            If h_promotion.ReferenceNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("ReferenceNo = {0}", db.BuildParameterName("ReferenceNo"))
            End If

            If h_promotion.DesignationId.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId"))
            End If

            If h_promotion.DesignationIdNew.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("DesignationIdNew = {0}", db.BuildParameterName("DesignationIdNew"))
            End If

            If h_promotion.StepId.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("StepId = {0}", db.BuildParameterName("StepId"))
            End If

            If h_promotion.IsConfirmed.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("IsConfirmed = {0}", db.BuildParameterName("IsConfirmed"))
            End If

            If h_promotion.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If h_promotion.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If h_promotion.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If h_promotion.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If h_promotion.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If h_promotion.IsDemotion.HasValue Then
                If Not String.IsNullOrEmpty(cmdTxt.ToString()) Then
                    cmdTxt.Append(", ")
                End If
                cmdTxt.AppendFormat("IsDemotion = {0}", db.BuildParameterName("IsDemotion"))
            End If

            ' With no property set there is nothing to assign, so the method returns 0. That
            ' result looks the same as an update that matched no rows.
            If cmdTxt.Length = 0 Then
                Return 0
            End If

            ' When criteria is empty, the filter is the entity's key. Otherwise the criteria text
            ' is appended verbatim as the WHERE clause, and no PromotionId parameter is bound.
            If String.IsNullOrEmpty(criteria) Then
                cmdTxt.AppendFormat("  where  PromotionId = {0}", db.BuildParameterName("PromotionId"))
            Else
                cmdTxt.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted at position 0 only now, because the comma
            ' checks above depended on the builder holding nothing but assignments.
            cmdTxt.Insert(0, "update h_Promotion set ")

            ' Example of the finished text: "update h_Promotion set StepId = @StepId  where
            ' PromotionId = @PromotionId".
            cmd = db.GetSqlStringCommand(cmdTxt.ToString)

            ' Parameters are added under exactly the same conditions as the SET fragments above,
            ' so each placeholder has one bound value. Any change to one block needs the same
            ' change in the other.
            If h_promotion.EmployeeId.HasValue Then
                ' Because Nothing means leave the column alone, Int32.MinValue is how a caller
                ' sets an integer column to NULL. For example, StepId = Int32.MinValue writes
                ' "StepId = @StepId" and binds DBNull.
                If h_promotion.EmployeeId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, h_promotion.EmployeeId)
                End If
            End If

            If h_promotion.PromotionDate.HasValue Then
                ' DateTime.MinValue plays the same role for date columns: the assignment is kept
                ' and NULL is bound.
                If h_promotion.PromotionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PromotionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PromotionDate"), DbType.DateTime, h_promotion.PromotionDate)
                End If
            End If

            ' Strings have no NULL marker here. Nothing skips the column, so this method can set a
            ' string to empty but cannot clear it to NULL.
            If h_promotion.ReferenceNo IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("ReferenceNo"), DbType.String, h_promotion.ReferenceNo)
            End If

            If h_promotion.DesignationId.HasValue Then
                If h_promotion.DesignationId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DesignationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DesignationId"), DbType.Int32, h_promotion.DesignationId)
                End If
            End If

            If h_promotion.DesignationIdNew.HasValue Then
                If h_promotion.DesignationIdNew.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DesignationIdNew"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DesignationIdNew"), DbType.Int32, h_promotion.DesignationIdNew)
                End If
            End If

            If h_promotion.StepId.HasValue Then
                If h_promotion.StepId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("StepId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("StepId"), DbType.Int32, h_promotion.StepId)
                End If
            End If

            ' Booleans have no NULL marker either; only true or false can be written.
            If h_promotion.IsConfirmed.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsConfirmed"), DbType.Boolean, h_promotion.IsConfirmed)
            End If

            If h_promotion.Remarks IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, h_promotion.Remarks)
            End If

            If h_promotion.CreatedBy.HasValue Then
                If h_promotion.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, h_promotion.CreatedBy)
                End If
            End If

            If h_promotion.CreatedOn.HasValue Then
                If h_promotion.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_promotion.CreatedOn)
                End If
            End If

            If h_promotion.LastModifiedBy.HasValue Then
                If h_promotion.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_promotion.LastModifiedBy)
                End If
            End If

            If h_promotion.LastModifiedOn.HasValue Then
                If h_promotion.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_promotion.LastModifiedOn)
                End If
            End If

            If h_promotion.IsDemotion.HasValue Then
                db.AddInParameter(cmd, db.BuildParameterName("IsDemotion"), DbType.Boolean, h_promotion.IsDemotion)
            End If

            ' The key parameter is bound only when the key filter was chosen above, so it matches
            ' the placeholder exactly when that placeholder exists.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("PromotionId"), DbType.Int32, h_promotion.PromotionId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the count of rows changed, which becomes this
                    ' method's result.
                    Return CInt(db.ExecuteNonQuery(cmd))
                Else
                    Return CInt(db.ExecuteNonQuery(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when the method did not run on a
                ' caller's transaction.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row whose PromotionId matches the entity's key.
        ''' </summary>
        Public Shared Function Delete(ByVal h_promotion As h_Promotion) As Integer
            Return h_PromotionDalc.Delete(h_promotion, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction) As Integer
            Return h_PromotionDalc.Delete(h_promotion, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal h_promotion As h_Promotion, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return h_PromotionDalc.Delete(h_promotion, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing for the entity, so the criteria must not be empty.
        ''' An empty criteria sends the method down the key path, which reads PromotionId from that
        ''' Nothing entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return h_PromotionDalc.Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return h_PromotionDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return h_PromotionDalc.Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full delete: removes either the single row keyed by h_promotion.PromotionId or every row
        ''' matched by criteria. Returns the number of rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal h_promotion As h_Promotion, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim cmdTxt As New StringBuilder()

            cmdTxt.AppendFormat("delete from h_Promotion")
            ' When criteria is given, the entity is not read at all; when criteria is empty, the
            ' entity must be non-Nothing.
            If String.IsNullOrEmpty(criteria) Then
                cmdTxt.AppendFormat(" where PromotionId =  {0}", db.BuildParameterName("PromotionId"))
            Else
                ' The criteria text becomes the whole WHERE clause exactly as written.
                cmdTxt.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(cmdTxt.ToString())

            ' The key parameter is bound only on the key path, matching the placeholder written
            ' above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("PromotionId"), DbType.Int32, h_promotion.PromotionId)
            End If

            Try
                If transaction Is Nothing Then
                    Return CInt(db.ExecuteNonQuery(cmd))
                Else
                    Return CInt(db.ExecuteNonQuery(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied, leaving a
                ' caller's transaction usable.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects every column of h_Promotion, filtered by criteria when it is not empty, and maps
        ''' each row to an h_Promotion. An empty criteria returns all rows.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_Promotion)
            Dim cmdTxt As String = "select * from h_Promotion"
            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria is concatenated into the SQL as is. For example, "StepId = 3"
                ' yields "select * from h_Promotion where StepId = 3".
                cmdTxt += " where " + criteria
            End If
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader is fully consumed by BuildList before the method returns, so closing
                ' it in Finally does not lose any data.
                dataReader = db.ExecuteReader(CommandType.Text, cmdTxt)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether mapping succeeds or throws, provided ExecuteReader
                ' returned one.
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns every row in the table, using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of h_Promotion)
            Return h_PromotionDalc.Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Filters with criteria on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_Promotion)
            Return h_PromotionDalc.Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Looks up one row by key through Retrieve. Returns Nothing when no row matches, and
        ''' otherwise the first row returned.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal promotionid As Int32, ByVal connectionStringName As String) As h_Promotion
            ' The key is formatted straight into the criteria. For example, 42 gives "PromotionId
            ' = 42". Being an Int32, it can only produce digits and an optional minus sign.
            Dim List As List(Of h_Promotion) = h_PromotionDalc.Retrieve(String.Format("PromotionId = {0}", promotionid), connectionStringName)
            If List.Count = 0 Then
                Return Nothing
            End If
            Return List(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal promotionid As Int32) As h_Promotion
            Return h_PromotionDalc.RetrieveByKey(promotionid, String.Empty)
        End Function

        ''' <summary>
        ''' Advances the reader row by row and copies each column into a new h_Promotion. A NULL
        ''' column is skipped, so that property keeps the default of a freshly constructed
        ''' h_Promotion.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_Promotion)
            Dim List As New List(Of h_Promotion)
            While dataReader.Read()
                Dim h_promotion As New h_Promotion()
                ' Columns are read by name, so the result set must contain every column named
                ' here. The select * in Retrieve supplies them.
                If (Not IsDBNull(dataReader("PromotionId"))) Then
                    h_promotion.PromotionId = CType(dataReader("PromotionId"), Int32)
                End If

                If (Not IsDBNull(dataReader("EmployeeId"))) Then
                    h_promotion.EmployeeId = CType(dataReader("EmployeeId"), Int32)
                End If

                If (Not IsDBNull(dataReader("PromotionDate"))) Then
                    h_promotion.PromotionDate = CDate(dataReader("PromotionDate"))
                End If

                If (Not IsDBNull(dataReader("ReferenceNo"))) Then
                    ' CType to String on a non-null value reads the text as stored, including an
                    ' empty string.
                    h_promotion.ReferenceNo = CType(dataReader("ReferenceNo"), String)
                End If

                If (Not IsDBNull(dataReader("DesignationId"))) Then
                    h_promotion.DesignationId = CType(dataReader("DesignationId"), Int32)
                End If

                If (Not IsDBNull(dataReader("DesignationIdNew"))) Then
                    h_promotion.DesignationIdNew = CType(dataReader("DesignationIdNew"), Int32)
                End If

                If (Not IsDBNull(dataReader("StepId"))) Then
                    h_promotion.StepId = CType(dataReader("StepId"), Int32)
                End If

                If (Not IsDBNull(dataReader("IsConfirmed"))) Then
                    h_promotion.IsConfirmed = CType(dataReader("IsConfirmed"), Boolean)
                End If

                If (Not IsDBNull(dataReader("Remarks"))) Then
                    h_promotion.Remarks = CType(dataReader("Remarks"), String)
                End If

                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    h_promotion.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If

                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    h_promotion.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    h_promotion.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If

                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    h_promotion.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                If (Not IsDBNull(dataReader("IsDemotion"))) Then
                    h_promotion.IsDemotion = CType(dataReader("IsDemotion"), Boolean)
                End If

                ' Rows are added in the order the reader returns them; Retrieve's SQL has no ORDER
                ' BY.
                List.Add(h_promotion)
            End While
            Return List
        End Function

        ''' <summary>
        ''' Converts a DataTable to h_Promotion objects by reflection, matching each public property
        ''' to the column of the same name. Returns Nothing, not an empty list, when the table has
        ''' no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_Promotion)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim h_promotionList As List(Of h_Promotion) = New List(Of h_Promotion)()
            Dim mh_promotion As h_Promotion = New h_Promotion()
            ' The property list is read once and reused for every row. Each property name must
            ' exist as a column, because the DataRow indexer rejects unknown column names.
            Dim properties As PropertyInfo() = mh_promotion.GetType().GetProperties()
            Dim row As DataRow
            Dim index As Integer = 0
            Dim item As PropertyInfo
            While (index < dt.Rows.Count)
                row = dt.Rows(index)
                ' A fresh object is created for each row, so no values carry over between rows.
                mh_promotion = New h_Promotion()
                For Each item In properties
                    If row(item.Name) Is DBNull.Value Then
                        ' A DBNull cell sets the property to Nothing, which clears a nullable
                        ' property.
                        item.SetValue(mh_promotion, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as stored, so each column's type has to be
                        ' assignable to its property's type.
                        item.SetValue(mh_promotion, row(item.Name), Nothing)
                    End If
                Next
                h_promotionList.Add(mh_promotion)
                index = (index + 1)
            End While
            mh_promotion = Nothing
            properties = Nothing
            Return h_promotionList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item and one row per
        ''' item. Returns Nothing, not an empty table, for an empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal h_promotionList As List(Of h_Promotion)) As DataTable
            If (h_promotionList.Count = 0) Then
                Return Nothing
            End If

            ' Column types come from the first item's runtime type, and every later item is read
            ' with those same PropertyInfo objects.
            Dim properties As PropertyInfo() = h_promotionList.Item(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim index As Integer = 0
            Dim item As PropertyInfo
            Dim row As DataRow
            Dim h_promotion As h_Promotion
            While (index < properties.Length)
                item = properties(index)
                If item.PropertyType.IsGenericType Then
                    ' Generic property types are unwrapped to their type argument. For example,
                    ' Nullable(Of Int32) prints as "System.Nullable`1[System.Int32]"; the text
                    ' from "[" onward with its brackets removed is "System.Int32", which
                    ' Type.GetType resolves case-insensitively without throwing.
                    dt.Columns.Add(New DataColumn(item.Name, Type.GetType(item.PropertyType.ToString().Substring(item.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties such as String keep their declared type as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(item.Name, item.PropertyType))
                End If

                index = index + 1
            End While

            index = 0
            While (index < h_promotionList.Count)
                h_promotion = h_promotionList.Item(index)
                row = dt.NewRow()
                For Each item In properties
                    ' A Nothing value, which includes a Nullable with no value once boxed, is
                    ' stored as DBNull so the row accepts it.
                    If item.GetValue(h_promotion, Nothing) Is Nothing Then
                        row.Item(item.Name) = DBNull.Value
                    Else
                        row.Item(item.Name) = item.GetValue(h_promotion, Nothing)
                    End If

                Next
                ' Each row is added after all its cells are set, so the table keeps the list's
                ' order.
                dt.Rows.Add(row)
                index = index + 1
            End While
            row = Nothing
            properties = Nothing
            Return dt
        End Function
    End Class
End Namespace
