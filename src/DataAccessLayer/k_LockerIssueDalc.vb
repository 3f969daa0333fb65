Option Strict Off
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
'''	Data access methods for the k_LockerIssue table.
''' </summary>
Public Class k_LockerIssueDalc
    ''' <summary>
    '''Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue)
        Insert(k_lockerissue, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue, ByVal connectionStringName As String)
        Insert(k_lockerissue, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue, ByRef LockerIssueId As Int32)
        Insert(k_lockerissue, Nothing, String.Empty, LockerIssueId)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue, ByVal connectionStringName As String, ByRef LockerIssueId As Int32)
        Insert(k_lockerissue, Nothing, connectionStringName, LockerIssueId)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue, ByVal transaction As DbTransaction, ByRef LockerIssueId As Int32)
        Insert(k_lockerissue, transaction, String.Empty, LockerIssueId)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(k_lockerissue, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As k_LockerIssue, ByVal transaction As DbTransaction)
        Insert(k_lockerissue, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Creates a new row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerissue As K_LockerIssue, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LockerIssueId As Int32)

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so every
        ' overload that passes String.Empty uses that configured name. Update, Delete and Retrieve
        ' repeat the same choice, so a named connection has to be passed to each call that should
        ' use it.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As StringBuilder

        sqlQuery = New StringBuilder
        sqlQuery.Append("insert into k_LockerIssue(")
        ' The column order here must match the order of the placeholders appended below.
        ' LockerIssueId is left out because the database generates it, and its value comes back
        ' through the trailing select.
        sqlQuery.Append("[LockerEntryId], [AccountId], [AllotedDate], [Expirydate], [ServiceTax], [Remarks], [mode], [RenewalStatus], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [RenewalDate], [Passflag], [PassBy], [EnterBy], [Debit_Ledgerid], [Credit_Ledgerid]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example "@LockerEntryId" on
        ' SQL Server. The same call is used again when each parameter is added, so the placeholder
        ' text and the parameter name always agree.
        sqlQuery.Append(String.Format("{0}", db.BuildParameterName("LockerEntryId")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("AccountId")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("AllotedDate")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("Expirydate")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("ServiceTax")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("Remarks")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("mode")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("RenewalStatus")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("LastModifyBy")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("RenewalDate")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("Passflag")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("PassBy")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("EnterBy")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("Debit_Ledgerid")))
        sqlQuery.Append(String.Format(", {0}", db.BuildParameterName("Credit_Ledgerid")))

        ' Closes the values list. The eighteen placeholders line up one to one with the eighteen
        ' columns named above.
        sqlQuery.Append(")")

        ' The insert and this select are sent as one batch. scope_identity() therefore returns the
        ' identity created by this insert in this scope. ExecuteScalar returns the first column of
        ' the first row, and that is this select's value, because the insert itself produces no
        ' result set.
        sqlQuery.Append(" select scope_identity()") ' return the new identity value for the LockerIssueId field.
        cmd = db.GetSqlStringCommand(sqlQuery.ToString)

        ' Reused for every column. It holds either the boxed property value or DBNull.Value. A
        ' Nullable that has a value boxes as its plain underlying type.
        Dim param As Object

        ' Unlike Update, Insert always binds every column. A property that is Nothing becomes SQL
        ' NULL. Any other value, including Int32.MinValue or DateTime.MinValue, is stored exactly
        ' as given, so the sentinels that Update treats as NULL have no special meaning here.
        If k_lockerissue.LockerEntryId Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.LockerEntryId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LockerEntryId"), DbType.Int32, param)

        If k_lockerissue.AccountId Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.AccountId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, param)

        If k_lockerissue.AllotedDate Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.AllotedDate
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AllotedDate"), DbType.DateTime, param)

        If k_lockerissue.Expirydate Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.Expirydate
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Expirydate"), DbType.DateTime, param)

        If k_lockerissue.ServiceTax Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.ServiceTax
        End If
        ' ServiceTax is bound as DbType.Decimal. Nothing stores NULL, and Decimal.MinValue would
        ' be sent as a real number, not as NULL.
        db.AddInParameter(cmd, db.BuildParameterName("ServiceTax"), DbType.Decimal, param)

        ' Strings are tested only for Nothing. An empty Remarks or mode string is stored as an
        ' empty string, not as NULL.
        If k_lockerissue.Remarks Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.Remarks
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, param)

        If k_lockerissue.mode Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.mode
        End If
        db.AddInParameter(cmd, db.BuildParameterName("mode"), DbType.String, param)

        ' RenewalStatus and Passflag are Boolean columns. Nothing stores NULL, and otherwise True
        ' or False is stored.
        If k_lockerissue.RenewalStatus Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.RenewalStatus
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RenewalStatus"), DbType.Boolean, param)

        If k_lockerissue.CreatedBy Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.CreatedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

        If k_lockerissue.CreatedOn Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.CreatedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

        If k_lockerissue.LastModifyBy Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.LastModifyBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, param)

        If k_lockerissue.LastModifiedOn Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.LastModifiedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

        If k_lockerissue.RenewalDate Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.RenewalDate
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RenewalDate"), DbType.DateTime, param)

        If k_lockerissue.Passflag Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.Passflag
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Passflag"), DbType.Boolean, param)

        If k_lockerissue.PassBy Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.PassBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassBy"), DbType.Int32, param)

        If k_lockerissue.EnterBy Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.EnterBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EnterBy"), DbType.Int32, param)

        If k_lockerissue.Debit_Ledgerid Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.Debit_Ledgerid
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Debit_Ledgerid"), DbType.Int32, param)

        If k_lockerissue.Credit_Ledgerid Is Nothing Then
            param = DBNull.Value
        Else
            param = k_lockerissue.Credit_Ledgerid
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Credit_Ledgerid"), DbType.Int32, param)

        ' Without a transaction, the Database runs the command on a connection it obtains itself.
        ' With a transaction, the command runs on that transaction's connection, so the insert
        ' commits or rolls back together with the caller's other work.
        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns Object, and Option Strict Off lets it convert implicitly
                ' to Int32. scope_identity() yields a numeric value, so an identity beyond the
                ' Int32 range would make this conversion throw after the row already exists.
                LockerIssueId = db.ExecuteScalar(cmd)
            Else
                ' The Database built above supplies only the command and its parameter names. The
                ' command then executes through the caller's transaction.
                LockerIssueId = db.ExecuteScalar(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A connection that belongs to
            ' the caller's transaction must stay open for the caller's later commands and for the
            ' commit or rollback.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


    End Sub

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue) As Int32
        ' Nothing for criteria means the WHERE clause matches the row by
        ' k_lockerissue.LockerIssueId.
        Return Update(k_lockerissue, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue, ByVal transaction As DbTransaction) As Int32
        ' Key-based update inside the caller's transaction, using the default connection string.
        Return Update(k_lockerissue, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        ' Key-based update inside the caller's transaction. The connection string name is used
        ' only to build the command.
        Return Update(k_lockerissue, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue, ByVal criteria As String) As Int32
        ' A non-empty criteria replaces the key match and is placed verbatim after WHERE, so it
        ' can change any number of rows. The object's LockerIssueId is then ignored.
        Return Update(k_lockerissue, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        ' Criteria-based update against the named connection string, with no transaction.
        Return Update(k_lockerissue, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        ' Criteria-based update inside the caller's transaction.
        Return Update(k_lockerissue, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    '''Updates a row in the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerissue As K_LockerIssue, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim db As Database
        ' Same fallback to the configured connection string name as in Insert.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As StringBuilder

        ' Only properties that are not Nothing get an assignment in the SET list. A property left
        ' as Nothing keeps its current column value, unlike Insert, where Nothing writes NULL.
        sqlQuery = New StringBuilder
        If Not k_lockerissue.LockerEntryId Is Nothing Then
            ' A comma goes before every assignment except the first. The builder holds only
            ' assignments at this stage, because the "update ... set" prefix is added after the
            ' list is complete.
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            ' LockerIssueId never appears in the SET list, so Update cannot change a row's key.
            sqlQuery.Append(String.Format("LockerEntryId = {0}", db.BuildParameterName("LockerEntryId")))

        End If

        If Not k_lockerissue.AccountId Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("AccountId = {0}", db.BuildParameterName("AccountId")))

        End If

        If Not k_lockerissue.AllotedDate Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("AllotedDate = {0}", db.BuildParameterName("AllotedDate")))

        End If

        If Not k_lockerissue.Expirydate Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("Expirydate = {0}", db.BuildParameterName("Expirydate")))

        End If

        If Not k_lockerissue.ServiceTax Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("ServiceTax = {0}", db.BuildParameterName("ServiceTax")))

        End If

        If Not k_lockerissue.Remarks Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("Remarks = {0}", db.BuildParameterName("Remarks")))

        End If

        If Not k_lockerissue.mode Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("mode = {0}", db.BuildParameterName("mode")))

        End If

        If Not k_lockerissue.RenewalStatus Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("RenewalStatus = {0}", db.BuildParameterName("RenewalStatus")))

        End If

        If Not k_lockerissue.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))

        End If

        If Not k_lockerissue.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))

        End If

        If Not k_lockerissue.LastModifyBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy")))

        End If

        If Not k_lockerissue.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))

        End If

        If Not k_lockerissue.RenewalDate Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("RenewalDate = {0}", db.BuildParameterName("RenewalDate")))

        End If

        If Not k_lockerissue.Passflag Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("Passflag = {0}", db.BuildParameterName("Passflag")))

        End If

        If Not k_lockerissue.PassBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("PassBy = {0}", db.BuildParameterName("PassBy")))

        End If

        If Not k_lockerissue.EnterBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("EnterBy = {0}", db.BuildParameterName("EnterBy")))

        End If

        If Not k_lockerissue.Debit_Ledgerid Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("Debit_Ledgerid = {0}", db.BuildParameterName("Debit_Ledgerid")))

        End If

        If Not k_lockerissue.Credit_Ledgerid Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.Append(String.Format("Credit_Ledgerid = {0}", db.BuildParameterName("Credit_Ledgerid")))

        End If

        ' No property was set, so there is nothing to update. The method returns 0 without
        ' building a command or touching the database, which the caller sees the same way as an
        ' update that matched no row.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Example: with only LockerEntryId and Remarks set and no criteria, the text becomes
        ' "LockerEntryId = @LockerEntryId, Remarks = @Remarks  where  LockerIssueId =
        ' @LockerIssueId". The prefix is then added in front of it.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlQuery.Append(String.Format("  where  LockerIssueId = {0}", db.BuildParameterName("LockerIssueId")))
        Else
            ' A non-empty criteria string is appended as raw SQL, for example "AccountId = 7".
            ' Every row it matches receives the same assignments.
            sqlQuery.Append(String.Format(" where {0}", criteria))
        End If

        ' The prefix is inserted at position 0 only now, so the emptiness checks above saw nothing
        ' but the assignments.
        sqlQuery.Insert(0, "update k_LockerIssue set ")
        cmd = db.GetSqlStringCommand(sqlQuery.ToString)


        ' Parameters are added under exactly the same Is Nothing conditions that built the SET
        ' list. This gives every placeholder one parameter and leaves no extra ones. Changing a
        ' condition in one block without the other breaks the command.
        If Not k_lockerissue.LockerEntryId Is Nothing Then
            ' Int32.MinValue is the sentinel that writes NULL. For example, LockerEntryId =
            ' Int32.MinValue still emits "LockerEntryId = @LockerEntryId" but binds DBNull.Value,
            ' which clears the column.
            If k_lockerissue.LockerEntryId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LockerEntryId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LockerEntryId"), DbType.Int32, k_lockerissue.LockerEntryId)
            End If
        End If
        If Not k_lockerissue.AccountId Is Nothing Then
            If k_lockerissue.AccountId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, k_lockerissue.AccountId)
            End If
        End If
        If Not k_lockerissue.AllotedDate Is Nothing Then
            ' For a Nullable(Of DateTime) that has a value, comparing with Nothing tests against
            ' the default DateTime (midnight, 1 January of year 1). That default value is the
            ' sentinel that writes NULL for date columns.
            If k_lockerissue.AllotedDate.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("AllotedDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AllotedDate"), DbType.DateTime, k_lockerissue.AllotedDate)
            End If
        End If
        If Not k_lockerissue.Expirydate Is Nothing Then
            If k_lockerissue.Expirydate.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Expirydate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Expirydate"), DbType.DateTime, k_lockerissue.Expirydate)
            End If
        End If
        If Not k_lockerissue.ServiceTax Is Nothing Then
            ' Decimal.MinValue is the sentinel that stores NULL in ServiceTax. Every other decimal
            ' is bound as given.
            If k_lockerissue.ServiceTax.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ServiceTax"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ServiceTax"), DbType.Decimal, k_lockerissue.ServiceTax)
            End If
        End If
        ' Strings have no sentinel. Any value that is not Nothing, including an empty string, is
        ' written as is, so Update cannot set Remarks or mode to NULL.
        If Not k_lockerissue.Remarks Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, k_lockerissue.Remarks)
        End If
        If Not k_lockerissue.mode Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("mode"), DbType.String, k_lockerissue.mode)
        End If
        ' Booleans have no sentinel either. RenewalStatus and Passflag can only be set to True or
        ' False through Update.
        If Not k_lockerissue.RenewalStatus Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("RenewalStatus"), DbType.Boolean, k_lockerissue.RenewalStatus)
        End If
        If Not k_lockerissue.CreatedBy Is Nothing Then
            ' CreatedBy, LastModifyBy, PassBy, EnterBy and the two ledger ids follow the same
            ' Int32.MinValue-to-NULL rule as LockerEntryId.
            If k_lockerissue.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, k_lockerissue.CreatedBy)
            End If
        End If
        If Not k_lockerissue.CreatedOn Is Nothing Then
            If k_lockerissue.CreatedOn.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, k_lockerissue.CreatedOn)
            End If
        End If
        If Not k_lockerissue.LastModifyBy Is Nothing Then
            If k_lockerissue.LastModifyBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, k_lockerissue.LastModifyBy)
            End If
        End If
        If Not k_lockerissue.LastModifiedOn Is Nothing Then
            If k_lockerissue.LastModifiedOn.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_lockerissue.LastModifiedOn)
            End If
        End If
        If Not k_lockerissue.RenewalDate Is Nothing Then
            If k_lockerissue.RenewalDate.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("RenewalDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RenewalDate"), DbType.DateTime, k_lockerissue.RenewalDate)
            End If
        End If
        If Not k_lockerissue.Passflag Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Passflag"), DbType.Boolean, k_lockerissue.Passflag)
        End If
        If Not k_lockerissue.PassBy Is Nothing Then
            If k_lockerissue.PassBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PassBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PassBy"), DbType.Int32, k_lockerissue.PassBy)
            End If
        End If
        If Not k_lockerissue.EnterBy Is Nothing Then
            If k_lockerissue.EnterBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("EnterBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EnterBy"), DbType.Int32, k_lockerissue.EnterBy)
            End If
        End If
        If Not k_lockerissue.Debit_Ledgerid Is Nothing Then
            If k_lockerissue.Debit_Ledgerid.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Debit_Ledgerid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Debit_Ledgerid"), DbType.Int32, k_lockerissue.Debit_Ledgerid)
            End If
        End If
        If Not k_lockerissue.Credit_Ledgerid Is Nothing Then
            If k_lockerissue.Credit_Ledgerid.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Credit_Ledgerid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Credit_Ledgerid"), DbType.Int32, k_lockerissue.Credit_Ledgerid)
            End If
        End If

        ' The key parameter is bound only when the WHERE clause uses it. With criteria,
        ' LockerIssueId is not bound even if the object carries one.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LockerIssueId"), DbType.Int32, k_lockerissue.LockerIssueId)
        End If

        Dim affectedRows As Int32
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the update changed. The result is 0
                ' when no row matches the key or the criteria.
                affectedRows = db.ExecuteNonQuery(cmd)
            Else
                affectedRows = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed here only when no caller transaction owns it.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


        ' Callers can test for 0 to detect a missing row or an update with no set properties.
        Return affectedRows

    End Function

    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal k_lockerissue As K_LockerIssue) As Int32
        ' Deletes the single row whose LockerIssueId matches the object's key, using the default
        ' connection and no transaction.
        Return Delete(k_lockerissue, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal k_lockerissue As K_LockerIssue, ByVal transaction As DbTransaction) As Int32
        ' Key-based delete inside the caller's transaction.
        Return Delete(k_lockerissue, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal k_lockerissue As K_LockerIssue, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Delete(k_lockerissue, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        ' The criteria-only overloads pass Nothing for the object, so criteria must be non-empty.
        ' An empty criteria would reach k_lockerissue.LockerIssueId with no object and throw a
        ' NullReferenceException.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        ' Criteria-based delete against the named connection string.
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        ' Criteria-based delete inside the caller's transaction, so it rolls back with the rest of
        ' that work.
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    '''Deletes a row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Delete(ByVal k_lockerissue As K_LockerIssue, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim db As Database
        ' Same connection string fallback as Insert and Update.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As StringBuilder

        sqlQuery = New StringBuilder
        sqlQuery.AppendFormat("delete from k_LockerIssue")
        ' An empty criteria deletes by key, giving "delete from k_LockerIssue where LockerIssueId
        ' =  @LockerIssueId". A non-empty criteria is appended verbatim and can remove any number
        ' of rows.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlQuery.AppendFormat(" where LockerIssueId =  {0}", db.BuildParameterName("LockerIssueId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlQuery.ToString)

        ' The key parameter is added only for the key-based WHERE. This is also the point where an
        ' empty criteria requires a non-Nothing object.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LockerIssueId"), DbType.Int32, k_lockerissue.LockerIssueId)
        End If

        Dim affectedRows As Int32
        Try
            If transaction Is Nothing Then
                ' Returns how many rows were deleted, which is 0 when nothing matched.
                affectedRows = db.ExecuteNonQuery(cmd)
            Else
                affectedRows = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection that belongs to a caller transaction is left open, and one obtained
            ' here is closed if it is still open.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try


        Return affectedRows
    End Function

    ''' <summary>
    '''Selects rows from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of K_LockerIssue)
        ' select * returns every column. BuildList reads the columns it needs by name, so extra
        ' columns are harmless, but each column it reads must exist in the table.
        Dim query As String = "select * from k_LockerIssue"

        If Not String.IsNullOrEmpty(criteria) Then
            ' The criteria text is appended unchanged. For example, "AccountId = 7" produces
            ' "select * from k_LockerIssue where AccountId = 7". Empty criteria returns all rows.
            query = query + " where " + criteria
        End If


        Dim db As Database

        ' Same connection string fallback as the write methods.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The reader returned by the Database is cast to DbDataReader so that BuildList can
            ' read it by column name.
            dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
            ' BuildList reads every row before the Finally block runs, so the returned list is
            ' complete by the time the reader is closed.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally

            ' The reader is closed whether BuildList succeeded or threw. The check avoids closing
            ' a reader that was never created or is already closed.
            If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then
                dataReader.Close()
            End If

        End Try
    End Function

    ''' <summary>
    '''Selects all rows from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of K_LockerIssue)

        ' Empty criteria and an empty connection name mean every row, read through the configured
        ' default connection.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    '''Selects rows from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of K_LockerIssue)
        ' Criteria as raw WHERE text against the default connection.
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    '''Selects a single row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lockerissueid As Integer, ByVal connectionStringName As String) As K_LockerIssue
        ' The key is formatted into the criteria text. For example, lockerissueid 42 runs "select
        ' * from k_LockerIssue where LockerIssueId = 42".
        Dim _list As List(Of K_LockerIssue) = Retrieve(String.Format("LockerIssueId = {0}", lockerissueid), connectionStringName)

        ' Returns Nothing when no row has that key. Otherwise it returns the first row of the
        ' list.
        If _list.Count = 0 Then
            Return Nothing
        Else
            Return _list(0)
        End If
    End Function

    ''' <summary>
    '''Selects a single row from the k_LockerIssue table.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal lockerissueid As Integer) As K_LockerIssue

        ' Looks up the key through the default connection string.
        Return RetrieveByKey(lockerissueid, String.Empty)
    End Function

    ''' <summary>
    '''Makes a collection of k_LockerIssue objects from an instance of a DbDataReader derived class.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of K_LockerIssue)
        ' The list starts empty, so a reader with no rows yields an empty list, never Nothing.
        Dim objList As List(Of K_LockerIssue) = New List(Of K_LockerIssue)
        ' Read() advances one row at a time. Each row becomes a new K_LockerIssue, added in reader
        ' order.
        While dataReader.Read()
            Dim k_lockerissue As K_LockerIssue = New K_LockerIssue
            ' Each column is read by name. A DBNull leaves the property unassigned, and any other
            ' value is converted with CType to the property's Nullable type, so an Int32 column
            ' fills a Nullable(Of Int32) property.
            If Not IsDBNull(dataReader("LockerIssueId")) Then k_lockerissue.LockerIssueId = CType(dataReader("LockerIssueId"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("LockerEntryId")) Then k_lockerissue.LockerEntryId = CType(dataReader("LockerEntryId"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("AccountId")) Then k_lockerissue.AccountId = CType(dataReader("AccountId"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("AllotedDate")) Then k_lockerissue.AllotedDate = CType(dataReader("AllotedDate"), System.Nullable(Of DateTime))
            If Not IsDBNull(dataReader("Expirydate")) Then k_lockerissue.Expirydate = CType(dataReader("Expirydate"), System.Nullable(Of DateTime))
            If Not IsDBNull(dataReader("ServiceTax")) Then k_lockerissue.ServiceTax = CType(dataReader("ServiceTax"), System.Nullable(Of Decimal))
            ' Remarks and mode are read as plain strings. Only DBNull leaves them unassigned, and
            ' an empty string comes back as an empty string.
            If Not IsDBNull(dataReader("Remarks")) Then k_lockerissue.Remarks = CType(dataReader("Remarks"), String)
            If Not IsDBNull(dataReader("mode")) Then k_lockerissue.mode = CType(dataReader("mode"), String)
            If Not IsDBNull(dataReader("RenewalStatus")) Then k_lockerissue.RenewalStatus = CType(dataReader("RenewalStatus"), System.Nullable(Of Boolean))
            If Not IsDBNull(dataReader("CreatedBy")) Then k_lockerissue.CreatedBy = CType(dataReader("CreatedBy"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("CreatedOn")) Then k_lockerissue.CreatedOn = CType(dataReader("CreatedOn"), System.Nullable(Of DateTime))
            If Not IsDBNull(dataReader("LastModifyBy")) Then k_lockerissue.LastModifyBy = CType(dataReader("LastModifyBy"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then k_lockerissue.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.Nullable(Of DateTime))
            If Not IsDBNull(dataReader("RenewalDate")) Then k_lockerissue.RenewalDate = CType(dataReader("RenewalDate"), System.Nullable(Of DateTime))
            If Not IsDBNull(dataReader("Passflag")) Then k_lockerissue.Passflag = CType(dataReader("Passflag"), System.Nullable(Of Boolean))
            If Not IsDBNull(dataReader("PassBy")) Then k_lockerissue.PassBy = CType(dataReader("PassBy"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("EnterBy")) Then k_lockerissue.EnterBy = CType(dataReader("EnterBy"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("Debit_Ledgerid")) Then k_lockerissue.Debit_Ledgerid = CType(dataReader("Debit_Ledgerid"), System.Nullable(Of Int32))
            If Not IsDBNull(dataReader("Credit_Ledgerid")) Then k_lockerissue.Credit_Ledgerid = CType(dataReader("Credit_Ledgerid"), System.Nullable(Of Int32))

            ' The object is added after all nineteen columns are copied, including the generated
            ' LockerIssueId.
            objList.Add(k_lockerissue)
        End While

        Return objList
    End Function

    ''' <summary>
    '''Makes a collection of k_LockerIssue objects from a DataTable
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of K_LockerIssue)

        ' An empty table returns Nothing rather than an empty list, unlike Retrieve. Callers must
        ' check for Nothing before using the result.
        If dt.Rows.Count = 0 Then Return Nothing

        Dim objList As New List(Of K_LockerIssue)

        ' This first instance is used only to obtain the type's properties. A fresh object is
        ' created for every row.
        Dim k_lockerissue As New K_LockerIssue

        ' The property list is fetched once and reused for every row. Every public property of
        ' K_LockerIssue takes part in the mapping.
        Dim pinfo() As PropertyInfo = k_lockerissue.GetType.GetProperties
        Dim oRow As DataRow

        For i As Int32 = 0 To dt.Rows.Count - 1

            oRow = dt.Rows(i)

            k_lockerissue = New K_LockerIssue

            For Each p As PropertyInfo In pinfo
                ' Every property needs a column of the same name in the table, or the DataRow
                ' indexer throws. Columns with no matching property are ignored. A DBNull value
                ' sets the property to Nothing.
                If oRow(p.Name) Is DBNull.Value Then
                    p.SetValue(k_lockerissue, Nothing, Nothing)
                Else
                    ' The value is assigned through reflection without conversion, so the column's
                    ' data type must fit the property. An Int32 column fills a Nullable(Of Int32)
                    ' property, but an Int64 column would make SetValue throw.
                    p.SetValue(k_lockerissue, oRow(p.Name), Nothing)
                End If
            Next

            objList.Add(k_lockerissue)
        Next
        k_lockerissue = Nothing
        pinfo = Nothing

        Return objList
    End Function

    ''' <summary>
    '''Makes a dataTable from a list of k_LockerIssue objects
    ''' </summary>
    Public Shared Function ToDataTable(ByVal k_lockerissueList As List(Of K_LockerIssue)) As DataTable

        ' An empty list returns Nothing instead of an empty table. A Nothing list is not handled
        ' and fails at this check.
        If k_lockerissueList.Count = 0 Then Return Nothing

        ' The schema comes from the first element's runtime type and is applied to every element,
        ' so all elements are expected to expose the same properties.
        Dim pinfo() As PropertyInfo = k_lockerissueList(0).GetType.GetProperties
        Dim dt As New DataTable
        Dim oRow As DataRow

        For i As Integer = 0 To pinfo.Length - 1
            Dim p As PropertyInfo = pinfo(i)

            ' DataColumn does not accept Nullable types. For a generic property type, the column
            ' gets the type inside the brackets instead.
            If p.PropertyType.IsGenericType Then
                ' Trace for a Nullable(Of Int32) property: the type text
                ' "System.Nullable`1[System.Int32]" is cut from "[" to "[System.Int32]", and
                ' removing the brackets gives "System.Int32". Type.GetType then resolves that name
                ' without throwing and ignoring case.
                dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString.Substring(p.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types such as String are used directly as the column type.
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If
        Next
        For i As Integer = 0 To k_lockerissueList.Count - 1
            Dim k_lockerissue As K_LockerIssue = k_lockerissueList(i)

            ' NewRow creates a row with the table's schema. It is filled from every property and
            ' then added, so rows keep the list's order.
            oRow = dt.NewRow

            For Each p As PropertyInfo In pinfo
                ' A property that is Nothing becomes DBNull, so the column holds a database null
                ' that round-trips through ToListOfObjects back to Nothing.
                If p.GetValue(k_lockerissue, Nothing) Is Nothing Then
                    oRow(p.Name) = DBNull.Value
                Else
                    oRow(p.Name) = p.GetValue(k_lockerissue, Nothing)
                End If
            Next
            dt.Rows.Add(oRow)
        Next
        oRow = Nothing
        pinfo = Nothing
        ' The table has one column per public property and one row per list element.
        Return dt
    End Function

End Class
End Namespace
