' Wraps a set of SQL Server stored procedures that read locker return, locker type, locker
' visiting and operator data, and returns each result as a DataSet. Every procedure follows one
' path: pick a Database from a named or default connection string, build the stored procedure
' command, add the return value, inputs, an @error in/out string and a debug flag, then execute
' with or without the caller's transaction. After execution, the return code and @error text are
' copied back into the caller's ByRef arguments. Shorter overloads fill in Nothing for the
' transaction and the connection string name, and forward to the full overload.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

#Region " Generated public functions "

    Public Shared Function pr_k_getLockerReturnDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lockerentryid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' Both Nothing and "" select ConfigManager.ConnectionStringName, so a caller cannot use an
        ' empty name to mean anything else.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name, so each parameter name below must match a
        ' parameter the procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getLockerReturnDetails")
        ' ADO.NET does not send the value of a ReturnValue parameter, so the incoming return_value
        ' is ignored here. It only gets filled after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value becomes DBNull.Value, so the procedure receives SQL NULL. For
        ' example, p_lockerentryid = 17 sends 17, and Nothing sends NULL.
        If (p_lockerentryid.HasValue) Then
            db.AddParameter(cmd, "@p_lockerEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockerentryid)
        Else
            db.AddParameter(cmd, "@p_lockerEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error goes both ways: the caller's current [error] text is sent in, and whatever the
        ' procedure leaves in it is read back after execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output parameter needs a size so the provider can allocate room for the returned
        ' text. Text longer than 4000 characters does not fit.
        cmd.Parameters("@error").Size = 4000
        ' Debug follows the same rule as the id: an unset flag is sent as NULL rather than False,
        ' so the procedure's handling of NULL decides the behavior.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from shared configuration, so every call in this class waits the
            ' same configured number of seconds before the command is abandoned.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            ' Without a transaction, the Database opens and manages its own connection. With one,
            ' the command runs on the transaction's connection and takes part in its commit or
            ' rollback.
            If (transaction Is Nothing) Then
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output and return values are only available after the result sets have been read,
            ' which ExecuteDataSet has already done at this point. If the value is DBNull,
            ' return_value keeps whatever the caller passed in.
            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            ' When the procedure leaves @error as NULL, [error] is not overwritten, so it still
            ' holds the text the caller sent in.
            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            ' An exception escapes before the read-back steps, so return_value and [error] keep
            ' their incoming values. The Finally block still runs before the caller sees the
            ' exception.
            Throw ex
        Finally
            ' The command's connection is closed only when no transaction was given. A connection
            ' that belongs to the caller's transaction must stay open until the caller commits or
            ' rolls back.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' This is the simplest form: it uses the default connection string and no transaction,
    ''' forwarding Nothing for both.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerReturnList(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection string with no transaction. Passing "" here behaves the same as
    ''' the shorter overload.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_k_getLockerReturnList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and falls back to the default connection string name
    ''' for building the Database.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerReturnList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_k_getLockerReturnList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The list procedure has no filtering input. Every call sends just the @error text and the
        ' debug flag, and the procedure decides which rows come back.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getLockerReturnList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000 limit has to be set after AddParameter, because the parameter is looked up by
        ' name in the command's collection.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            ' This procedure's flag is passed as @debug. The name is sent as written and must
            ' match the procedure's declaration.
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            ' The transaction choice decides who owns the connection. The Finally block below
            ' relies on this same test to decide whether to close it.
            If (transaction Is Nothing) Then
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                ' CType converts the boxed Int32 from the parameter into the Nullable(Of Integer)
                ' that return_value holds.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            ' The exception reaches the caller unchanged in type. The outputs set before the
            ' failure, if any, are not rolled back.
            Throw ex
        Finally
            ' Checking for Nothing and for Open state keeps Close from being called on a command
            ' whose connection was never assigned or is already closed.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Looks up locker types for one account, using the default connection string and no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerType(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerType(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above, but the Database is built from the given connection string name.
    ''' </summary>
    Public Shared Function pr_k_getLockerType(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_k_getLockerType(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the account lookup inside the caller's transaction, using the default connection string
    ''' name.
    ''' </summary>
    Public Shared Function pr_k_getLockerType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerType(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for every pr_k_getLockerType overload. The account id is the only filter, and
    ''' an unset id is sent as NULL, so the procedure decides what a missing account means.
    ''' </summary>
    Public Shared Function pr_k_getLockerType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are added in the order the procedure declares them: return value, account id,
        ' @error, then debug.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getLockerType")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_accountid.HasValue) Then
            ' For example, p_accountid = 42 sends 42 as @p_accountId, and an empty Nullable sends
            ' DBNull.Value instead.
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size applies to both directions of @error: the text sent in and the text read back.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            If (transaction Is Nothing) Then
                ' ExecuteDataSet fills one DataTable per result set the procedure returns, so
                ' callers should read tables by position.
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                ' Only a non-NULL return code replaces return_value. A NULL leaves the caller's
                ' value as it was before the call.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' With a caller transaction, the connection is left open here, and closing it becomes
            ' the caller's job after commit or rollback.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Lists all locker types with the default connection and no transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerTypeList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerTypeList(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Lists all locker types with a named connection string.
    ''' </summary>
    Public Shared Function pr_k_getLockerTypeList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_k_getLockerTypeList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Lists all locker types inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerTypeList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerTypeList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_k_getLockerTypeList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getLockerTypeList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without an explicit size, an InputOutput string parameter would be sized from the text
        ' sent in, which would limit how much the procedure can return.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            If (transaction Is Nothing) Then
                ' Without a transaction, the connection is opened for this call and should be
                ' closed again by the time the method returns.
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                ' After a successful call, [error] holds the procedure's text. Callers check it
                ' together with return_value to detect a logical failure that raised no exception.
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                ' Closing here only matters when the connection is still open after
                ' ExecuteDataSet. Otherwise this block does nothing.
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reads visiting data for one locker issue id, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerVisiting(ByRef return_value As Nullable(Of Int32), ByVal lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerVisiting(Nothing, return_value, lockerissueid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same lookup, with the Database built from the given connection string name.
    ''' </summary>
    Public Shared Function pr_k_getLockerVisiting(ByRef return_value As Nullable(Of Int32), ByVal lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_k_getLockerVisiting(Nothing, return_value, lockerissueid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Same lookup, run inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerVisiting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerVisiting(transaction, return_value, lockerissueid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_k_getLockerVisiting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getLockerVisiting")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (lockerissueid.HasValue) Then
            ' The parameter name is @LockerIssueId here, while other wrappers use the p_ prefix.
            ' Each name must match its own procedure's declaration.
            db.AddParameter(cmd, "@LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, lockerissueid)
        Else
            db.AddParameter(cmd, "@LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            ' The flag is sent as @Debug here. An unset debug value still reaches the procedure as
            ' NULL.
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            If (transaction Is Nothing) Then
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                ' The transaction's connection must belong to the same database this method
                ' resolves. Otherwise the command runs against a different connection than the
                ' Database would choose.
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                ' For example, if the procedure ends with RETURN 0, return_value becomes 0 here,
                ' replacing the caller's incoming value.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                ' The connection is released at the end of each call that has no transaction, so
                ' consecutive calls do not hold connections between them.
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reads visiting details for one locker entry id, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerVisitingDetails(ByRef return_value As Nullable(Of Int32), ByVal p_lockerentryid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerVisitingDetails(Nothing, return_value, p_lockerentryid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same lookup, using the named connection string.
    ''' </summary>
    Public Shared Function pr_k_getLockerVisitingDetails(ByRef return_value As Nullable(Of Int32), ByVal p_lockerentryid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_k_getLockerVisitingDetails(Nothing, return_value, p_lockerentryid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Same lookup, inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerVisitingDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lockerentryid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getLockerVisitingDetails(transaction, return_value, p_lockerentryid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_k_getLockerVisitingDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lockerentryid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getLockerVisitingDetails")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_lockerentryid.HasValue) Then
            db.AddParameter(cmd, "@p_lockerEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockerentryid)
        Else
            ' With no entry id, the procedure receives NULL and decides for itself whether that
            ' means no rows or an error reported in @error.
            db.AddParameter(cmd, "@p_lockerEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            If (transaction Is Nothing) Then
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                ' Results read inside a transaction reflect that transaction's uncommitted changes
                ' on the same connection.
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                ' The cast to String works because DBNull was ruled out on the line above.
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reads operator details for one locker issue id, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_k_getOperatorDetails(ByRef return_value As Nullable(Of Int32), ByVal p_lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getOperatorDetails(Nothing, return_value, p_lockerissueid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same lookup, using the named connection string.
    ''' </summary>
    Public Shared Function pr_k_getOperatorDetails(ByRef return_value As Nullable(Of Int32), ByVal p_lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_k_getOperatorDetails(Nothing, return_value, p_lockerissueid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Same lookup, inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_k_getOperatorDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_k_getOperatorDetails(transaction, return_value, p_lockerissueid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_k_getOperatorDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lockerissueid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_k_getOperatorDetails")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_lockerissueid.HasValue) Then
            ' For example, p_lockerissueid = 5 sends 5, and Nothing sends NULL, so the procedure
            ' receives no issue to filter by.
            db.AddParameter(cmd, "@p_lockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockerissueid)
        Else
            db.AddParameter(cmd, "@p_lockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsReturnValue As DataSet
            If (transaction Is Nothing) Then
                dsReturnValue = db.ExecuteDataSet(cmd)
            Else
                ' Runs on the transaction's connection, so this call's work is committed or rolled
                ' back with the rest of the caller's transaction.
                dsReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                ' The text written back is at most 4000 characters, matching the size set on
                ' @error above.
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dsReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                ' This is the last step of every call without a transaction. After it, the
                ' command's connection is closed, whether the call succeeded or threw.
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

End Class
