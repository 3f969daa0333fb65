' Maps rows of the p_MaxApprovalLimit table to and from p_MaxApprovalLimit objects through the
' Enterprise Library Database API. Insert, Update and Delete each have one full overload that does
' the work; the shorter overloads only fill in defaults: no transaction, no criteria, and the
' configured connection string name. The full overloads build parameterized SQL, run it, and close
' the command's connection afterwards when no caller transaction was given. Retrieve runs a select
' and maps each row through BuildList. ToListOfObjects and ToDataTable convert between entity
' lists and DataTables by reflection over the entity's public properties.
#Region " Namespaces "

Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports System.Reflection

#End Region

Namespace DataAccessLayer
''' <summary>
''' Stateless helper: every member is Shared, and each call creates its own Database from a
''' connection string name, so calls can share nothing but a caller-supplied DbTransaction.
''' </summary>
Public Class p_MaxApprovalLimitDalc

    ''' <summary>
    ''' Overloads without a ByRef id pass a local that is dropped after the call, so the generated
    ''' key is not returned to the caller. An empty connection string name selects the configured
    ''' default.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit)
        Dim MaxApprovalLimitId As Integer = 0
        Insert(p_maxapprovallimit, Nothing, String.Empty, MaxApprovalLimitId)
    End Sub

    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal connectionStringName As String)
        Dim MaxApprovalLimitId As Integer = 0
        Insert(p_maxapprovallimit, Nothing, connectionStringName, MaxApprovalLimitId)
    End Sub

    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByRef MaxApprovalLimitId As Integer)
        Insert(p_maxapprovallimit, Nothing, String.Empty, MaxApprovalLimitId)
    End Sub

    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal connectionStringName As String, ByRef MaxApprovalLimitId As Integer)
        Insert(p_maxapprovallimit, Nothing, connectionStringName, MaxApprovalLimitId)
    End Sub

    ''' <summary>
    ''' Passing Nothing as the transaction, as the overloads without one do, makes the insert run on
    ''' a connection of its own that is closed afterwards.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction, ByRef MaxApprovalLimitId As Integer)
        Insert(p_maxapprovallimit, transaction, String.Empty, MaxApprovalLimitId)
    End Sub

    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim MaxApprovalLimitId As Integer = 0
        Insert(p_maxapprovallimit, transaction, connectionStringName, MaxApprovalLimitId)
    End Sub

    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction)
        Dim MaxApprovalLimitId As Integer = 0
        Insert(p_maxapprovallimit, transaction, String.Empty, MaxApprovalLimitId)
    End Sub

    ''' <summary>
    ''' Inserts every column except the key, and writes the key generated by the database into
    ''' MaxApprovalLimitId. A property that has no value becomes NULL. With a transaction, the
    ''' insert joins it, and the caller commits and owns the connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MaxApprovalLimitId As Integer)

        ' Blank or Nothing means the default name from ConfigManager; any other value must name a
        ' configured connection string.
        Dim db As Database
        If ((String.IsNullOrEmpty(connectionStringName))) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        ' The column list and the values list must stay in the same order. BuildParameterName
        ' gives the provider's parameter marker, and the same call is used again when each value
        ' is bound, so both names match.
        Dim sql As New StringBuilder
        sql.Append("insert into p_MaxApprovalLimit(")
        sql.Append("[CommitteeId], [ApplicableDate], [Amount], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("CommitteeId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        ' A second statement in the same batch returns the identity created in this scope. This is
        ' what ExecuteScalar reads below, so it must stay the last select in the batch.
        sql.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sql.ToString)
        ' Each nullable property is boxed as Object so that a missing value can be sent as
        ' DBNull.Value rather than as the type's default.
        Dim varCommitteeId As Object
        If (p_maxapprovallimit.CommitteeId.HasValue) Then
            varCommitteeId = p_maxapprovallimit.CommitteeId
        Else
            varCommitteeId = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, varCommitteeId)
        Dim varApplicableDate As Object
        ' For dates, DateTime.MinValue also counts as empty and is stored as NULL. Integer and
        ' decimal properties have no such sentinel here: an Integer.MinValue CommitteeId is
        ' inserted as that number.
        If (p_maxapprovallimit.ApplicableDate.HasValue AndAlso p_maxapprovallimit.ApplicableDate.Value <> DateTime.MinValue) Then
            varApplicableDate = p_maxapprovallimit.ApplicableDate
        Else
            varApplicableDate = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, varApplicableDate)
        Dim varAmount As Object
        If (p_maxapprovallimit.Amount.HasValue) Then
            varAmount = p_maxapprovallimit.Amount
        Else
            varAmount = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, varAmount)
        Dim varRemarks As Object
        ' Only Nothing becomes NULL; an empty string is stored as an empty string.
        If (Not p_maxapprovallimit.Remarks Is Nothing) Then
            varRemarks = p_maxapprovallimit.Remarks
        Else
            varRemarks = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, varRemarks)
        Dim varStatus As Object
        If (p_maxapprovallimit.Status.HasValue) Then
            varStatus = p_maxapprovallimit.Status
        Else
            varStatus = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, varStatus)
        Dim varCreatedBy As Object
        If (p_maxapprovallimit.CreatedBy.HasValue) Then
            varCreatedBy = p_maxapprovallimit.CreatedBy
        Else
            varCreatedBy = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, varCreatedBy)
        Dim varCreatedOn As Object
        If (p_maxapprovallimit.CreatedOn.HasValue AndAlso p_maxapprovallimit.CreatedOn.Value <> DateTime.MinValue) Then
            varCreatedOn = p_maxapprovallimit.CreatedOn
        Else
            varCreatedOn = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, varCreatedOn)
        Dim varLastModifiedBy As Object
        If (p_maxapprovallimit.LastModifiedBy.HasValue) Then
            varLastModifiedBy = p_maxapprovallimit.LastModifiedBy
        Else
            varLastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, varLastModifiedBy)
        Dim varLastModifiedOn As Object
        If (p_maxapprovallimit.LastModifiedOn.HasValue AndAlso p_maxapprovallimit.LastModifiedOn.Value <> DateTime.MinValue) Then
            varLastModifiedOn = p_maxapprovallimit.LastModifiedOn
        Else
            varLastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, varLastModifiedOn)
        ' ExecuteScalar returns the scope identity as a numeric value, and CInt narrows it to
        ' Integer. For example, a returned value of 57 sets MaxApprovalLimitId to 57.
        Try
            If transaction Is Nothing Then
                MaxApprovalLimitId = CInt(db.ExecuteScalar(cmd))
            Else
                MaxApprovalLimitId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method created the work itself; with a
            ' transaction the connection belongs to the caller and must stay open for commit or
            ' rollback.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' With no criteria, the full overload updates the single row whose key equals the entity's
    ''' MaxApprovalLimitId.
    ''' </summary>
    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit) As Integer
        Return Update(p_maxapprovallimit, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction) As Integer
        Return Update(p_maxapprovallimit, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(p_maxapprovallimit, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Overloads that take criteria use it as the raw text after WHERE, in place of the key match,
    ''' so they may update many rows.
    ''' </summary>
    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal criteria As String) As Integer
        Return Update(p_maxapprovallimit, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(p_maxapprovallimit, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(p_maxapprovallimit, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Partial update that only assigns the properties that have a value, so Nothing means "leave
    ''' unchanged". If no property has a value, the SET list is empty and no statement is sent.
    ''' Returns the number of rows affected, 0 then.
    ''' </summary>
    Public Shared Function Update(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Same connection string fallback as Insert: blank selects the configured default.
        Dim db As Database
        If ((String.IsNullOrEmpty(connectionStringName))) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        Dim sql As New StringBuilder
        ' Each branch appends a comma only when something is already in the builder, so the SET
        ' list never starts with one. For example, if only Amount and Status have values, the list
        ' is "Amount = p, Status = p", each p being the provider's marker for that column.
        If (p_maxapprovallimit.CommitteeId.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CommitteeId = {0}", db.BuildParameterName("CommitteeId"))
        End If
        If (p_maxapprovallimit.ApplicableDate.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
        End If
        If (p_maxapprovallimit.Amount.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If
        If (Not p_maxapprovallimit.Remarks Is Nothing) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If (p_maxapprovallimit.Status.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If (p_maxapprovallimit.CreatedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (p_maxapprovallimit.CreatedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (p_maxapprovallimit.LastModifiedBy.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (p_maxapprovallimit.LastModifiedOn.HasValue) Then
            If (Not String.IsNullOrEmpty(sql.ToString)) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' Checked before WHERE and the update prefix are added, so the length here counts only
        ' assignments.
        If sql.Length = 0 Then
            Return 0
        End If

        ' Key mode binds MaxApprovalLimitId as a parameter below. A non-empty criteria is copied
        ' into the statement text unchanged and gets no parameter of its own.
        If (String.IsNullOrEmpty(criteria)) Then
            sql.AppendFormat("  where  MaxApprovalLimitId = {0}", db.BuildParameterName("MaxApprovalLimitId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is inserted last because the emptiness test above needs the builder to hold
        ' only the SET list.
        sql.Insert(0, "update p_MaxApprovalLimit set ")

        ' Binding repeats the HasValue tests used to build the SET list, so each marker in the
        ' text has exactly one parameter. A new column must be added to both places.
        cmd = db.GetSqlStringCommand(sql.ToString)
        If (p_maxapprovallimit.CommitteeId.HasValue) Then
            ' The type's MinValue is a sentinel meaning "set to NULL": for example, CommitteeId =
            ' Integer.MinValue writes "CommitteeId = marker" bound to DBNull. Nothing, by
            ' contrast, leaves the column out.
            If (p_maxapprovallimit.CommitteeId.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, p_maxapprovallimit.CommitteeId)
            End If
        End If
        If (p_maxapprovallimit.ApplicableDate.HasValue) Then
            If (p_maxapprovallimit.ApplicableDate.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, p_maxapprovallimit.ApplicableDate)
            End If
        End If
        If (p_maxapprovallimit.Amount.HasValue) Then
            If (p_maxapprovallimit.Amount.Value = Decimal.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, p_maxapprovallimit.Amount)
            End If
        End If
        ' Remarks has no NULL sentinel: any non-Nothing string, including an empty one, is written
        ' as it is.
        If (Not p_maxapprovallimit.Remarks Is Nothing) Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_maxapprovallimit.Remarks)
        End If
        If (p_maxapprovallimit.Status.HasValue) Then
            If (p_maxapprovallimit.Status.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_maxapprovallimit.Status)
            End If
        End If
        If (p_maxapprovallimit.CreatedBy.HasValue) Then
            If (p_maxapprovallimit.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_maxapprovallimit.CreatedBy)
            End If
        End If
        If (p_maxapprovallimit.CreatedOn.HasValue) Then
            If (p_maxapprovallimit.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_maxapprovallimit.CreatedOn)
            End If
        End If
        If (p_maxapprovallimit.LastModifiedBy.HasValue) Then
            If (p_maxapprovallimit.LastModifiedBy.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_maxapprovallimit.LastModifiedBy)
            End If
        End If
        If (p_maxapprovallimit.LastModifiedOn.HasValue) Then
            If (p_maxapprovallimit.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_maxapprovallimit.LastModifiedOn)
            End If
        End If

        ' The key is bound only in key mode, matching the WHERE text chosen above; here the entity
        ' must be non-null and carry the target row's id.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("MaxApprovalLimitId"), DbType.Int32, p_maxapprovallimit.MaxApprovalLimitId)
        End If
        Try
            If (transaction Is Nothing) Then
                ' Assigning to the function name sets the return value, the affected row count,
                ' which stays set after the Finally block runs.
                Update = db.ExecuteNonQuery(cmd)
            Else
                Update = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Entity overloads delete by the entity's MaxApprovalLimitId.
    ''' </summary>
    Public Shared Function Delete(ByVal p_maxapprovallimit As p_MaxApprovalLimit) As Integer
        Return Delete(p_maxapprovallimit, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction) As Integer
        Return Delete(p_maxapprovallimit, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_maxapprovallimit, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria overloads pass Nothing for the entity, so the criteria must be non-empty: an empty
    ''' one falls back to key mode, which reads the key from the entity.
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
    ''' Deletes either the single row matching the entity's key, when criteria is empty, or every
    ''' row matching the raw criteria text. Returns the number of rows deleted, 0 when nothing
    ''' matched.
    ''' </summary>
    Public Shared Function Delete(ByVal p_maxapprovallimit As p_MaxApprovalLimit, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If ((String.IsNullOrEmpty(connectionStringName))) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand

        Dim sql As New StringBuilder
        ' There is no form without a WHERE clause, so every call is limited either to one key or
        ' to the criteria given.
        sql.AppendFormat("delete from p_MaxApprovalLimit")

        If (String.IsNullOrEmpty(criteria)) Then
            sql.AppendFormat(" where MaxApprovalLimitId =  {0}", db.BuildParameterName("MaxApprovalLimitId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sql.ToString)
        ' This condition must match the one that chose the WHERE text, so the key parameter exists
        ' exactly when its marker does.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("MaxApprovalLimitId"), DbType.Int32, p_maxapprovallimit.MaxApprovalLimitId)
        End If

        Try
            If (transaction Is Nothing) Then
                Delete = db.ExecuteNonQuery(cmd)
            Else
                Delete = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Skipped when a transaction is given, so the caller's connection stays open.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row when criteria is empty; otherwise criteria is appended unchanged as the
    ''' WHERE clause, for example "Status = 1". The result is an empty list, never Nothing, when no
    ''' rows match.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_MaxApprovalLimit)
        Dim sql As String = "select * from p_MaxApprovalLimit"
        If (Not String.IsNullOrEmpty(criteria)) Then
            sql &= " where " & criteria
        End If

        Dim db As Database
        If ((String.IsNullOrEmpty(connectionStringName))) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the whole result before the Finally block closes the reader, because
            ' the Return expression is evaluated first.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not (dataReader Is Nothing)) Then
                If (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Every row, read through the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of p_MaxApprovalLimit)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_MaxApprovalLimit)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria text from the key; for example, 42 gives "MaxApprovalLimitId = 42".
    ''' Returns the first matching row, or Nothing when there is none.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal maxapprovallimitid As Int32, ByVal connectionStringName As String) As p_MaxApprovalLimit

        Dim localList As List(Of p_MaxApprovalLimit) = Retrieve(String.Format("MaxApprovalLimitId = {0}", maxapprovallimitid), connectionStringName)
        If (localList.Count = 0) Then
            RetrieveByKey = Nothing
        Else
            RetrieveByKey = localList(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal maxapprovallimitid As Int32) As p_MaxApprovalLimit
        RetrieveByKey = RetrieveByKey(maxapprovallimitid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads columns by name, so the result set must contain every column listed here, as select *
    ''' does. A DBNull column is skipped, which leaves that property as a fresh object has it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_MaxApprovalLimit)
        Dim resultList As New List(Of p_MaxApprovalLimit)
        Dim target As p_MaxApprovalLimit
        Do While (dataReader.Read())
            target = New p_MaxApprovalLimit()


            If (Not IsDBNull(dataReader("MaxApprovalLimitId"))) Then
                target.MaxApprovalLimitId = CInt(dataReader("MaxApprovalLimitId"))
            End If
            If (Not IsDBNull(dataReader("CommitteeId"))) Then
                target.CommitteeId = CInt(dataReader("CommitteeId"))
            End If
            If (Not IsDBNull(dataReader("ApplicableDate"))) Then
                target.ApplicableDate = CDate(dataReader("ApplicableDate"))
            End If
            If (Not IsDBNull(dataReader("Amount"))) Then
                target.Amount = CDec(dataReader("Amount"))
            End If
            If (Not IsDBNull(dataReader("Remarks"))) Then
                target.Remarks = CStr(dataReader("Remarks"))
            End If
            If (Not IsDBNull(dataReader("Status"))) Then
                target.Status = CInt(dataReader("Status"))
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                target.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                target.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                target.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                target.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            ' A new object is made for each row, so the list items share no state.
            resultList.Add(target)
        Loop

        BuildList = resultList

    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, for a table with no rows. Every public property of the
    ''' entity must have a column of the same name, or row.Item throws. Each value is assigned as it
    ''' is, with no conversion, so the column types must match the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_MaxApprovalLimit)
        Dim numRows As Integer
        Dim target As p_MaxApprovalLimit
        Dim localList As List(Of p_MaxApprovalLimit)
        Dim pis() As PropertyInfo

        If (dt.Rows.Count = 0) Then
            ToListOfObjects = Nothing
        Else
            localList = New List(Of p_MaxApprovalLimit)
            target = New p_MaxApprovalLimit
            ' The property list is read once from a throwaway instance and reused for every row.
            pis = target.GetType.GetProperties()
            Dim row As DataRow
            For numRows = 0 To dt.Rows.Count - 1
                row = dt.Rows(numRows)
                target = New p_MaxApprovalLimit
                For Each pi As PropertyInfo In pis
                    ' DBNull becomes Nothing, which leaves a nullable property with no value and a
                    ' reference property as Nothing.
                    If (row.Item(pi.Name) Is DBNull.Value) Then
                        pi.SetValue(target, Nothing, Nothing)
                    Else
                        pi.SetValue(target, row.Item(pi.Name), Nothing)
                    End If
                Next
                localList.Add(target)
            Next
            target = Nothing
            pis = Nothing
            ToListOfObjects = localList
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. One column is made per public property, named after it
    ''' and typed after its type. A Nothing property value becomes DBNull in the row.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_maxapprovallimitList As List(Of p_MaxApprovalLimit)) As DataTable
        If (p_maxapprovallimitList.Count = 0) Then
            ToDataTable = Nothing
        Else
            Dim pis() As PropertyInfo
            Dim row As DataRow

            pis = p_maxapprovallimitList(0).GetType.GetProperties()
            Dim dt As DataTable = New DataTable()
            For numCols As Integer = 0 To pis.Length - 1
                Dim pi As PropertyInfo = pis(numCols)
                ' DataColumn cannot use a Nullable type, so the inner type name is cut from the
                ' type's text. For example, "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32". Type.GetType is called with throwOnError False and ignoreCase
                ' True.
                If (pi.PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next
            ' Each entity becomes one row; its cells are filled in the same property order used to
            ' create the columns.
            For numRows As Integer = 0 To p_maxapprovallimitList.Count - 1
                Dim target As p_MaxApprovalLimit = p_maxapprovallimitList(numRows)
                row = dt.NewRow
                For numCols As Integer = 0 To pis.Length - 1
                    Dim pi As PropertyInfo = pis(numCols)
                    If (pi.GetValue(target, Nothing) Is Nothing) Then
                        row.Item(pi.Name) = DBNull.Value
                    Else
                        row.Item(pi.Name) = pi.GetValue(target, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
            Next
            row = Nothing
            pis = Nothing
            ToDataTable = dt
        End If
    End Function

End Class
End Namespace
