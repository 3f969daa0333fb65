Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

''' <summary>
''' Data access class for table [p_Applicant].
''' </summary>
Public Class p_ApplicantDalc

#Region "Insert"
    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant)
        ' Delegates to the full Insert with no transaction and the default connection string. The
        ' Nothing passed for the ByRef key becomes a temporary, so the new ApplicantId produced by
        ' the insert is not returned to the caller of this overload.
        Insert(p_applicant, Nothing, String.Empty, Nothing)
    End Sub
	
    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="ConnectionStringName">Name of the connection string.</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByVal connectionStringName As String)
        ' Same as the plain overload but reads the named connection string entry; the generated
        ' key is likewise dropped.
        Insert(p_applicant, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="ApplicantId">ApplicantId of [dbo.p_Applicant].</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByRef ApplicantId As Int32)
        ' Passes the caller's variable through ByRef, so after the call ApplicantId holds the
        ' identity value of the new row, e.g. 1017 if that is what scope_identity() returned.
        Insert(p_applicant, Nothing, String.Empty, ApplicantId)
    End Sub

    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <param name="ApplicantId">ApplicantId of [dbo.p_Applicant].</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByVal connectionStringName As String, ByRef ApplicantId As Int32)
        ' Named connection plus ByRef key. An empty name falls back to
        ' ConfigManager.ConnectionStringName, because the full overload treats Nothing and empty
        ' alike.
        Insert(p_applicant, Nothing, connectionStringName, ApplicantId)
    End Sub

    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The transaction to be used.</param>
    ''' <param name="ApplicantId">Out parameter of [dbo.p_Applicant].</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction, ByRef ApplicantId As Int32)
        ' With a transaction the insert runs on the transaction's connection, and this class
        ' leaves that connection open so the caller can commit or roll back. The key comes back
        ' through ApplicantId.
        Insert(p_applicant, transaction, String.Empty, ApplicantId)
    End Sub

    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The transaction to be used.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' Transaction and connection name, key discarded. The Database is still created from
        ' connectionStringName even though the command executes on the transaction.
        Insert(p_applicant, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The transaction to be used.</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction)
        ' Transaction only, default connection string, key discarded.
        Insert(p_applicant, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Insert a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to insert in the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The transaction to be used.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <param name="ApplicantId">ApplicantId of [dbo.p_Applicant].</param>
    Public Shared Sub Insert(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ApplicantId As Int32)
        ' Picks the Database: a Nothing or empty name falls back to the default name held by
        ' ConfigManager, otherwise the named connection string entry is used. Update, Delete and
        ' Retrieve open with the same choice.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        ' commonValue is reused for each column. Each block below overwrites it on both branches
        ' before the matching AddInParameter, so one column's value cannot carry into the next.
        Dim commonValue As Object

        ' The column list and the values list are built in the same order, 24 entries each.
        ' ApplicantId is absent because its value comes back from scope_identity(). Adding a
        ' column means adding its name here, a placeholder below and a parameter further down.
        Dim query As New StringBuilder
        query.Append("insert into p_Applicant(")
        query.Append("[OrgElementId], [TargetMarketId], [FName], [MName], [LName], [Gender], [DOB], [MaritalStatus], [Childrens], [Occupation], [DrivingLic], [PassportNo], [Education], [WorkExp], [RegNo], [RegDate], [Remarks], [ApplicantImage], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ClientId]")
        query.Append(") values( ")
        ' Placeholder names come from BuildParameterName, so they match the names used when the
        ' parameters are added; on SQL Server this gives names such as @OrgElementId.
        query.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
        query.AppendFormat(",{0}", db.BuildParameterName("TargetMarketId"))
        query.AppendFormat(",{0}", db.BuildParameterName("FName"))
        query.AppendFormat(",{0}", db.BuildParameterName("MName"))
        query.AppendFormat(",{0}", db.BuildParameterName("LName"))
        query.AppendFormat(",{0}", db.BuildParameterName("Gender"))
        query.AppendFormat(",{0}", db.BuildParameterName("DOB"))
        query.AppendFormat(",{0}", db.BuildParameterName("MaritalStatus"))
        query.AppendFormat(",{0}", db.BuildParameterName("Childrens"))
        query.AppendFormat(",{0}", db.BuildParameterName("Occupation"))
        query.AppendFormat(",{0}", db.BuildParameterName("DrivingLic"))
        query.AppendFormat(",{0}", db.BuildParameterName("PassportNo"))
        query.AppendFormat(",{0}", db.BuildParameterName("Education"))
        query.AppendFormat(",{0}", db.BuildParameterName("WorkExp"))
        query.AppendFormat(",{0}", db.BuildParameterName("RegNo"))
        query.AppendFormat(",{0}", db.BuildParameterName("RegDate"))
        query.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        query.AppendFormat(",{0}", db.BuildParameterName("ApplicantImage"))
        query.AppendFormat(",{0}", db.BuildParameterName("Status"))
        query.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        query.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        query.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        query.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        query.AppendFormat(",{0}", db.BuildParameterName("ClientId"))
        query.Append(")")

        ' Selecting scope_identity() in the same batch makes ExecuteScalar return the identity
        ' value generated by this insert in this scope, not one produced by another session or a
        ' trigger.
        query.Append(" select scope_identity()")

        ' The command text is fixed here; parameters are attached afterwards and matched to the
        ' placeholders by name.
        cmd = db.GetSqlStringCommand(query.ToString)

        ' A nullable value without a value becomes DBNull.Value, so the column is written as NULL.
        ' A set value is boxed as its underlying Int32.
        If p_applicant.OrgElementId.HasValue Then
            commonValue = p_applicant.OrgElementId
        Else
            commonValue = DBNull.Value
        End If
        ' The DbType given here decides how the provider sends the value, so it has to fit the
        ' column's SQL type.
        db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, commonValue)

        If p_applicant.TargetMarketId.HasValue Then
            commonValue = p_applicant.TargetMarketId
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TargetMarketId"), DbType.Int32, commonValue)

        ' For strings, Nothing becomes NULL, while an empty string is stored as an empty string
        ' rather than NULL.
        If p_applicant.FName IsNot Nothing Then
            commonValue = p_applicant.FName
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("FName"), DbType.String, commonValue)

        If p_applicant.MName IsNot Nothing Then
            commonValue = p_applicant.MName
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MName"), DbType.String, commonValue)

        If p_applicant.LName IsNot Nothing Then
            commonValue = p_applicant.LName
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LName"), DbType.String, commonValue)

        ' Insert writes whatever number Gender holds, including Int32.MinValue, which Update
        ' instead treats as a request to store NULL.
        If p_applicant.Gender.HasValue Then
            commonValue = p_applicant.Gender
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, commonValue)

        ' A DOB equal to DateTime.MinValue is handled like no value and written as NULL; that date
        ' is below the range of the SQL Server datetime type. E.g. DOB = #1/1/0001# stores NULL,
        ' DOB = #3/4/1990# is stored as given.
        If p_applicant.DOB.HasValue AndAlso p_applicant.DOB.Value <> DateTime.MinValue Then
            commonValue = p_applicant.DOB
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DOB"), DbType.DateTime, commonValue)

        If p_applicant.MaritalStatus.HasValue Then
            commonValue = p_applicant.MaritalStatus
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MaritalStatus"), DbType.Int32, commonValue)

        If p_applicant.Childrens.HasValue Then
            commonValue = p_applicant.Childrens
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Childrens"), DbType.Int32, commonValue)

        If p_applicant.Occupation IsNot Nothing Then
            commonValue = p_applicant.Occupation
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Occupation"), DbType.String, commonValue)

        If p_applicant.DrivingLic IsNot Nothing Then
            commonValue = p_applicant.DrivingLic
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DrivingLic"), DbType.String, commonValue)

        If p_applicant.PassportNo IsNot Nothing Then
            commonValue = p_applicant.PassportNo
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassportNo"), DbType.String, commonValue)

        If p_applicant.Education IsNot Nothing Then
            commonValue = p_applicant.Education
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Education"), DbType.String, commonValue)

        If p_applicant.WorkExp IsNot Nothing Then
            commonValue = p_applicant.WorkExp
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("WorkExp"), DbType.String, commonValue)

        If p_applicant.RegNo IsNot Nothing Then
            commonValue = p_applicant.RegNo
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RegNo"), DbType.String, commonValue)

        ' RegDate follows the same rule as DOB: no value or DateTime.MinValue gives NULL.
        If p_applicant.RegDate.HasValue AndAlso p_applicant.RegDate.Value <> DateTime.MinValue Then
            commonValue = p_applicant.RegDate
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RegDate"), DbType.DateTime, commonValue)

        If p_applicant.Remarks IsNot Nothing Then
            commonValue = p_applicant.Remarks
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, commonValue)

        ' ApplicantImage is sent as DbType.Binary. Nothing yields NULL, while a zero-length array
        ' stores an empty binary value.
        If p_applicant.ApplicantImage IsNot Nothing Then
            commonValue = p_applicant.ApplicantImage
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ApplicantImage"), DbType.Binary, commonValue)

        If p_applicant.Status.HasValue Then
            commonValue = p_applicant.Status
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, commonValue)

        ' No audit values are filled in by this method; CreatedBy and the other audit columns get
        ' exactly what the caller set, or NULL.
        If p_applicant.CreatedBy.HasValue Then
            commonValue = p_applicant.CreatedBy
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, commonValue)

        ' CreatedOn is not stamped with the current time here. A caller that leaves it unset, or
        ' sets DateTime.MinValue, stores NULL.
        If p_applicant.CreatedOn.HasValue AndAlso p_applicant.CreatedOn.Value <> DateTime.MinValue Then
            commonValue = p_applicant.CreatedOn
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, commonValue)

        If p_applicant.LastModifiedBy.HasValue Then
            commonValue = p_applicant.LastModifiedBy
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, commonValue)

        If p_applicant.LastModifiedOn.HasValue AndAlso p_applicant.LastModifiedOn.Value <> DateTime.MinValue Then
            commonValue = p_applicant.LastModifiedOn
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, commonValue)

        ' ClientId is the last placeholder and the last parameter, matching the end of the column
        ' list.
        If p_applicant.ClientId.HasValue Then
            commonValue = p_applicant.ClientId
        Else
            commonValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ClientId"), DbType.Int32, commonValue)

        ' Without a transaction the Database manages its own connection for this call. With one,
        ' the command runs on the transaction's connection, so the insert joins the caller's unit
        ' of work.
        Try
            If (transaction Is Nothing) Then
                ' The scalar is the scope_identity() result, a numeric value that CType converts
                ' to Int32 and writes back through the ByRef ApplicantId.
                ApplicantId = CType(db.ExecuteScalar(cmd), Int32)
            Else
                ApplicantId = CType(db.ExecuteScalar(cmd, transaction), Int32)
            End If
            ' The Finally block still runs after this Return.
            Return
        Catch ex As Exception
            ' Any exception goes on to the caller, after the Finally block below has run.
            Throw ex
        Finally
            ' Only a connection this method owns is closed. When a transaction is supplied its
            ' connection must stay open so the caller can run more commands and then commit or
            ' roll back.
            If (transaction Is Nothing) Then
                ' The Nothing and State checks turn the close into a no-op when the command has no
                ' connection or it is already closed.
                If (Not (cmd.Connection) Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant) As Int32
        ' Updates the row matched by p_applicant.ApplicantId on the default connection. Returns
        ' the affected row count, or 0 when the object has no field set.
        Return Update(p_applicant, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction) As Int32
        ' Same key-based update, run inside the caller's transaction.
        Return Update(p_applicant, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        ' Key-based update inside a transaction; connectionStringName still selects the Database
        ' that builds the command.
        Return Update(p_applicant, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    ''' <param name="criteria">Criteria of the where clause.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant, ByVal criteria As String) As Int32
        ' criteria replaces the key filter: p_applicant.ApplicantId is then ignored and the text
        ' goes after WHERE as is. It must be complete SQL such as "ClientId = 5", and it can
        ' change many rows with the same values.
        Return Update(p_applicant, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        ' Criteria-based update on a named connection, outside any transaction.
        Return Update(p_applicant, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        ' Criteria-based update inside the caller's transaction on the default connection.
        Return Update(p_applicant, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates a row in the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to update in the [dbo.p_Applicant] table.</param>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Function Update(ByVal p_applicant As p_Applicant, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        ' Same Database choice as Insert: a Nothing or empty name means the configured default.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        ' sql collects only the SET assignments. The "update p_Applicant set " prefix is inserted
        ' at position 0 later, so the separator test below can tell whether any assignment has
        ' been written yet.
        Dim sql As New StringBuilder()

        ' A field joins the SET list only when its property is not Nothing; fields left Nothing
        ' keep their current database value. The comma goes before each assignment except the
        ' first.
        If p_applicant.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If

        If p_applicant.TargetMarketId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("TargetMarketId = {0}", db.BuildParameterName("TargetMarketId"))
        End If

        ' Strings follow the same rule: an empty string is written as empty, and no string value
        ' makes a text column NULL.
        If p_applicant.FName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("FName = {0}", db.BuildParameterName("FName"))
        End If

        If p_applicant.MName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("MName = {0}", db.BuildParameterName("MName"))
        End If

        If p_applicant.LName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LName = {0}", db.BuildParameterName("LName"))
        End If

        If p_applicant.Gender IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Gender = {0}", db.BuildParameterName("Gender"))
        End If

        ' DOB is included whenever it has a value. Whether it is stored as NULL is decided later,
        ' when its parameter is added.
        If p_applicant.DOB IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("DOB = {0}", db.BuildParameterName("DOB"))
        End If

        If p_applicant.MaritalStatus IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("MaritalStatus = {0}", db.BuildParameterName("MaritalStatus"))
        End If

        If p_applicant.Childrens IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Childrens = {0}", db.BuildParameterName("Childrens"))
        End If

        If p_applicant.Occupation IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Occupation = {0}", db.BuildParameterName("Occupation"))
        End If

        If p_applicant.DrivingLic IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("DrivingLic = {0}", db.BuildParameterName("DrivingLic"))
        End If

        If p_applicant.PassportNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("PassportNo = {0}", db.BuildParameterName("PassportNo"))
        End If

        If p_applicant.Education IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Education = {0}", db.BuildParameterName("Education"))
        End If

        If p_applicant.WorkExp IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("WorkExp = {0}", db.BuildParameterName("WorkExp"))
        End If

        If p_applicant.RegNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("RegNo = {0}", db.BuildParameterName("RegNo"))
        End If

        If p_applicant.RegDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("RegDate = {0}", db.BuildParameterName("RegDate"))
        End If

        If p_applicant.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If p_applicant.ApplicantImage IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ApplicantImage = {0}", db.BuildParameterName("ApplicantImage"))
        End If

        If p_applicant.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If

        If p_applicant.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If p_applicant.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If p_applicant.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If p_applicant.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If p_applicant.ClientId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
        End If

        ' With no property set there is nothing to update, so 0 is returned without building a
        ' command or touching the database.
        If sql.Length = 0 Then
            Return 0
        End If

        ' Example: with only FName = "Ann" and Status = Int32.MinValue set and no criteria, the
        ' text becomes "update p_Applicant set FName = @FName, Status = @Status  where
        ' ApplicantId = @ApplicantId" on SQL Server, and @Status is sent as NULL.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  ApplicantId = {0}", db.BuildParameterName("ApplicantId"))
        Else
            ' Caller criteria is pasted after WHERE verbatim. It cannot refer to parameters,
            ' because none besides the SET ones are added for it.
            sql.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is inserted only now, after the emptiness check and the WHERE clause have
        ' been settled.
        sql.Insert(0, "update p_Applicant set ")
        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Each parameter is added under exactly the same condition as its SET assignment, so each
        ' placeholder gets one parameter; changing one condition without the other leaves a
        ' placeholder unbound or adds an unused parameter. For integer fields Int32.MinValue means
        ' "set this column to NULL".
        If p_applicant.OrgElementId IsNot Nothing Then
            If p_applicant.OrgElementId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, p_applicant.OrgElementId)
            End If
        End If

        If p_applicant.TargetMarketId IsNot Nothing Then
            If p_applicant.TargetMarketId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TargetMarketId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TargetMarketId"), DbType.Int32, p_applicant.TargetMarketId)
            End If
        End If

        ' String values are sent unchanged, with no sentinel check.
        If p_applicant.FName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("FName"), DbType.String, p_applicant.FName)
        End If

        If p_applicant.MName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("MName"), DbType.String, p_applicant.MName)
        End If

        If p_applicant.LName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("LName"), DbType.String, p_applicant.LName)
        End If

        If p_applicant.Gender IsNot Nothing Then
            If p_applicant.Gender.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, p_applicant.Gender)
            End If
        End If

        ' For date fields DateTime.MinValue is the NULL sentinel. E.g. DOB = DateTime.MinValue
        ' clears the stored birth date, while leaving DOB as Nothing keeps it.
        If p_applicant.DOB IsNot Nothing Then
            If p_applicant.DOB.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("DOB"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("DOB"), DbType.DateTime, p_applicant.DOB)
            End If
        End If

        If p_applicant.MaritalStatus IsNot Nothing Then
            If p_applicant.MaritalStatus.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("MaritalStatus"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("MaritalStatus"), DbType.Int32, p_applicant.MaritalStatus)
            End If
        End If

        If p_applicant.Childrens IsNot Nothing Then
            If p_applicant.Childrens.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Childrens"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Childrens"), DbType.Int32, p_applicant.Childrens)
            End If
        End If

        If p_applicant.Occupation IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Occupation"), DbType.String, p_applicant.Occupation)
        End If

        If p_applicant.DrivingLic IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("DrivingLic"), DbType.String, p_applicant.DrivingLic)
        End If

        If p_applicant.PassportNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PassportNo"), DbType.String, p_applicant.PassportNo)
        End If

        If p_applicant.Education IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Education"), DbType.String, p_applicant.Education)
        End If

        If p_applicant.WorkExp IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("WorkExp"), DbType.String, p_applicant.WorkExp)
        End If

        If p_applicant.RegNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("RegNo"), DbType.String, p_applicant.RegNo)
        End If

        If p_applicant.RegDate IsNot Nothing Then
            If p_applicant.RegDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RegDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RegDate"), DbType.DateTime, p_applicant.RegDate)
            End If
        End If

        If p_applicant.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_applicant.Remarks)
        End If

        ' A non-Nothing byte array replaces the stored image; a zero-length array stores an empty
        ' binary value rather than NULL.
        If p_applicant.ApplicantImage IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ApplicantImage"), DbType.Binary, p_applicant.ApplicantImage)
        End If

        If p_applicant.Status IsNot Nothing Then
            If p_applicant.Status.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_applicant.Status)
            End If
        End If

        If p_applicant.CreatedBy IsNot Nothing Then
            If p_applicant.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_applicant.CreatedBy)
            End If
        End If

        If p_applicant.CreatedOn IsNot Nothing Then
            If p_applicant.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_applicant.CreatedOn)
            End If
        End If

        If p_applicant.LastModifiedBy IsNot Nothing Then
            If p_applicant.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_applicant.LastModifiedBy)
            End If
        End If

        If p_applicant.LastModifiedOn IsNot Nothing Then
            If p_applicant.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_applicant.LastModifiedOn)
            End If
        End If

        If p_applicant.ClientId IsNot Nothing Then
            If p_applicant.ClientId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ClientId"), DbType.Int32, p_applicant.ClientId)
            End If
        End If

        ' The key parameter is added only when the key filter was used; with caller criteria the
        ' text has no ApplicantId placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, p_applicant.ApplicantId)
        End If

        Try
            If (transaction Is Nothing) Then
                ' ExecuteNonQuery returns the number of rows the statement changed, which becomes
                ' the function result; 0 means no row matched the key or the criteria.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            ' The exception goes on to the caller after the Finally block has run.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; a caller's transaction keeps
            ' its connection open.
            If (transaction Is Nothing) Then
                If (Not (cmd.Connection) Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes a row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to delete from the [dbo.p_Applicant] table.</param>
    Public Shared Function Delete(ByVal p_applicant As p_Applicant) As Int32
        ' Deletes by the object's ApplicantId; no other property of the object is read.
        Return Delete(p_applicant, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to delete from the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    Public Shared Function Delete(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction) As Int32
        ' Key-based delete inside the caller's transaction.
        Return Delete(p_applicant, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to delete from the [dbo.p_Applicant] table.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Function Delete(ByVal p_applicant As p_Applicant, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Delete(p_applicant, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a row from the [dbo.p_Applicant] table.
    ''' </summary>
    ''' <param name="criteria">Criteria of the where clause.</param>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        ' Passes Nothing for the object. That works because, with non-empty criteria, the full
        ' overload never reads the object; an empty criteria here would make it read ApplicantId
        ' from Nothing and fail.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        ' Criteria-based delete on a named connection.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes a row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        ' Criteria-based delete inside the caller's transaction.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes a row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="p_applicant">Row to delete from the [dbo.p_Applicant] table.</param>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="transaction">The tranasction to be used.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    Public Shared Function Delete(ByVal p_applicant As p_Applicant, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        ' Same Database choice as Insert and Update.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()
        ' AppendFormat with no format items simply appends the text.
        sqlCommand.AppendFormat("delete from p_Applicant")
        ' Without criteria the row is chosen by key. With criteria the text follows WHERE as
        ' given, so e.g. "Status = 0" deletes each row with that status.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ApplicantId =  {0}", db.BuildParameterName("ApplicantId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' p_applicant must not be Nothing on this path, because its ApplicantId supplies the key
        ' parameter.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, p_applicant.ApplicantId)
        End If

        Try
            If (transaction Is Nothing) Then
                ' Returns the count of deleted rows; 0 means nothing matched.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            ' The exception reaches the caller once the Finally block has run.
            Throw ex
        Finally
            ' As in Insert and Update, a transaction's connection is left open for the caller.
            If (transaction Is Nothing) Then
                If (Not (cmd.Connection) Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve"

#Region "Retrieve collection of p_Applicant"

    ''' <summary>
    ''' Selects rows from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>A generic list of [p_Applicant] table.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Applicant)
        Dim db As Database
        Dim reader As IDataReader

        ' select * means BuildList reads columns by name. The table must keep each column
        ' BuildList reads, and extra columns are ignored.
        Dim sqlCommand As String = "select * from p_Applicant"

        ' Nothing or empty criteria returns the whole table; otherwise the text is appended after
        ' WHERE unchanged.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand + " where " + criteria
        End If

        ' The Database is chosen after the SQL text is built, with the same fallback to the
        ' configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Set to Nothing first so the Finally block can tell whether ExecuteReader ever produced a
        ' reader.
        reader = Nothing

        Try
            ' Runs the text as a plain command with no parameters, so the criteria text must hold
            ' any literal values itself.
            reader = db.ExecuteReader(CommandType.Text, sqlCommand)
            ' BuildList drains the reader before Return completes, so the Finally that closes the
            ' reader runs only after each row has been read.
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The Nothing check covers a failure inside ExecuteReader, where no reader was
            ' assigned.
            If reader IsNot Nothing AndAlso (Not (reader.IsClosed)) Then
                reader.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve collection of p_Applicant by criteria"
    ''' <summary>
    ''' Selects rows from the [p_Applicant] table.
    ''' </summary>
    ''' <returns>A generic list of p_Applicant object.</returns>
    Public Shared Function Retrieve() As List(Of p_Applicant)
        ' No criteria and no connection name: all rows from the default connection.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Selects rows from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="criteria">Criteria of the where clause.</param>
    ''' <returns>A generic list of p_Applicant object.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Applicant)
        ' Filtered rows from the default connection.
        Return Retrieve(criteria, String.Empty)
    End Function
#End Region

#Region "Retrieve a single row of p_Applicant"

    ''' <summary>
    ''' Selects a single row from the [p_Applicant] table.
    ''' </summary>
    ''' <param name="applicantid">[dbo.p_Applicant] ApplicantId.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>An instance of the p_Applicant class.</returns>
    Public Shared Function RetrieveByKey(ByVal applicantid As Int32, ByVal connectionStringName As String) As p_Applicant
        Dim bicollection As List(Of p_Applicant)
        ' The key is formatted into criteria text, e.g. applicantid 42 gives "ApplicantId = 42"
        ' and the query "select * from p_Applicant where ApplicantId = 42".
        bicollection = Retrieve(String.Format("ApplicantId = {0}", applicantid), connectionStringName)

        ' No match returns Nothing rather than throwing. If more than one row matched, only the
        ' first one the reader returned is used.
        If bicollection.Count = 0 Then
            Return Nothing
        Else
            Return bicollection(0)
        End If
    End Function

    ''' <summary>
    ''' Selects a single row from the [p_Applicant] table.
    ''' </summary>
    ''' <returns>An instance of the p_Applicant class.</returns>
    Public Shared Function RetrieveByKey(ByVal applicantid As Int32) As p_Applicant
        ' Key lookup on the default connection.
        Return RetrieveByKey(applicantid, String.Empty)
    End Function
#End Region

#Region "BuildList"
    ''' <summary>
    ''' Build the list of objects from the result of data reader
    ''' </summary>
    ''' <param name="dataReader">Data reader to populate object collection.</param>
    ''' <returns>List of objects</returns>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of p_Applicant)
        ' Retrieve passes in a reader positioned before the first row. Each Read advances one row,
        ' and a new p_Applicant is created per row so list entries share no state.
        Dim collection As New List(Of p_Applicant)
        Dim applicant As p_Applicant
        While dataReader.Read()
            applicant = New p_Applicant()
            ' Each column is looked up by name and copied only when it is not DBNull; a NULL
            ' column leaves the property at its default, which for the nullable fields is Nothing.
            ' CType needs the column value to convert to the property type, e.g. an int column for
            ' Int32.
            If Not IsDBNull(dataReader("ApplicantId")) Then applicant.ApplicantId = CType(dataReader("ApplicantId"), Int32)
            If Not IsDBNull(dataReader("OrgElementId")) Then applicant.OrgElementId = CType(dataReader("OrgElementId"), Int32)
            If Not IsDBNull(dataReader("TargetMarketId")) Then applicant.TargetMarketId = CType(dataReader("TargetMarketId"), Int32)
            If Not IsDBNull(dataReader("FName")) Then applicant.FName = CType(dataReader("FName"), String)
            If Not IsDBNull(dataReader("MName")) Then applicant.MName = CType(dataReader("MName"), String)
            If Not IsDBNull(dataReader("LName")) Then applicant.LName = CType(dataReader("LName"), String)
            If Not IsDBNull(dataReader("Gender")) Then applicant.Gender = CType(dataReader("Gender"), Int32)
            If Not IsDBNull(dataReader("DOB")) Then applicant.DOB = CType(dataReader("DOB"), DateTime)
            If Not IsDBNull(dataReader("MaritalStatus")) Then applicant.MaritalStatus = CType(dataReader("MaritalStatus"), Int32)
            If Not IsDBNull(dataReader("Childrens")) Then applicant.Childrens = CType(dataReader("Childrens"), Int32)
            If Not IsDBNull(dataReader("Occupation")) Then applicant.Occupation = CType(dataReader("Occupation"), String)
            If Not IsDBNull(dataReader("DrivingLic")) Then applicant.DrivingLic = CType(dataReader("DrivingLic"), String)
            If Not IsDBNull(dataReader("PassportNo")) Then applicant.PassportNo = CType(dataReader("PassportNo"), String)
            If Not IsDBNull(dataReader("Education")) Then applicant.Education = CType(dataReader("Education"), String)
            If Not IsDBNull(dataReader("WorkExp")) Then applicant.WorkExp = CType(dataReader("WorkExp"), String)
            If Not IsDBNull(dataReader("RegNo")) Then applicant.RegNo = CType(dataReader("RegNo"), String)
            If Not IsDBNull(dataReader("RegDate")) Then applicant.RegDate = CType(dataReader("RegDate"), DateTime)
            If Not IsDBNull(dataReader("Remarks")) Then applicant.Remarks = CType(dataReader("Remarks"), String)
            ' ApplicantImage receives the whole binary column as one byte array.
            If Not IsDBNull(dataReader("ApplicantImage")) Then applicant.ApplicantImage = CType(dataReader("ApplicantImage"), Byte())
            If Not IsDBNull(dataReader("Status")) Then applicant.Status = CType(dataReader("Status"), Int32)
            If Not IsDBNull(dataReader("CreatedBy")) Then applicant.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not IsDBNull(dataReader("CreatedOn")) Then applicant.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then applicant.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then applicant.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            If Not IsDBNull(dataReader("ClientId")) Then applicant.ClientId = CType(dataReader("ClientId"), Int32)
            ' Rows are added in the order the reader returns them; no ORDER BY is applied.
            collection.Add(applicant)
        End While
        ' An empty result yields an empty list, never Nothing, which RetrieveByKey relies on for
        ' its Count check.
        Return collection
    End Function
#End Region

#End Region

#Region "ToListOfObjects And ToDataTable"

    ''' <summary>
    ''' Build the list of objects from the data table
    ''' </summary>
    ''' <param name="dt">The datatable to be migrated to the collection.</param>
    ''' <returns>List of objects</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_Applicant)
        ' A table without rows returns Nothing, not an empty list, so callers must check for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim p_applicantList As New List(Of p_Applicant)
        ' This instance only supplies the type for GetProperties; a fresh instance is made for
        ' each row in the loop.
        Dim applicant As New p_Applicant()

        ' The property list is read once and reused for each row. Each public property of
        ' p_Applicant needs a same-named column in dt, or the DataRow indexer throws.
        Dim props As PropertyInfo() = applicant.GetType().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            applicant = New p_Applicant()
            For Each prop As PropertyInfo In props
                ' DBNull becomes Nothing, which clears nullable properties. Other values are
                ' assigned through reflection without conversion, so a column's data type must
                ' match its property, e.g. an Int64 column value does not go into an Int32
                ' property.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(applicant, Nothing, Nothing)
                Else
                    prop.SetValue(applicant, dr(prop.Name), Nothing)
                End If
            Next
            p_applicantList.Add(applicant)
        Next
        applicant = Nothing
        props = Nothing
        Return p_applicantList
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataTable.
    ''' </summary>
    ''' <param name="p_applicantList">List of p_Applicant entities.</param>
    ''' <returns>A strongly typed DataTable.</returns>
    Public Shared Function ToDataTable(ByVal p_applicantList As List(Of p_Applicant)) As DataTable
        ' An empty list returns Nothing; a Nothing list fails at Count.
        If p_applicantList.Count = 0 Then
            Return Nothing
        End If
        ' Columns come from the runtime type of the first item, and the order GetProperties
        ' returns decides the column order.
        Dim props As PropertyInfo() = p_applicantList(0).GetType().GetProperties()

        ' Now build a Data table from List.
        Dim dt As DataTable = New DataTable()

        ' Loop through all the properties and add columns to datatable.
        Dim i As Integer = 0
        Do While i < props.Length
            Dim [property] As PropertyInfo = props(i)
            ' DataColumn cannot take a Nullable(Of T) type, so for generic property types the
            ' underlying type name is cut out of the type's name. E.g.
            ' "System.Nullable`1[System.Int32]" keeps "[System.Int32]" from IndexOf("["), loses
            ' its brackets to give "System.Int32", and Type.GetType with throwOnError False and
            ' ignoreCase True then returns Int32.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties keep their own type, e.g. String, or Byte() for
                ' ApplicantImage.
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i = i + 1
        Loop

        ' Loop through all the items and add rows to datatable.
        Dim dr As DataRow
        i = 0
        ' One DataRow is built for each list item, in list order.
        Do While i < p_applicantList.Count
            Dim applicant As p_Applicant = p_applicantList(i)
            dr = dt.NewRow()
            For Each [property] As PropertyInfo In props
                ' Properties holding Nothing, including nullable fields without a value, are
                ' stored as DBNull.Value, the DataTable marker for a missing value. A nullable
                ' with a value boxes to its underlying type, which matches the column type chosen
                ' above.
                If [property].GetValue(applicant, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(applicant, Nothing)
                End If
            Next
            ' NewRow only creates a detached row with the table's schema; Add attaches it to dt.
            dt.Rows.Add(dr)
            i = i + 1
        Loop
        dr = Nothing
        props = Nothing
        ' The returned table has no primary key or constraints; only its columns and rows are set.
        Return dt
    End Function

#End Region

End Class
End Namespace
