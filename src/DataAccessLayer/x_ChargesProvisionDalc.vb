#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' DatabaseAccess class for table "x_ChargesProvision"
''' </summary>
Public Class x_ChargesProvisionDalc

    ''' <summary>
    ''' Provides static create, read, update and delete access to the x_ChargesProvision table,
    ''' mapping rows to and from x_ChargesProvision objects, with reflection-based conversion to and
    ''' from DataTable. Each short public overload fills in defaults and forwards to one full worker
    ''' per operation. The worker resolves a Database from the given connection string name, or from
    ''' ConfigManager.ConnectionStringName when that name is empty, and builds SQL with
    ''' provider-prefixed parameter names. It then runs the command on its own or inside the
    ''' caller's DbTransaction. Without a transaction the worker closes the command's connection in
    ''' Finally; with one, the connection stays open for the caller. Criteria strings passed to
    ''' Update, Delete and Retrieve are appended as-is after "where".
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision)
        ' Local target for the ByRef identity output; the new key is read into it and then
        ' dropped, because this overload's caller does not ask for it.
        Dim ChargesProvisionId As Integer = 0
        Insert(x_chargesprovision, Nothing, String.Empty, ChargesProvisionId)
    End Sub

    ''' <summary>
    ''' Uses the named connection string with no transaction; the generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByVal connectionStringName As String)
        Dim ChargesProvisionId As Integer = 0
        Insert(x_chargesprovision, Nothing, connectionStringName, ChargesProvisionId)
    End Sub

    ''' <summary>
    ''' Uses the default connection string and no transaction; the caller's variable receives the
    ''' new identity value.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByRef ChargesProvisionId As Integer)
        Insert(x_chargesprovision, Nothing, String.Empty, ChargesProvisionId)
    End Sub

    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByVal connectionStringName As String, ByRef ChargesProvisionId As Integer)
        Insert(x_chargesprovision, Nothing, connectionStringName, ChargesProvisionId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string name, and returns
    ''' the new key through ChargesProvisionId.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction, ByRef ChargesProvisionId As Integer)
        Insert(x_chargesprovision, transaction, String.Empty, ChargesProvisionId)
    End Sub

    ''' <summary>
    ''' Same as the transaction overload above but with an explicit connection string name; the
    ''' generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim ChargesProvisionId As Integer = 0
        Insert(x_chargesprovision, transaction, connectionStringName, ChargesProvisionId)
    End Sub

    ''' <summary>
    ''' Transaction-only overload; the identity output is written to a local and discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction)
        Dim ChargesProvisionId As Integer = 0
        Insert(x_chargesprovision, transaction, String.Empty, ChargesProvisionId)
    End Sub

    ''' <summary>
    ''' Full insert worker. Every column except ChargesProvisionId is always listed, so an unset
    ''' property is stored as NULL rather than left to a column default. The identity created by the
    ''' insert is written to ChargesProvisionId.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChargesProvisionId As Integer)
        Dim db As Database
        ' Nothing and an empty name both fall back to the configured default connection string
        ' name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sql As StringBuilder = New StringBuilder

        ' The column list and the placeholders appended below must stay in the same order and
        ' count, because values are matched by position in the VALUES clause.
        sql.Append("insert into x_ChargesProvision(")
        sql.Append("[ServiceId], [AccountId], [ChargeAmount], [ServiceTax], [IsPosted], [FromDate], [ToDate], [Param1], [Param2], [Param3], [Param4], [Isconsider], [Remark], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sql.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. The same call is repeated when
        ' each parameter is added, so the placeholder text and the parameter name always agree.
        sql.AppendFormat("{0}", db.BuildParameterName("ServiceId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ChargeAmount"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ServiceTax"))
        sql.AppendFormat(",{0}", db.BuildParameterName("IsPosted"))
        sql.AppendFormat(",{0}", db.BuildParameterName("FromDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ToDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Param1"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Param2"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Param3"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Param4"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Isconsider"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Remark"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        ' Appended to the same batch so that ExecuteScalar returns the identity generated by this
        ' insert's scope rather than a value from another session.
        sql.Append(" select scope_identity()")

        ' The command is created from the finished SQL text before any parameters are attached;
        ' parameters are then added in column order.
        cmd = db.GetSqlStringCommand(sql.ToString())

        Dim prmServiceId As Object

        ' Nullable values without a value are sent as DBNull.Value so the column becomes NULL;
        ' passing Nothing to AddInParameter would not express that.
        If x_chargesprovision.ServiceId.HasValue Then
            prmServiceId = x_chargesprovision.ServiceId
        Else
            prmServiceId = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ServiceId"), DbType.Int32, prmServiceId)

        Dim prmAccountId As Object

        If x_chargesprovision.AccountId.HasValue Then
            prmAccountId = x_chargesprovision.AccountId
        Else
            prmAccountId = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, prmAccountId)

        Dim prmChargeAmount As Object

        If x_chargesprovision.ChargeAmount.HasValue Then
            prmChargeAmount = x_chargesprovision.ChargeAmount
        Else
            prmChargeAmount = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ChargeAmount"), DbType.Decimal, prmChargeAmount)

        Dim prmServiceTax As Object

        If x_chargesprovision.ServiceTax.HasValue Then
            prmServiceTax = x_chargesprovision.ServiceTax
        Else
            prmServiceTax = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ServiceTax"), DbType.Decimal, prmServiceTax)

        Dim prmIsPosted As Object

        If x_chargesprovision.IsPosted.HasValue Then
            prmIsPosted = x_chargesprovision.IsPosted
        Else
            prmIsPosted = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("IsPosted"), DbType.Boolean, prmIsPosted)

        Dim prmFromDate As Object

        ' A FromDate equal to DateTime.MinValue is also stored as NULL. That value is year 1,
        ' which lies below the lowest value SQL Server's datetime type accepts.
        If x_chargesprovision.FromDate.HasValue AndAlso x_chargesprovision.FromDate.Value <> DateTime.MinValue Then
            prmFromDate = x_chargesprovision.FromDate
        Else
            prmFromDate = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, prmFromDate)

        Dim prmToDate As Object

        If x_chargesprovision.ToDate.HasValue AndAlso x_chargesprovision.ToDate.Value <> DateTime.MinValue Then
            prmToDate = x_chargesprovision.ToDate
        Else
            prmToDate = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, prmToDate)

        Dim prmParam1 As Object

        ' Only Nothing becomes NULL; an empty string is stored as an empty string.
        If x_chargesprovision.Param1 IsNot Nothing Then
            prmParam1 = x_chargesprovision.Param1
        Else
            prmParam1 = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Param1"), DbType.String, prmParam1)

        Dim prmParam2 As Object

        If x_chargesprovision.Param2 IsNot Nothing Then
            prmParam2 = x_chargesprovision.Param2
        Else
            prmParam2 = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Param2"), DbType.String, prmParam2)

        Dim prmParam3 As Object

        If x_chargesprovision.Param3 IsNot Nothing Then
            prmParam3 = x_chargesprovision.Param3
        Else
            prmParam3 = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Param3"), DbType.String, prmParam3)

        Dim prmParam4 As Object

        If x_chargesprovision.Param4 IsNot Nothing Then
            prmParam4 = x_chargesprovision.Param4
        Else
            prmParam4 = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Param4"), DbType.String, prmParam4)

        Dim prmIsconsider As Object

        ' Booleans have no sentinel value here: only a missing value becomes NULL, while False is
        ' stored as False.
        If x_chargesprovision.Isconsider.HasValue Then
            prmIsconsider = x_chargesprovision.Isconsider
        Else
            prmIsconsider = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Isconsider"), DbType.Boolean, prmIsconsider)

        Dim prmRemark As Object

        If x_chargesprovision.Remark IsNot Nothing Then
            prmRemark = x_chargesprovision.Remark
        Else
            prmRemark = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Remark"), DbType.String, prmRemark)

        Dim prmCreatedBy As Object

        If x_chargesprovision.CreatedBy.HasValue Then
            prmCreatedBy = x_chargesprovision.CreatedBy
        Else
            prmCreatedBy = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, prmCreatedBy)

        Dim prmCreatedOn As Object

        ' The audit dates follow the same rule as FromDate and ToDate: either a missing value or
        ' DateTime.MinValue is written as NULL.
        If x_chargesprovision.CreatedOn.HasValue AndAlso x_chargesprovision.CreatedOn.Value <> DateTime.MinValue Then
            prmCreatedOn = x_chargesprovision.CreatedOn
        Else
            prmCreatedOn = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, prmCreatedOn)

        Dim prmLastModifyBy As Object

        If x_chargesprovision.LastModifyBy.HasValue Then
            prmLastModifyBy = x_chargesprovision.LastModifyBy
        Else
            prmLastModifyBy = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, prmLastModifyBy)

        Dim prmLastModifiedOn As Object

        If x_chargesprovision.LastModifiedOn.HasValue AndAlso x_chargesprovision.LastModifiedOn.Value <> DateTime.MinValue Then
            prmLastModifiedOn = x_chargesprovision.LastModifiedOn
        Else
            prmLastModifiedOn = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, prmLastModifiedOn)

        ' The scalar result is converted with CInt. For example, scope_identity() returning 15
        ' leaves ChargesProvisionId = 15 for the caller.
        Try

            ' Without a transaction the Database opens its own connection for the call. With a
            ' transaction, the command runs on the transaction's connection, so that transaction
            ' must come from the same database.
            If transaction Is Nothing Then
                ChargesProvisionId = CInt(db.ExecuteScalar(cmd))
            Else
                ChargesProvisionId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            ' Exceptions are passed on to the caller unchanged in type; nothing is logged or
            ' swallowed.
            Throw ex

        Finally

            ' The connection is closed only when this method owns it. A caller-supplied
            ' transaction needs its connection to stay open until the caller commits or rolls
            ' back.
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
    ''' Nothing as criteria makes the worker match the row by the object's ChargesProvisionId.
    ''' </summary>
    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision) As Integer
        Return Update(x_chargesprovision, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction) As Integer
        Return Update(x_chargesprovision, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_chargesprovision, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria replaces the key match, so the set values are written to every row the condition
    ''' selects.
    ''' </summary>
    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision, ByVal criteria As String) As Integer
        Return Update(x_chargesprovision, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_chargesprovision, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_chargesprovision, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_chargesprovision As x_ChargesProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql As StringBuilder = New StringBuilder

        ' The SET list is built first without the "update ... set" prefix, so the emptiness test
        ' below tells whether a separator is needed.
        If x_chargesprovision.ServiceId.HasValue Then
            ' A comma is added only when an earlier assignment exists, so the list never starts
            ' with ", ".
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ServiceId = {0}", db.BuildParameterName("ServiceId"))
        End If

        If x_chargesprovision.AccountId.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If

        If x_chargesprovision.ChargeAmount.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ChargeAmount = {0}", db.BuildParameterName("ChargeAmount"))
        End If

        If x_chargesprovision.ServiceTax.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ServiceTax = {0}", db.BuildParameterName("ServiceTax"))
        End If

        If x_chargesprovision.IsPosted.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("IsPosted = {0}", db.BuildParameterName("IsPosted"))
        End If

        ' Unlike Insert, DateTime.MinValue still puts the column in the SET list here; the
        ' parameter step below turns that value into NULL.
        If x_chargesprovision.FromDate.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If

        If x_chargesprovision.ToDate.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If

        If x_chargesprovision.Param1 IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Param1 = {0}", db.BuildParameterName("Param1"))
        End If

        If x_chargesprovision.Param2 IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Param2 = {0}", db.BuildParameterName("Param2"))
        End If

        If x_chargesprovision.Param3 IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Param3 = {0}", db.BuildParameterName("Param3"))
        End If

        If x_chargesprovision.Param4 IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Param4 = {0}", db.BuildParameterName("Param4"))
        End If

        If x_chargesprovision.Isconsider.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Isconsider = {0}", db.BuildParameterName("Isconsider"))
        End If

        If x_chargesprovision.Remark IsNot Nothing Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("Remark = {0}", db.BuildParameterName("Remark"))
        End If

        If x_chargesprovision.CreatedBy.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_chargesprovision.CreatedOn.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_chargesprovision.LastModifyBy.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If

        If x_chargesprovision.LastModifiedOn.HasValue Then
            If (Not String.IsNullOrEmpty(sql.ToString())) Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no assignable property the method returns 0 rows affected without running any
        ' command.
        If sql.Length = 0 Then
            Return 0
        End If

        ' An empty criteria string selects the row by key. Otherwise the criteria text becomes the
        ' whole where condition, and the key parameter is not added.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  ChargesProvisionId = {0}", db.BuildParameterName("ChargesProvisionId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        ' The statement prefix is inserted at position 0 only after the SET list and where clause
        ' are complete.
        sql.Insert(0, "update x_ChargesProvision set ")

        Dim cmd As DbCommand = db.GetSqlStringCommand(sql.ToString())

        ' Parameters are added under exactly the same conditions as their SET clauses, so every
        ' placeholder has one matching parameter. Changing one condition without the other breaks
        ' the command.
        If x_chargesprovision.ServiceId.HasValue Then
            ' Integer.MinValue acts as a request to clear the column: it is sent as NULL, while a
            ' missing value leaves the column unchanged.
            If x_chargesprovision.ServiceId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ServiceId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ServiceId"), DbType.Int32, x_chargesprovision.ServiceId)
            End If
        End If

        If x_chargesprovision.AccountId.HasValue Then
            If x_chargesprovision.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_chargesprovision.AccountId)
            End If
        End If

        If x_chargesprovision.ChargeAmount.HasValue Then
            ' Decimal.MinValue is the sentinel that clears ChargeAmount to NULL.
            If x_chargesprovision.ChargeAmount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ChargeAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ChargeAmount"), DbType.Decimal, x_chargesprovision.ChargeAmount)
            End If
        End If

        If x_chargesprovision.ServiceTax.HasValue Then
            If x_chargesprovision.ServiceTax.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ServiceTax"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ServiceTax"), DbType.Decimal, x_chargesprovision.ServiceTax)
            End If
        End If

        ' IsPosted has no sentinel, so once it holds a value it is written as given and cannot be
        ' cleared to NULL through this method.
        If x_chargesprovision.IsPosted.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("IsPosted"), DbType.Boolean, x_chargesprovision.IsPosted)
        End If

        If x_chargesprovision.FromDate.HasValue Then
            ' DateTime.MinValue clears the date column to NULL, matching how Insert treats the
            ' same value.
            If x_chargesprovision.FromDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, x_chargesprovision.FromDate)
            End If
        End If

        If x_chargesprovision.ToDate.HasValue Then
            If x_chargesprovision.ToDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, x_chargesprovision.ToDate)
            End If
        End If

        ' For strings, Nothing leaves the column untouched, and an empty string is stored as
        ' empty; neither path writes NULL.
        If x_chargesprovision.Param1 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Param1"), DbType.String, x_chargesprovision.Param1)
        End If

        If x_chargesprovision.Param2 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Param2"), DbType.String, x_chargesprovision.Param2)
        End If

        If x_chargesprovision.Param3 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Param3"), DbType.String, x_chargesprovision.Param3)
        End If

        If x_chargesprovision.Param4 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Param4"), DbType.String, x_chargesprovision.Param4)
        End If

        ' Isconsider, like IsPosted, can only be set to True or False here.
        If x_chargesprovision.Isconsider.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("Isconsider"), DbType.Boolean, x_chargesprovision.Isconsider)
        End If

        If x_chargesprovision.Remark IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remark"), DbType.String, x_chargesprovision.Remark)
        End If

        If x_chargesprovision.CreatedBy.HasValue Then
            If x_chargesprovision.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_chargesprovision.CreatedBy)
            End If
        End If

        If x_chargesprovision.CreatedOn.HasValue Then
            If x_chargesprovision.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chargesprovision.CreatedOn)
            End If
        End If

        If x_chargesprovision.LastModifyBy.HasValue Then
            If x_chargesprovision.LastModifyBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, x_chargesprovision.LastModifyBy)
            End If
        End If

        If x_chargesprovision.LastModifiedOn.HasValue Then
            If x_chargesprovision.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chargesprovision.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the key where clause was used, matching the
        ' placeholder written above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("ChargesProvisionId"), DbType.Int32, x_chargesprovision.ChargesProvisionId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed; 0 means no row matched the
                ' key or criteria.
                Dim result As Integer = db.ExecuteNonQuery(cmd)
                Return result
            Else
                Dim result As Integer = db.ExecuteNonQuery(cmd, transaction)
                Return result
            End If
        Catch ex As Exception
            Throw ex
        Finally

            ' As in Insert, only a connection this method opened is closed; a transaction's
            ' connection is left to the caller.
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
    ''' Deletes by the object's ChargesProvisionId on the default connection with no transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal x_chargesprovision As x_ChargesProvision) As Integer
        Return Delete(x_chargesprovision, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_chargesprovision, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_chargesprovision As x_ChargesProvision, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_chargesprovision, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes Nothing for the object, so the criteria must be non-empty; an empty criteria would
    ''' make the worker read the key from a Nothing object.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Full delete worker. With empty criteria it deletes the single row whose key equals
    ''' x_chargesprovision.ChargesProvisionId, so the object must not be Nothing in that case. With
    ''' criteria, the object is not read.
    ''' </summary>
    Public Shared Function Delete(ByVal x_chargesprovision As x_ChargesProvision, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql As StringBuilder = New StringBuilder
        sql.AppendFormat("delete from x_ChargesProvision")

        ' Criteria text is used verbatim after "where", and the number of rows removed depends
        ' entirely on that condition.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where ChargesProvisionId =  {0}", db.BuildParameterName("ChargesProvisionId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        Dim cmd As DbCommand = db.GetSqlStringCommand(sql.ToString())

        ' The key parameter is bound only on the key path, matching the placeholder added above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("ChargesProvisionId"), DbType.Int32, x_chargesprovision.ChargesProvisionId)
        End If

        Try

            If transaction Is Nothing Then
                ' The row count is returned; for example, 1 when the key existed and 0 when it did
                ' not.
                Dim result As Integer = db.ExecuteNonQuery(cmd)
                Return result
            Else
                Dim result As Integer = db.ExecuteNonQuery(cmd, transaction)
                Return result
            End If

        Catch ex As Exception
            Throw ex

        Finally

            ' The connection is closed only when no transaction was supplied.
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
    ''' Reads all columns of matching rows and maps each row through BuildList. Empty criteria
    ''' returns every row. The result is never Nothing; no match gives an empty list. This read path
    ''' takes no transaction.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChargesProvision)

        Dim sql As String = "select * from x_ChargesProvision"

        If Not String.IsNullOrEmpty(criteria) Then

            ' The criteria string is joined to the statement as-is, so it must be a complete SQL
            ' condition without the "where" keyword.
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
            ' The reader stays tied to its connection until it is closed, which is why the Finally
            ' block closes it even when mapping fails.
            dataReader = db.ExecuteReader(CommandType.Text, sql)

            ' BuildList reads every row before Finally runs, so the returned list does not depend
            ' on the open reader.
            Return (BuildList(dataReader))

        Catch ex As Exception

            Throw ex

        Finally

            ' The reader may still be Nothing if ExecuteReader itself threw, hence the null check
            ' before closing.
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If

        End Try
    End Function

    ''' <summary>
    ''' Convenience overload that returns every row using the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_ChargesProvision)
        Return (Retrieve(String.Empty, String.Empty))
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChargesProvision)
        Return (Retrieve(criteria, String.Empty))
    End Function

    ''' <summary>
    ''' Formats the integer key into a criteria string, for example 42 becomes "ChargesProvisionId =
    ''' 42". It then returns the first row found.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal chargesprovisionid As Integer, ByVal connectionStringName As String) As x_ChargesProvision

        Dim x_chargesprovisionList As List(Of x_ChargesProvision) = _
            Retrieve( _
                String.Format("ChargesProvisionId = {0}", _
                chargesprovisionid), _
                connectionStringName)

        ' Nothing, not an empty object, signals that no row has that key.
        If x_chargesprovisionList.Count = 0 Then
            Return Nothing
        End If

        Return x_chargesprovisionList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal chargesprovisionid As Integer) As x_ChargesProvision
        Return RetrieveByKey(chargesprovisionid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each row of the reader to a new x_ChargesProvision by column name, so the result set
    ''' must contain all of these columns, as "select *" on this table does. A DBNull column leaves
    ''' the property at its default instead of assigning to it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_ChargesProvision)
        Dim x_chargesprovisionList As New List(Of x_ChargesProvision)

        ' Read advances one row per pass and returns False after the last row, so an empty result
        ' gives an empty list.
        While dataReader.Read()

            Dim provision As New x_ChargesProvision

            If Not IsDBNull(dataReader("ChargesProvisionId")) Then
                provision.ChargesProvisionId = CType(dataReader("ChargesProvisionId"), Integer)
            End If

            ' CType needs the stored column type to convert to Integer; values are assigned to
            ' properties with the same name.
            If Not IsDBNull(dataReader("ServiceId")) Then
                provision.ServiceId = CType(dataReader("ServiceId"), Integer)
            End If

            If Not IsDBNull(dataReader("AccountId")) Then
                provision.AccountId = CType(dataReader("AccountId"), Integer)
            End If

            If Not IsDBNull(dataReader("ChargeAmount")) Then
                provision.ChargeAmount = CType(dataReader("ChargeAmount"), Decimal)
            End If

            If Not IsDBNull(dataReader("ServiceTax")) Then
                provision.ServiceTax = CType(dataReader("ServiceTax"), Decimal)
            End If

            If Not IsDBNull(dataReader("IsPosted")) Then
                provision.IsPosted = CType(dataReader("IsPosted"), Boolean)
            End If

            If Not IsDBNull(dataReader("FromDate")) Then
                provision.FromDate = CType(dataReader("FromDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("ToDate")) Then
                provision.ToDate = CType(dataReader("ToDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("Param1")) Then
                provision.Param1 = CType(dataReader("Param1"), String)
            End If

            If Not IsDBNull(dataReader("Param2")) Then
                provision.Param2 = CType(dataReader("Param2"), String)
            End If

            If Not IsDBNull(dataReader("Param3")) Then
                provision.Param3 = CType(dataReader("Param3"), String)
            End If

            If Not IsDBNull(dataReader("Param4")) Then
                provision.Param4 = CType(dataReader("Param4"), String)
            End If

            If Not IsDBNull(dataReader("Isconsider")) Then
                provision.Isconsider = CType(dataReader("Isconsider"), Boolean)
            End If

            If Not IsDBNull(dataReader("Remark")) Then
                provision.Remark = CType(dataReader("Remark"), String)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                provision.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                provision.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                provision.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                provision.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            ' Each row produces its own new object, so list entries never share state.
            x_chargesprovisionList.Add(provision)

        End While

        Return x_chargesprovisionList
    End Function

    ''' <summary>
    ''' Converts a DataTable to objects by matching every public property of x_ChargesProvision to a
    ''' column of the same name. A missing column makes row(prop.Name) throw. Values are assigned
    ''' without conversion, so column types must match the property types. An empty table returns
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChargesProvision)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim i As Integer
        Dim row As DataRow
        Dim obj As x_ChargesProvision
        Dim props() As PropertyInfo
        Dim newList As New List(Of x_ChargesProvision)
        obj = New x_ChargesProvision
        ' The property list is read once from a throwaway instance and reused for every row.
        props = obj.GetType.GetProperties
        For i = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            ' A fresh object is created for each row so that rows do not overwrite one another.
            obj = New x_ChargesProvision
            For Each prop As PropertyInfo In props

                If row(prop.Name) Is DBNull.Value Then
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value and
                    ' a plain value-type property at its default.
                    prop.SetValue(obj, Nothing, Nothing)
                Else
                    prop.SetValue(obj, row(prop.Name), Nothing)
                End If
            Next
            newList.Add(obj)
        Next
        obj = Nothing
        props = Nothing
        Return newList
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns mirror the public properties of the list's first element,
    ''' then adds one row per object. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_chargesprovisionList As List(Of x_ChargesProvision)) As DataTable
        If x_chargesprovisionList.Count = 0 Then Return Nothing
        Dim row As DataRow
        Dim props() As PropertyInfo = x_chargesprovisionList(0).GetType.GetProperties
        Dim dt As New DataTable
        For i As Integer = 0 To props.Length - 1
            Dim prop As PropertyInfo = props(i)
            ' DataColumn does not accept Nullable(Of T) as a column type, so generic property
            ' types are unwrapped to their inner type.
            If prop.PropertyType.IsGenericType Then
                ' For example, Nullable(Of Integer).ToString gives
                ' "System.Nullable`1[System.Int32]". The text from "[" with brackets removed is
                ' "System.Int32", which Type.GetType resolves with throwOnError False and
                ' ignoreCase True. Without an assembly name, that lookup only finds types from the
                ' calling assembly or the core library.
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        For i As Integer = 0 To x_chargesprovisionList.Count - 1
            Dim provision As x_ChargesProvision = x_chargesprovisionList(i)
            row = dt.NewRow()
            For Each prop As PropertyInfo In props

                ' Nothing is stored as DBNull.Value because a DataRow cannot hold Nothing for a
                ' typed column.
                If prop.GetValue(provision, Nothing) Is Nothing Then
                    row(prop.Name) = DBNull.Value
                Else
                    row(prop.Name) = prop.GetValue(provision, Nothing)
                End If
            Next
            ' The row is filled completely before it is added, so the table never holds a
            ' half-built row.
            dt.Rows.Add(row)
        Next
        row = Nothing
        props = Nothing
        Return dt
    End Function

End Class
End Namespace
