' Runs a family of locker-related stored procedures through the Enterprise Library Database
' abstraction and returns each result as a DataSet. Each procedure has thin overloads that pass
' Nothing for the transaction, the connection string name, or both, and forward to a six-argument
' form that does the work. That form resolves the database and builds a command with a
' return-value parameter, optional inputs, an InputOutput @error string and a debug flag. It then
' executes the command, copies the return code and @error back into the caller's ByRef arguments,
' and closes the connection only when no transaction was passed. ConfigManager supplies the
' default connection string name and the command timeout used by every call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_k_getLockerIssueDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lockertypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' A Nothing name and an empty name both fall back to the configured default connection, so
        ' only a non-empty name selects a specific configured database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets CommandType to StoredProcedure, so the parameters added next
        ' are bound by name to the procedure's declared parameters rather than spliced into SQL
        ' text.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_k_getLockerIssueDetails")

        ' This parameter captures the integer the procedure RETURNs. The incoming return_value is
        ' supplied as its Value, but only the value read back after execution reaches the caller.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value boxes to Nothing, and ADO.NET treats a Nothing parameter value
        ' as not supplied. The else branch therefore sends DBNull.Value explicitly so the
        ' procedure receives SQL NULL.
        If p_lockertypeid.HasValue = True Then
            db.AddParameter(command, "@p_lockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockertypeid)
        Else
            db.AddParameter(command, "@p_lockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is InputOutput: the caller's current [error] text goes in, and whatever the
        ' procedure leaves in it comes back out after execution.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size so the provider can allocate
        ' room for the returned value. 4000 is the buffer length for this AnsiString, so longer
        ' text written by the procedure would come back cut to 4000 characters.
        command.Parameters("@error").Size = 4000

        ' Same null handling as the locker type id: no debug value means SQL NULL, and the
        ' procedure decides what NULL means for @Debug.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration on every call. Because it is set inside the
            ' Try, the Finally cleanup still runs if assigning it fails.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
            ' the command runs on the transaction's connection, so it takes part in the caller's
            ' unit of work and sees its uncommitted changes.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Output parameters hold their values only after ExecuteDataSet has finished, so these
            ' reads must stay after the execute call. A DBNull return leaves return_value as it
            ' was on entry, so a caller that passes Nothing can tell that no value came back.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            ' Same guard for @error: if the procedure leaves it NULL, the caller's original text
            ' is kept. For example, passing [error] = Nothing and getting NULL back leaves
            ' Nothing, while a message written by the procedure replaces it.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction owns its connection, which must stay open for later
            ' commands and for the commit or rollback. The connection is therefore closed only on
            ' the non-transaction path, and only if the command still holds one that is open.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload: no transaction and the default connection. It forwards Nothing for both
    ''' to the full form.
    ''' </summary>
    Public Shared Function pr_k_getLockerNumberList(ByRef return_value As Nullable(Of Integer), ByVal p_lockertypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerNumberList(Nothing, return_value, p_lockertypeid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection, no transaction. A Nothing or empty connectionStringName still ends up on
    ''' the configured default.
    ''' </summary>
    Public Shared Function pr_k_getLockerNumberList(ByRef return_value As Nullable(Of Integer), ByVal p_lockertypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_k_getLockerNumberList(Nothing, return_value, p_lockertypeid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection. The caller remains
    ''' responsible for committing or rolling back and for closing that connection.
    ''' </summary>
    Public Shared Function pr_k_getLockerNumberList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lockertypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerNumberList(transaction, return_value, p_lockertypeid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full form for pr_k_getLockerNumberList. It follows the same build, execute, read-back and
    ''' cleanup sequence as pr_k_getLockerIssueDetails, with p_lockertypeid as the only input
    ''' besides the debug flag.
    ''' </summary>
    Public Shared Function pr_k_getLockerNumberList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lockertypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_k_getLockerNumberList")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_lockertypeid.HasValue = True Then
            db.AddParameter(command, "@p_lockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockertypeid)
        Else
            db.AddParameter(command, "@p_lockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            ' This procedure's flag is bound as @debug in lower case. The name string is passed to
            ' the provider as written, so it must keep matching the procedure's declared parameter
            ' name.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Read-back happens only after a successful execute. If ExecuteDataSet throws,
            ' return_value and [error] keep the values the caller passed in.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    Public Shared Function pr_k_getLockerRenewal(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerRenewal(Nothing, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerRenewal(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_k_getLockerRenewal(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_k_getLockerRenewal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerRenewal(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerRenewal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_k_getLockerRenewal")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Overloads for pr_k_getLockerRenewalDetails take a locker entry id. Like the other families,
    ''' they forward Nothing for whichever of transaction and connection name the caller leaves out.
    ''' </summary>
    Public Shared Function pr_k_getLockerRenewalDetails(ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerRenewalDetails(Nothing, return_value, p_lockerentryid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerRenewalDetails(ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_k_getLockerRenewalDetails(Nothing, return_value, p_lockerentryid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_k_getLockerRenewalDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerRenewalDetails(transaction, return_value, p_lockerentryid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerRenewalDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_k_getLockerRenewalDetails")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing entry id is passed as SQL NULL. The wrapper does no range check, so zero or
        ' negative ids reach the procedure unchanged.
        If p_lockerentryid.HasValue = True Then
            db.AddParameter(command, "@p_lockerEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockerentryid)
        Else
            db.AddParameter(command, "@p_lockerEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_k_getLockerReturn is keyed by a locker issue id. Its shorter overloads differ only in
    ''' which of transaction and connection name they set to Nothing.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturn(ByRef return_value As Nullable(Of Integer), ByVal lockerissueid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerReturn(Nothing, return_value, lockerissueid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerReturn(ByRef return_value As Nullable(Of Integer), ByVal lockerissueid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_k_getLockerReturn(Nothing, return_value, lockerissueid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_k_getLockerReturn(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal lockerissueid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerReturn(transaction, return_value, lockerissueid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerReturn(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal lockerissueid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_k_getLockerReturn")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The bound name is @LockerIssueId, without the p_ prefix the other procedures' inputs
        ' use. The string must match this procedure's own declaration.
        If lockerissueid.HasValue = True Then
            db.AddParameter(command, "@LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, lockerissueid)
        Else
            db.AddParameter(command, "@LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' ExecuteDataSet places every result set the procedure produces in the one DataSet
                ' as separate tables, so callers index tables in the order the procedure selects
                ' them.
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_k_getLockerReturnAccountList, like pr_k_getLockerRenewal, has no input besides the debug
    ''' flag.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnAccountList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerReturnAccountList(Nothing, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerReturnAccountList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_k_getLockerReturnAccountList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_k_getLockerReturnAccountList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerReturnAccountList(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_k_getLockerReturnAccountList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_k_getLockerReturnAccountList")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ' When a transaction is given, the command runs on that transaction's connection
                ' even if connectionStringName named a different database. In that case db
                ' supplies only the command and parameter handling.
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_k_getLockerReturnDetails overloads take a locker entry id and pass Nothing for the
    ''' transaction, the connection name or both.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnDetails(ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerReturnDetails(Nothing, return_value, p_lockerentryid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Forwards the caller's connectionStringName with a Nothing transaction, so the call runs
    ''' outside any transaction.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnDetails(ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_k_getLockerReturnDetails(Nothing, return_value, p_lockerentryid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs within the caller's transaction and forwards Nothing as the connection string name.
    ''' </summary>
    Public Shared Function pr_k_getLockerReturnDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lockerentryid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_k_getLockerReturnDetails(transaction, return_value, p_lockerentryid, [error], debug, Nothing)

    End Function

End Class
