' Wraps SQL Server stored procedures as shared functions that return each procedure's result sets
' as a DataSet. For each procedure, the overload taking both a transaction and a connection string
' name does the work: it resolves a Database, builds a stored-procedure command with typed
' parameters, executes it, copies the return code and total row count back through ByRef
' arguments, and closes the connection when it owns it. The shorter overloads only forward to a
' longer form, passing Nothing for the transaction, the connection string name, or both. No state
' is kept between calls; each working overload creates its own Database and command.
Option Explicit On
Option Strict On
Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_s_SB_getDesignationWiseSlab and returns its result sets. When transaction is Nothing
    ''' the Database supplies the connection; otherwise the command runs inside the caller's
    ''' transaction. return_value and p_out_totalrowcount are ByRef and are overwritten only when
    ''' the procedure hands back a non-null value for them.
    ''' </summary>
    Public Shared Function pr_s_SB_getDesignationWiseSlab(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_designation As String, ByVal p_name As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to
        ' ConfigManager.ConnectionStringName, while a non-empty name such as "Reporting" is passed
        ' to the factory exactly as given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' Declared before the Try so the Finally block can reach the command's connection; it is
        ' assigned before the Try begins, so it is never Nothing there.
        Dim command As DbCommand = Nothing

        command = db.GetStoredProcCommand("pr_s_SB_getDesignationWiseSlab")
        ' With ReturnValue direction, whatever return_value holds on entry is not sent to the
        ' procedure; this slot only receives the procedure's RETURN code, which is read back after
        ' execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing string is sent as DBNull.Value so the procedure sees SQL NULL; every nullable
        ' input below follows the same pattern.
        If p_designation IsNot Nothing Then
            db.AddParameter(command, "@p_designation", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_designation)
        Else
            db.AddParameter(command, "@p_designation", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' AddParameter is called without a size, so the length is set afterwards by looking the
        ' parameter up under the exact name used when adding it; a misspelt name here would fail
        ' the lookup. For an ANSI string parameter SqlClient sends at most Size characters, so a
        ' 60-character designation reaches the procedure as its first 50.
        command.Parameters("@p_designation").Size = 50
        If p_name IsNot Nothing Then
            db.AddParameter(command, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_name)
        Else
            db.AddParameter(command, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_name").Size = 100
        ' p_rowcount = 20 sends 20; p_rowcount = Nothing sends DBNull.Value, leaving the procedure
        ' to decide how many rows to return.
        If p_rowcount.HasValue Then
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the other inputs there is no DBNull substitution: the caller's current
        ' p_out_totalrowcount is sent as the input half of an InputOutput parameter, and the
        ' procedure's final value is read back after execution.
        db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If p_criteria IsNot Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Criteria text is capped at 1000 characters, the largest size set in this method.
        command.Parameters("@p_criteria").Size = 1000
        ' debug is three-state: True or False is sent as given, and Nothing becomes SQL NULL.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from ConfigManager on every call and must be set before
            ' execution, because it applies when the command runs.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnds As DataSet

            ' Without a transaction the Database opens and manages its own connection; with one,
            ' the command runs on the transaction's connection, which the caller must keep open
            ' and later commit or roll back.
            If transaction Is Nothing Then
                returnds = db.ExecuteDataSet(command)
            Else
                returnds = db.ExecuteDataSet(command, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed all result
            ' sets. A DBNull result leaves the ByRef argument untouched: if the procedure sets the
            ' total to 57, p_out_totalrowcount becomes 57, but if it leaves it NULL, the caller
            ' keeps its previous value.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The parameter was declared Int32, so a non-null value arrives as a boxed
                ' Integer, which DirectCast unboxes into a Nullable(Of Integer).
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = DirectCast(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If
            ' Returning from inside the Try still runs the Finally block, so connection cleanup
            ' happens on both success and failure.
            Return returnds
        Catch e As Exception
            Throw e
        Finally
            ' Closes the connection only when this method owns it, that is when no transaction was
            ' given; with a transaction, the connection is left open so the caller's transaction
            ' stays usable. The Nothing check covers a command that never had a connection
            ' attached.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form: no transaction and the default connection string from ConfigManager, with the
    ''' ByRef outputs passed through to the full overload.
    ''' </summary>
    Public Shared Function pr_s_SB_getLeaveAllowance(ByRef return_value As Nullable(Of Integer), ByVal p_leavetype As String, ByVal p_allowance As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLeaveAllowance(Nothing, return_value, p_leavetype, p_allowance, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' Runs without a transaction against a named connection string; an empty or Nothing name still
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_s_SB_getLeaveAllowance(ByRef return_value As Nullable(Of Integer), ByVal p_leavetype As String, ByVal p_allowance As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLeaveAllowance(Nothing, return_value, p_leavetype, p_allowance, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string; the caller keeps
    ''' ownership of the connection.
    ''' </summary>
    Public Shared Function pr_s_SB_getLeaveAllowance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_leavetype As String, ByVal p_allowance As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLeaveAllowance(transaction, return_value, p_leavetype, p_allowance, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' Same flow as the designation-wise slab method, filtering on leave type and allowance
    ''' instead. Callers of every shorter overload end up here, so a change to the parameter list or
    ''' sizes must be matched in those forwarding calls.
    ''' </summary>
    Public Shared Function pr_s_SB_getLeaveAllowance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_leavetype As String, ByVal p_allowance As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = Nothing

        ' The procedure name must match the one in the database exactly; parameters are bound by
        ' name, so the order they are added in does not need to match the procedure's declaration.
        command = db.GetStoredProcCommand("pr_s_SB_getLeaveAllowance")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_leavetype IsNot Nothing Then
            db.AddParameter(command, "@p_leaveType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_leavetype)
        Else
            db.AddParameter(command, "@p_leaveType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Leave type is capped at 50 characters and allowance at 100; longer values are cut when
        ' sent.
        command.Parameters("@p_leaveType").Size = 50
        If p_allowance IsNot Nothing Then
            db.AddParameter(command, "@p_allowance", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_allowance)
        Else
            db.AddParameter(command, "@p_allowance", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_allowance").Size = 100
        If p_rowcount.HasValue Then
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's p_out_totalrowcount goes in as the input half of this InputOutput
        ' parameter; the procedure's final value replaces it below only when that value is not
        ' NULL.
        db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If p_criteria IsNot Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_criteria").Size = 1000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnds As DataSet

            ' A supplied transaction binds execution to that transaction's connection; otherwise
            ' the Database opens its own connection for this single call.
            If transaction Is Nothing Then
                returnds = db.ExecuteDataSet(command)
            Else
                returnds = db.ExecuteDataSet(command, transaction)
            End If
            ' return_value keeps its incoming value when the procedure yields no return code, so
            ' callers should set it before calling if they need to tell "no value" from a stale
            ' one.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = DirectCast(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If
            Return returnds
        Catch e As Exception
            Throw e
        Finally
            ' Leaves the connection open when the call is part of a caller's transaction; closes
            ' it only for calls this method opened itself.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' getLoan without a transaction and with the default connection string; the description and
    ''' deduction filters are passed through unchanged.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoan(ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_deduction As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLoan(Nothing, return_value, p_description, p_deduction, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' getLoan against a named connection string, outside any transaction.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoan(ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_deduction As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLoan(Nothing, return_value, p_description, p_deduction, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' getLoan inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoan(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_deduction As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLoan(transaction, return_value, p_description, p_deduction, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' Full getLoan form: builds the command with description and deduction filters, row limit,
    ''' criteria and debug flag, then executes it and copies the return code and total row count
    ''' back.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoan(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_deduction As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = Nothing

        command = db.GetStoredProcCommand("pr_s_SB_getLoan")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_description IsNot Nothing Then
            db.AddParameter(command, "@p_description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_description)
        Else
            db.AddParameter(command, "@p_description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Description is capped at 50 characters and deduction at 100, the same limits the other
        ' procedures use for their two leading filters.
        command.Parameters("@p_description").Size = 50
        If p_deduction IsNot Nothing Then
            db.AddParameter(command, "@p_deduction", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_deduction)
        Else
            db.AddParameter(command, "@p_deduction", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_deduction").Size = 100
        If p_rowcount.HasValue Then
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Passed in as-is and read back after execution; a NULL result leaves the caller's value
        ' unchanged.
        db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If p_criteria IsNot Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_criteria").Size = 1000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnds As DataSet

            If transaction Is Nothing Then
                returnds = db.ExecuteDataSet(command)
            Else
                returnds = db.ExecuteDataSet(command, transaction)
            End If
            ' Same read-back rule as the other procedures: each ByRef output changes only when the
            ' procedure returns a non-null value for it.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = DirectCast(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If
            Return returnds
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when no transaction was supplied, so a caller's
            ' transaction can run further commands afterwards.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' getLoanConfiguration with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoanConfiguration(ByRef return_value As Nullable(Of Integer), ByVal p_loantype As String, ByVal p_employee As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLoanConfiguration(Nothing, return_value, p_loantype, p_employee, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' getLoanConfiguration against a named connection string, outside any transaction; an empty
    ''' name falls back to the default.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoanConfiguration(ByRef return_value As Nullable(Of Integer), ByVal p_loantype As String, ByVal p_employee As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLoanConfiguration(Nothing, return_value, p_loantype, p_employee, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' getLoanConfiguration inside the caller's transaction, using the default connection string.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoanConfiguration(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_loantype As String, ByVal p_employee As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getLoanConfiguration(transaction, return_value, p_loantype, p_employee, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' Full getLoanConfiguration form, filtering on loan type and employee; otherwise it builds,
    ''' executes and cleans up exactly like the other full overloads.
    ''' </summary>
    Public Shared Function pr_s_SB_getLoanConfiguration(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_loantype As String, ByVal p_employee As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim command As DbCommand = Nothing

        command = db.GetStoredProcCommand("pr_s_SB_getLoanConfiguration")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_loantype IsNot Nothing Then
            db.AddParameter(command, "@p_loanType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_loantype)
        Else
            db.AddParameter(command, "@p_loanType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Loan type is capped at 50 characters and employee at 100; longer values are cut to these
        ' lengths when sent.
        command.Parameters("@p_loanType").Size = 50
        If p_employee IsNot Nothing Then
            db.AddParameter(command, "@p_employee", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_employee)
        Else
            db.AddParameter(command, "@p_employee", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_employee").Size = 100
        If p_rowcount.HasValue Then
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If p_criteria IsNot Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        command.Parameters("@p_criteria").Size = 1000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration, so every procedure in this class shares one
            ' limit per call.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnds As DataSet

            If transaction Is Nothing Then
                returnds = db.ExecuteDataSet(command)
            Else
                returnds = db.ExecuteDataSet(command, transaction)
            End If
            ' The return code is copied only when the procedure actually returned one; otherwise
            ' return_value keeps its incoming value.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = DirectCast(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If
            Return returnds
        Catch e As Exception
            Throw e
        Finally
            ' Cleanup depends on the transaction argument alone: Nothing means this call owns the
            ' connection and closes it if it is still open.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' getRelief takes a single description filter instead of two. This overload uses no
    ''' transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_s_SB_getRelief(ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getRelief(Nothing, return_value, p_description, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' getRelief against a named connection string, outside any transaction, forwarding the ByRef
    ''' outputs unchanged.
    ''' </summary>
    Public Shared Function pr_s_SB_getRelief(ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getRelief(Nothing, return_value, p_description, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
        Return returnDataSet
    End Function


    ''' <summary>
    ''' getRelief inside the caller's transaction, on the default connection string; the caller
    ''' keeps ownership of the connection.
    ''' </summary>
    Public Shared Function pr_s_SB_getRelief(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_description As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_s_SB_getRelief(transaction, return_value, p_description, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return returnDataSet
    End Function

End Class
