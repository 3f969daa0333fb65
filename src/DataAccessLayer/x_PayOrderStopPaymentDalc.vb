#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
#Region "x_PayOrderStopPayment Data Access Component Class"
''' <summary>
''' Maps x_PayOrderStopPayment objects to rows of the x_PayOrderStopPayment table through Enterprise
''' Library Database objects, offering insert, partial update, delete, read and DataTable conversion
''' as shared methods that keep no state between calls. Each group of overloads only fills in
''' defaults and funnels into one full method that takes a transaction and a connection string name.
''' A Nothing transaction means the command runs on a connection of its own, and an empty name falls
''' back to ConfigManager.ConnectionStringName. Field values travel as named parameters, while any
''' criteria string is pasted into the SQL as the where clause exactly as given. Reads run select *
''' and pass the open reader to BuildList, which turns each row into an entity; ToListOfObjects and
''' ToDataTable convert between entity lists and DataTables by reflection over public properties.
''' </summary>
Public Class x_PayOrderStopPaymentDalc

#Region "Insert Method"

    ''' <summary>
    ''' Convenience overload with no transaction and the default connection string; the generated
    ''' key is written into a local variable and then discarded.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment)
        Dim PayOrderStopPaymentId As Integer = 0
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, Nothing, [String].Empty, PayOrderStopPaymentId)
    End Sub

    ''' <summary>
    ''' Same as above but against a named connection string; the new key is still thrown away.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, connectionStringName As String)
        Dim PayOrderStopPaymentId As Integer = 0
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, Nothing, connectionStringName, PayOrderStopPaymentId)
    End Sub

    ''' <summary>
    ''' Hands the new row's identity back through PayOrderStopPaymentId, using the default
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, ByRef PayOrderStopPaymentId As Integer)
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, Nothing, [String].Empty, PayOrderStopPaymentId)
    End Sub

    ''' <summary>
    ''' Named connection plus the identity out-parameter, with no transaction.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, connectionStringName As String, ByRef PayOrderStopPaymentId As Integer)
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, Nothing, connectionStringName, PayOrderStopPaymentId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string; the caller owns that
    ''' connection, so it is left open afterwards for the caller to commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction, ByRef PayOrderStopPaymentId As Integer)
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, transaction, [String].Empty, PayOrderStopPaymentId)
    End Sub

    ''' <summary>
    ''' Transaction plus named connection, identity discarded; the name still decides which Database
    ''' object builds the command text and parameter names.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction, connectionStringName As String)
        Dim PayOrderStopPaymentId As Integer = 0
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, transaction, connectionStringName, PayOrderStopPaymentId)
    End Sub

    ''' <summary>
    ''' Transaction on the default connection string, identity discarded.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction)
        Dim PayOrderStopPaymentId As Integer = 0
        x_PayOrderStopPaymentDalc.Insert(x_payorderstoppayment, transaction, [String].Empty, PayOrderStopPaymentId)
    End Sub


    ''' <summary>
    ''' Inserts all twelve data columns in one batch and reads back the new key. The statement ends
    ''' with select scope_identity(), so ExecuteScalar returns the identity produced by this insert
    ''' and CInt converts it into PayOrderStopPaymentId. The key column is never written, so the
    ''' row's key comes from the database. Absent values are sent as DBNull rather than being left
    ''' out, so every column appears in the statement and every placeholder has a parameter.
    ''' </summary>
    Public Shared Sub Insert(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction, connectionStringName As String, ByRef PayOrderStopPaymentId As Integer)
        Dim db As Database

        ' An empty or Nothing name selects the application's configured default connection string;
        ' any other name is passed straight to DatabaseFactory.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = Nothing
        Dim sqlQuery As New StringBuilder
        Dim paramValue As Object
        ' The column list and the values list below are matched by position, so they must stay in
        ' the same order; adding a column means adding it to both lists and adding its parameter
        ' further down.
        sqlQuery.Append("insert into x_PayOrderStopPayment(")
        sqlQuery.Append("[DemandDraftPayOrderInstrumentId], [StopPaymentDate], [StopPaymentRemarks], [StopPaymentPassedBy], [ReleasePaymentDate], [ReleasePaymentRemarks], [PaymentReleasedBy], [PaymentReleasePassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlQuery.Append(") values( ")
        ' BuildParameterName turns each column name into the provider's placeholder form; the same
        ' call is repeated when the parameters are added, so the placeholder in the text and the
        ' parameter's name always agree.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("DemandDraftPayOrderInstrumentId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("StopPaymentDate"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("StopPaymentRemarks"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("StopPaymentPassedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ReleasePaymentDate"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ReleasePaymentRemarks"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PaymentReleasedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PaymentReleasePassedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Appended to the same command text so the identity is read in the same batch and scope as
        ' the insert; identities created by other sessions or by triggers do not change the value
        ' returned.
        sqlQuery.Append(" select scope_identity()")

        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' A nullable integer with no value is sent as DBNull and stored as NULL; unlike Update,
        ' Int32.MinValue gets no special handling here and is stored as is.
        If x_payorderstoppayment.DemandDraftPayOrderInstrumentId.HasValue Then
            paramValue = x_payorderstoppayment.DemandDraftPayOrderInstrumentId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, paramValue)
        ' Dates become NULL both when absent and when equal to DateTime.MinValue, so a
        ' StopPaymentDate holding DateTime.MinValue inserts NULL rather than that value.
        If x_payorderstoppayment.StopPaymentDate.HasValue AndAlso x_payorderstoppayment.StopPaymentDate.Value <> DateTime.MinValue Then
            paramValue = x_payorderstoppayment.StopPaymentDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentDate"), DbType.DateTime, paramValue)
        ' Strings are only tested for Nothing, so an empty string is stored as an empty string,
        ' not as NULL.
        If Not x_payorderstoppayment.StopPaymentRemarks Is Nothing Then
            paramValue = x_payorderstoppayment.StopPaymentRemarks
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentRemarks"), DbType.[String], paramValue)
        If x_payorderstoppayment.StopPaymentPassedBy.HasValue Then
            paramValue = x_payorderstoppayment.StopPaymentPassedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentPassedBy"), DbType.Int32, paramValue)
        If x_payorderstoppayment.ReleasePaymentDate.HasValue AndAlso x_payorderstoppayment.ReleasePaymentDate.Value <> DateTime.MinValue Then
            paramValue = x_payorderstoppayment.ReleasePaymentDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ReleasePaymentDate"), DbType.DateTime, paramValue)
        If Not x_payorderstoppayment.ReleasePaymentRemarks Is Nothing Then
            paramValue = x_payorderstoppayment.ReleasePaymentRemarks
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ReleasePaymentRemarks"), DbType.[String], paramValue)
        If x_payorderstoppayment.PaymentReleasedBy.HasValue Then
            paramValue = x_payorderstoppayment.PaymentReleasedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("PaymentReleasedBy"), DbType.Int32, paramValue)
        If x_payorderstoppayment.PaymentReleasePassedBy.HasValue Then
            paramValue = x_payorderstoppayment.PaymentReleasePassedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("PaymentReleasePassedBy"), DbType.Int32, paramValue)
        If x_payorderstoppayment.CreatedBy.HasValue Then
            paramValue = x_payorderstoppayment.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        If x_payorderstoppayment.CreatedOn.HasValue AndAlso x_payorderstoppayment.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = x_payorderstoppayment.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If x_payorderstoppayment.LastModifiedBy.HasValue Then
            paramValue = x_payorderstoppayment.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        If x_payorderstoppayment.LastModifiedOn.HasValue AndAlso x_payorderstoppayment.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = x_payorderstoppayment.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
        ' Both branches assign the generated key to the ByRef argument; if the command fails, the
        ' exception propagates and the argument keeps the value it had on entry.
        Try

            ' Without a transaction the Database object runs the command on a connection of its
            ' own; with one, the command joins the caller's transaction, so the insert commits or
            ' rolls back together with the caller's other work.
            If transaction Is Nothing Then
                PayOrderStopPaymentId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                PayOrderStopPaymentId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection only if the transaction is not maintained at the client end
            If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then sqlCommand.Connection.Close()
        End Try
    End Sub

#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Key-based update with no transaction on the default connection; passing a null criteria
    ''' selects the where clause built from PayOrderStopPaymentId.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment) As Integer
        Return x_PayOrderStopPaymentDalc.Update(x_payorderstoppayment, DirectCast(Nothing, [String]), Nothing, [String].Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction) As Integer
        Return x_PayOrderStopPaymentDalc.Update(x_payorderstoppayment, DirectCast(Nothing, [String]), transaction, [String].Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside the caller's transaction, with a named connection string.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction, connectionStringName As [String]) As Integer
        Return x_PayOrderStopPaymentDalc.Update(x_payorderstoppayment, DirectCast(Nothing, [String]), transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Applies the set fields to every row matching criteria; in this form the entity's own key is
    ''' neither read nor used.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment, criteria As String) As Integer
        Return x_PayOrderStopPaymentDalc.Update(x_payorderstoppayment, criteria, Nothing, [String].Empty)
    End Function

    ''' <summary>
    ''' Criteria-based update on a named connection, without a transaction.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment, criteria As String, connectionStringName As [String]) As Integer
        Return x_PayOrderStopPaymentDalc.Update(x_payorderstoppayment, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based update inside the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment, criteria As String, transaction As DbTransaction) As Integer
        Return x_PayOrderStopPaymentDalc.Update(x_payorderstoppayment, criteria, transaction, [String].Empty)
    End Function

    ''' <summary>
    ''' Builds a partial update: only fields that carry a value appear in the set list, so a Nothing
    ''' property leaves its column untouched, while Int32.MinValue or DateTime.MinValue in a
    ''' property writes NULL. Returns the row count reported by ExecuteNonQuery, or 0 without
    ''' contacting the database when no field is set. A criteria string replaces the key filter
    ''' entirely, so one call can change many rows.
    ''' </summary>
    Public Shared Function Update(x_payorderstoppayment As x_PayOrderStopPayment, criteria As String, transaction As DbTransaction, connectionStringName As [String]) As Integer
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = Nothing
        Dim sqlQuery As New StringBuilder
        ' Each block adds a comma only when the buffer already holds an assignment, so the first
        ' one has none; with only StopPaymentRemarks and CreatedBy set, the text becomes
        ' StopPaymentRemarks = its placeholder, a comma, then CreatedBy = its placeholder.
        If x_payorderstoppayment.DemandDraftPayOrderInstrumentId.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("DemandDraftPayOrderInstrumentId = {0}", db.BuildParameterName("DemandDraftPayOrderInstrumentId"))
        End If

        ' Only HasValue is checked here, so a date equal to DateTime.MinValue still gets an
        ' assignment; the parameter section further down binds it to NULL.
        If x_payorderstoppayment.StopPaymentDate.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("StopPaymentDate = {0}", db.BuildParameterName("StopPaymentDate"))
        End If

        ' Remarks are included whenever they are not Nothing, so an empty string overwrites the
        ' column with an empty string; this method has no value that sets a remarks column to
        ' NULL.
        If Not x_payorderstoppayment.StopPaymentRemarks Is Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("StopPaymentRemarks = {0}", db.BuildParameterName("StopPaymentRemarks"))
        End If

        If x_payorderstoppayment.StopPaymentPassedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("StopPaymentPassedBy = {0}", db.BuildParameterName("StopPaymentPassedBy"))
        End If

        If x_payorderstoppayment.ReleasePaymentDate.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ReleasePaymentDate = {0}", db.BuildParameterName("ReleasePaymentDate"))
        End If

        If Not x_payorderstoppayment.ReleasePaymentRemarks Is Nothing Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("ReleasePaymentRemarks = {0}", db.BuildParameterName("ReleasePaymentRemarks"))
        End If

        If x_payorderstoppayment.PaymentReleasedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("PaymentReleasedBy = {0}", db.BuildParameterName("PaymentReleasedBy"))
        End If

        If x_payorderstoppayment.PaymentReleasePassedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("PaymentReleasePassedBy = {0}", db.BuildParameterName("PaymentReleasePassedBy"))
        End If

        If x_payorderstoppayment.CreatedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_payorderstoppayment.CreatedOn.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_payorderstoppayment.LastModifiedBy.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_payorderstoppayment.LastModifiedOn.HasValue Then
            If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then sqlQuery.Append(", ")
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' No field to set: returning here avoids sending a statement with an empty set list and
        ' reports zero rows affected.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' With no criteria the row is picked by the entity's PayOrderStopPaymentId, whose
        ' parameter is bound near the end; a criteria string instead becomes the whole where
        ' clause and no key parameter is added.
        If [String].IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  PayOrderStopPaymentId = {0}", db.BuildParameterName("PayOrderStopPaymentId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is added only now, because the empty check above relies on the buffer
        ' holding nothing but assignments.
        sqlQuery.Insert(0, "update x_PayOrderStopPayment set ")

        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' The parameter blocks repeat the exact conditions of the set blocks, so each placeholder
        ' in the text gets exactly one parameter; changing one condition without the other leaves
        ' a placeholder without a value or adds a parameter the text never uses.
        If x_payorderstoppayment.DemandDraftPayOrderInstrumentId.HasValue Then
            ' Int32.MinValue is the value that clears a column: DemandDraftPayOrderInstrumentId
            ' set to Int32.MinValue sends NULL, while any other value is sent unchanged.
            If x_payorderstoppayment.DemandDraftPayOrderInstrumentId.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("DemandDraftPayOrderInstrumentId"), DbType.Int32, x_payorderstoppayment.DemandDraftPayOrderInstrumentId)
            End If
        End If

        ' DateTime.MinValue clears a date column the same way Int32.MinValue clears an integer
        ' column.
        If x_payorderstoppayment.StopPaymentDate.HasValue Then
            If x_payorderstoppayment.StopPaymentDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentDate"), DbType.DateTime, x_payorderstoppayment.StopPaymentDate)
            End If
        End If

        ' Remarks have no clearing value; the string is bound exactly as given.
        If Not x_payorderstoppayment.StopPaymentRemarks Is Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentRemarks"), DbType.[String], x_payorderstoppayment.StopPaymentRemarks)
        End If

        If x_payorderstoppayment.StopPaymentPassedBy.HasValue Then
            If x_payorderstoppayment.StopPaymentPassedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentPassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("StopPaymentPassedBy"), DbType.Int32, x_payorderstoppayment.StopPaymentPassedBy)
            End If
        End If

        If x_payorderstoppayment.ReleasePaymentDate.HasValue Then
            If x_payorderstoppayment.ReleasePaymentDate.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ReleasePaymentDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ReleasePaymentDate"), DbType.DateTime, x_payorderstoppayment.ReleasePaymentDate)
            End If
        End If

        If Not x_payorderstoppayment.ReleasePaymentRemarks Is Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("ReleasePaymentRemarks"), DbType.[String], x_payorderstoppayment.ReleasePaymentRemarks)
        End If

        If x_payorderstoppayment.PaymentReleasedBy.HasValue Then
            If x_payorderstoppayment.PaymentReleasedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PaymentReleasedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("PaymentReleasedBy"), DbType.Int32, x_payorderstoppayment.PaymentReleasedBy)
            End If
        End If

        If x_payorderstoppayment.PaymentReleasePassedBy.HasValue Then
            If x_payorderstoppayment.PaymentReleasePassedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PaymentReleasePassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("PaymentReleasePassedBy"), DbType.Int32, x_payorderstoppayment.PaymentReleasePassedBy)
            End If
        End If

        If x_payorderstoppayment.CreatedBy.HasValue Then
            If x_payorderstoppayment.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_payorderstoppayment.CreatedBy)
            End If
        End If
        If x_payorderstoppayment.CreatedOn.HasValue Then
            If x_payorderstoppayment.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_payorderstoppayment.CreatedOn)
            End If
        End If
        If x_payorderstoppayment.LastModifiedBy.HasValue Then
            If x_payorderstoppayment.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_payorderstoppayment.LastModifiedBy)
            End If
        End If
        If x_payorderstoppayment.LastModifiedOn.HasValue Then
            If x_payorderstoppayment.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_payorderstoppayment.LastModifiedOn)
            End If
        End If

        ' Matches the where-clause choice above; when criteria is present the entity's key is
        ' neither read nor bound.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("PayOrderStopPaymentId"), DbType.Int32, x_payorderstoppayment.PayOrderStopPaymentId)
        End If
        Try
            ' Returns the count ExecuteNonQuery reports; zero means no row matched the key or the
            ' criteria, and this is not treated as an error.
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection only if the transaction is not maintained at the client end
            If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then sqlCommand.Connection.Close()
        End Try
    End Function


#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row whose key equals the entity's PayOrderStopPaymentId, without a transaction,
    ''' on the default connection.
    ''' </summary>
    Public Shared Function Delete(x_payorderstoppayment As x_PayOrderStopPayment) As Integer
        Return x_PayOrderStopPaymentDalc.Delete(x_payorderstoppayment, DirectCast(Nothing, [String]), Nothing, [String].Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction) As Integer
        Return x_PayOrderStopPaymentDalc.Delete(x_payorderstoppayment, DirectCast(Nothing, [String]), transaction, [String].Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction, using a named connection string.
    ''' </summary>
    Public Shared Function Delete(x_payorderstoppayment As x_PayOrderStopPayment, transaction As DbTransaction, connectionStringName As [String]) As Integer
        Return x_PayOrderStopPaymentDalc.Delete(x_payorderstoppayment, DirectCast(Nothing, [String]), transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching criteria; the entity argument is Nothing, so criteria must be
    ''' non-empty, because an empty one makes the full method read the key from that Nothing entity.
    ''' </summary>
    Public Shared Function Delete(criteria As [String]) As Integer
        Return x_PayOrderStopPaymentDalc.Delete(Nothing, criteria, Nothing, [String].Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete on a named connection; criteria must be non-empty for the same reason
    ''' as above.
    ''' </summary>
    Public Shared Function Delete(criteria As [String], connectionStringName As [String]) As Integer
        Return x_PayOrderStopPaymentDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction; criteria must be non-empty.
    ''' </summary>
    Public Shared Function Delete(criteria As [String], transaction As DbTransaction) As Integer
        Return x_PayOrderStopPaymentDalc.Delete(Nothing, criteria, transaction, [String].Empty)
    End Function

    ''' <summary>
    ''' Builds delete from x_PayOrderStopPayment with either the key filter or the raw criteria and
    ''' runs it, returning the number of rows removed. When criteria is empty the entity must not be
    ''' Nothing, since its PayOrderStopPaymentId supplies the key.
    ''' </summary>
    Public Shared Function Delete(x_payorderstoppayment As x_PayOrderStopPayment, criteria As [String], transaction As DbTransaction, connectionStringName As [String]) As Integer
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = Nothing
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from x_PayOrderStopPayment")

        If [String].IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where PayOrderStopPaymentId =  {0}", db.BuildParameterName("PayOrderStopPaymentId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
        ' The key parameter is bound only for the key filter, matching the placeholder added just
        ' above.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("PayOrderStopPaymentId"), DbType.Int32, x_payorderstoppayment.PayOrderStopPaymentId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection only if the transaction is not maintained at the client end
            If transaction Is Nothing AndAlso Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then sqlCommand.Connection.Close()
        End Try
    End Function


#End Region

#Region "Retrieve Methods"


    ''' <summary>
    ''' Reads every column of the matching rows and maps them with BuildList; criteria is appended
    ''' after where as raw SQL, and an empty criteria returns the whole table. No matching rows
    ''' gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As [String]) As List(Of x_PayOrderStopPayment)
        Dim sqlQuery As String = "select * from x_PayOrderStopPayment"
        If Not [String].IsNullOrEmpty(criteria) Then
            sqlQuery = sqlQuery & " where " & criteria
        End If
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the whole result before the Return completes; the Finally block then
            ' closes the reader whether mapping succeeded or threw.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The Nothing check covers the case where ExecuteReader failed before the reader was
            ' assigned.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Whole table on the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_PayOrderStopPayment)
        Dim rtnList As List(Of x_PayOrderStopPayment) = Retrieve([String].Empty, [String].Empty)
        Return rtnList
    End Function

    ''' <summary>
    ''' Raw criteria on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(criteria As String) As List(Of x_PayOrderStopPayment)
        Dim rtnList As List(Of x_PayOrderStopPayment) = Retrieve(criteria, [String].Empty)
        Return rtnList
    End Function

    ''' <summary>
    ''' Formats the integer key into a criteria string, so a key of 42 becomes the filter
    ''' PayOrderStopPaymentId = 42, then returns the first matching row, or Nothing when no row
    ''' matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(payorderstoppaymentid As Integer, connectionStringName As [String]) As x_PayOrderStopPayment
        Dim x_payorderstoppayment As List(Of x_PayOrderStopPayment) = Retrieve([String].Format("PayOrderStopPaymentId = {0}", payorderstoppaymentid), connectionStringName)
        If x_payorderstoppayment.Count = 0 Then
            Return Nothing
        End If
        Return x_payorderstoppayment(0)
    End Function

    ''' <summary>
    ''' Key lookup on the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(payorderstoppaymentid As Integer) As x_PayOrderStopPayment
        Dim x_payorderstoppayment As x_PayOrderStopPayment = RetrieveByKey(payorderstoppaymentid, [String].Empty)
        Return x_payorderstoppayment
    End Function

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Advances the reader row by row and builds one entity per row. Each column is read by name,
    ''' so the result set must contain all thirteen columns, which the select * in Retrieve
    ''' supplies. A DBNull column leaves the property as the new entity's constructor set it. CInt,
    ''' CStr and CDate do the conversions, so each column must hold a value convertible to its
    ''' target type.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_PayOrderStopPayment)
        Dim x_payorderstoppaymentList As New List(Of x_PayOrderStopPayment)
        Do While dataReader.Read()
            Dim x_payorderstoppayment As New x_PayOrderStopPayment()
            If Not IsDBNull(dataReader("PayOrderStopPaymentId")) Then x_payorderstoppayment.PayOrderStopPaymentId = CInt(dataReader("PayOrderStopPaymentId"))
            If Not IsDBNull(dataReader("DemandDraftPayOrderInstrumentId")) Then x_payorderstoppayment.DemandDraftPayOrderInstrumentId = CInt(dataReader("DemandDraftPayOrderInstrumentId"))
            If Not IsDBNull(dataReader("StopPaymentDate")) Then x_payorderstoppayment.StopPaymentDate = CDate(dataReader("StopPaymentDate"))
            If Not IsDBNull(dataReader("StopPaymentRemarks")) Then x_payorderstoppayment.StopPaymentRemarks = CStr(dataReader("StopPaymentRemarks"))
            If Not IsDBNull(dataReader("StopPaymentPassedBy")) Then x_payorderstoppayment.StopPaymentPassedBy = CInt(dataReader("StopPaymentPassedBy"))
            If Not IsDBNull(dataReader("ReleasePaymentDate")) Then x_payorderstoppayment.ReleasePaymentDate = CDate(dataReader("ReleasePaymentDate"))
            If Not IsDBNull(dataReader("ReleasePaymentRemarks")) Then x_payorderstoppayment.ReleasePaymentRemarks = CStr(dataReader("ReleasePaymentRemarks"))
            If Not IsDBNull(dataReader("PaymentReleasedBy")) Then x_payorderstoppayment.PaymentReleasedBy = CInt(dataReader("PaymentReleasedBy"))
            If Not IsDBNull(dataReader("PaymentReleasePassedBy")) Then x_payorderstoppayment.PaymentReleasePassedBy = CInt(dataReader("PaymentReleasePassedBy"))
            If Not IsDBNull(dataReader("CreatedBy")) Then x_payorderstoppayment.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then x_payorderstoppayment.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_payorderstoppayment.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then x_payorderstoppayment.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

            x_payorderstoppaymentList.Add(x_payorderstoppayment)
        Loop
        Return x_payorderstoppaymentList
    End Function

    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_PayOrderStopPayment)
        ' An empty table returns Nothing rather than an empty list, so callers must test for
        ' Nothing before iterating.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim x_payorderstoppaymentList As New List(Of x_PayOrderStopPayment)
            Dim row As DataRow
            Dim x_payorderstoppayment As New x_PayOrderStopPayment()
            ' Properties are fetched once from a throwaway instance and reused for every row; each
            ' public property needs a column of the same name in the table, or the row lookup
            ' throws.
            Dim props As PropertyInfo() = x_payorderstoppayment.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                x_payorderstoppayment = New x_PayOrderStopPayment()

                For Each prop As PropertyInfo In props
                    ' DBNull becomes Nothing; any other cell is assigned without conversion, so
                    ' the column's data type must be assignable to the property's type.
                    If (row(prop.Name) Is DBNull.Value) Then
                        prop.SetValue(x_payorderstoppayment, Nothing, Nothing)
                    Else
                        prop.SetValue(x_payorderstoppayment, row(prop.Name), Nothing)
                    End If
                Next
                x_payorderstoppaymentList.Add(x_payorderstoppayment)
            Next
            x_payorderstoppayment = Nothing
            props = Nothing
            Return x_payorderstoppaymentList
        End If
    End Function

    Public Shared Function ToDataTable(x_payorderstoppaymentList As List(Of x_PayOrderStopPayment)) As DataTable
        ' An empty list returns Nothing; the list itself must not be Nothing, since its Count is
        ' read first.
        If x_payorderstoppaymentList.Count = 0 Then
            Return Nothing
        Else
            ' Columns come from the first element's runtime type, one per public property, in the
            ' order GetProperties returns them.
            Dim props As PropertyInfo() = x_payorderstoppaymentList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < props.Length
                Dim [property] As PropertyInfo = props(i)
                ' DataColumn does not accept a Nullable type, so the inner type name is cut out of
                ' the type's text: Nullable(Of Int32) prints as System.Nullable`1[System.Int32],
                ' the part from the first bracket is [System.Int32], removing the brackets leaves
                ' System.Int32, and Type.GetType resolves that name ignoring case and without
                ' throwing on failure.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While

            Dim row As DataRow
            i = 0
            While i < x_payorderstoppaymentList.Count
                Dim x_payorderstoppayment As x_PayOrderStopPayment = x_payorderstoppaymentList(i)
                row = dt.NewRow()
                ' Each property is read once for the Nothing test and again for its value; Nothing
                ' becomes DBNull so the row accepts it.
                For Each [property] As PropertyInfo In props
                    If [property].GetValue(x_payorderstoppayment, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(x_payorderstoppayment, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                i += 1
            End While
            row = Nothing
            props = Nothing
            Return dt
        End If
    End Function

#End Region

End Class
#End Region

End Namespace
