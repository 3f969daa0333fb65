' Wraps seven SQL Server stored procedures as shared functions, each returning the procedure's
' result sets as a DataSet. For each procedure one full function takes both a transaction and a
' connection string name. For six of them, three shorter overloads call that full function with
' Nothing for whichever of the two they leave out. The full function gets a Database from
' DatabaseFactory and builds a command holding a return-value parameter, the procedure's inputs,
' an in-out @error string and a debug flag. It then runs the command and copies the return code
' and error text back through ByRef arguments. Without a transaction the call owns its connection
' and closes it; with one, the connection stays with the caller.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region


Partial Public Class SqlStoredProcedureExecutor
#Region "pr_s_getSalarySlipTotalAllowance"


''' <summary>
''' Runs pr_s_getSalarySlipTotalAllowance for an employee id and a salary date. return_value and
''' error are ByRef, so after the call the caller reads the procedure's return code and message
''' there, while the DataSet holds whatever result sets the procedure selected. Passing a
''' transaction makes the call part of it; passing Nothing lets the call open and close its own
''' connection.
''' </summary>
Public Shared Function pr_s_getSalarySlipTotalAllowance(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_employeeid As Integer?, p_salarydate As Date?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    ' An empty string and Nothing both fall back to the configured default name, so the shorter
    ' overloads, which pass Nothing, always reach the default database.
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getSalarySlipTotalAllowance")

    ' With ReturnValue direction the incoming return_value is not sent to the procedure; the
    ' parameter only receives the integer the procedure returns, which is copied back after
    ' execution.
    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' A missing id is sent as DBNull.Value so the procedure sees SQL NULL. For example
    ' p_employeeid = Nothing becomes @p_employeeId = NULL, not 0.
    If (p_employeeid IsNot Nothing) Then
        db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
    Else
        db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The date follows the same rule: Nothing is sent as NULL, and any other value goes as a
    ' DateTime including its time part.
    If (p_salarydate IsNot Nothing) Then
        db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
    Else
        db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error is in-out: the caller's current error text is sent in, and the procedure's text comes
    ' back in the same parameter after the call.
    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Output strings take their buffer from Size, so at most 4000 characters of the procedure's
    ' message come back. The name looked up here must match the name just added, or the lookup
    ' fails before execution.
    cmd.Parameters("@error").Size = 4000
    If (debug IsNot Nothing) Then
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        ' The timeout comes from configuration and is set before either execution path, so calls
        ' inside and outside a transaction share the same limit.
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        ' Without a transaction, Enterprise Library supplies the connection for this one call.
        ' With a transaction, the command runs on that transaction's connection, so its effects
        ' commit or roll back together with the caller's other work.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        ' Output values are read only after ExecuteDataSet has consumed every result set. When the
        ' parameter holds DBNull, the ByRef return_value keeps whatever the caller passed in.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        ' The same rule holds for the message: if the procedure leaves @error NULL, error keeps
        ' its input value instead of becoming Nothing.
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' Only a connection this call owns is closed. A transaction's connection belongs to the
        ' caller and must stay open until the caller commits or rolls back. The Nothing and state
        ' checks stop Close from running on a command without a connection or on one already
        ' closed.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


#Region "pr_s_getSalaryWithoutBranch"

''' <summary>
''' Shortest overload: no transaction and the default connection string, both passed on as Nothing
''' to the full function.
''' </summary>
Public Shared Function pr_s_getSalaryWithoutBranch(ByRef return_value As Integer?, p_salaryforyear As Date?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getSalaryWithoutBranch(Nothing, return_value, p_salaryforyear, [error], debug, Nothing)
End Function

''' <summary>
''' Same as above but against a named connection string; an empty name still resolves to the
''' default.
''' </summary>
Public Shared Function pr_s_getSalaryWithoutBranch(ByRef return_value As Integer?, p_salaryforyear As Date?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Return pr_s_getSalaryWithoutBranch(Nothing, return_value, p_salaryforyear, [error], debug, connectionStringName)
End Function


''' <summary>
''' Runs inside the caller's transaction while the connection string name stays at its default.
''' </summary>
Public Shared Function pr_s_getSalaryWithoutBranch(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_salaryforyear As Date?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getSalaryWithoutBranch(transaction, return_value, p_salaryforyear, [error], debug, Nothing)
End Function


''' <summary>
''' Runs pr_s_getSalaryWithoutBranch with a single date input and returns its result sets. The
''' return code and error text come back through the ByRef arguments, and the connection is closed
''' here only when no transaction was given.
''' </summary>
Public Shared Function pr_s_getSalaryWithoutBranch(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_salaryforyear As Date?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getSalaryWithoutBranch")

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' A Nothing year date is sent as NULL; any other value is sent whole as a DateTime, so the
    ' procedure decides which part of the date it uses.
    If (p_salaryforyear IsNot Nothing) Then
        db.AddParameter(cmd, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salaryforyear)
    Else
        db.AddParameter(cmd, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Caps the returned message at 4000 characters, as in every procedure of this class.
    cmd.Parameters("@error").Size = 4000
    If (debug IsNot Nothing) Then
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        ' The transaction branch decides connection ownership, which the Finally block below
        ' relies on.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        ' A non-null return code replaces return_value; otherwise the caller's value is left as
        ' passed.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' Skipped when a transaction is present, so the caller can keep issuing commands on the
        ' same connection.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


#Region "pr_s_getStaffAnnualRentSchedule"

''' <summary>
''' Overload with no transaction that uses the default connection string.
''' </summary>
Public Shared Function pr_s_getStaffAnnualRentSchedule(ByRef return_value As Integer?, p_entrydate As Date?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStaffAnnualRentSchedule(Nothing, return_value, p_entrydate, [error], debug, Nothing)
End Function

Public Shared Function pr_s_getStaffAnnualRentSchedule(ByRef return_value As Integer?, p_entrydate As Date?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Return pr_s_getStaffAnnualRentSchedule(Nothing, return_value, p_entrydate, [error], debug, connectionStringName)
End Function


''' <summary>
''' Joins a transaction on the default connection string; the caller still owns and closes that
''' connection.
''' </summary>
Public Shared Function pr_s_getStaffAnnualRentSchedule(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_entrydate As Date?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStaffAnnualRentSchedule(transaction, return_value, p_entrydate, [error], debug, Nothing)
End Function


''' <summary>
''' Runs pr_s_getStaffAnnualRentSchedule filtered by one entry date. The date travels as a DateTime
''' input, or as NULL when Nothing.
''' </summary>
Public Shared Function pr_s_getStaffAnnualRentSchedule(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_entrydate As Date?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    ' The Database instance is built on each call and not cached, so each call resolves the
    ' connection string again.
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getStaffAnnualRentSchedule")

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' For example p_entrydate = Nothing sends @p_entryDate = NULL, and the procedure decides what
    ' NULL means.
    If (p_entrydate IsNot Nothing) Then
        db.AddParameter(cmd, "@p_entryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
    Else
        db.AddParameter(cmd, "@p_entryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000
    If (debug IsNot Nothing) Then
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        ' The return code is read after the DataSet is filled. The procedure's outcome is
        ' therefore only known once all rows have been loaded.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' Closes the self-opened connection even when execution threw, since this runs after the
        ' rethrow in Catch.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


#Region "pr_s_getStaffListing"

''' <summary>
''' Overload for a procedure with no business inputs: only the return code, error text and debug
''' flag are exchanged.
''' </summary>
Public Shared Function pr_s_getStaffListing(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStaffListing(Nothing, return_value, [error], debug, Nothing)
End Function

Public Shared Function pr_s_getStaffListing(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Return pr_s_getStaffListing(Nothing, return_value, [error], debug, connectionStringName)
End Function


''' <summary>
''' Joins the caller's transaction while using the default connection string.
''' </summary>
Public Shared Function pr_s_getStaffListing(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStaffListing(transaction, return_value, [error], debug, Nothing)
End Function


Public Shared Function pr_s_getStaffListing(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getStaffListing")

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000
    ' A Nothing debug flag is sent as NULL rather than False, leaving the procedure's own handling
    ' of NULL in force.
    If (debug IsNot Nothing) Then
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        ' Returns the DataSet the library builds from all result sets, in the order the procedure
        ' produces them.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        ' Copies the message text back only when the database returned a non-null value.
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' The connection is closed only when this call created it, i.e. when transaction is
        ' Nothing.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


#Region "pr_s_getStaffListingDetails"

''' <summary>
''' Overload without a transaction on the default connection string, taking an organisation element
''' id.
''' </summary>
Public Shared Function pr_s_getStaffListingDetails(ByRef return_value As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStaffListingDetails(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
End Function

Public Shared Function pr_s_getStaffListingDetails(ByRef return_value As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Return pr_s_getStaffListingDetails(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
End Function


''' <summary>
''' Joins a transaction; the command runs on the transaction's connection.
''' </summary>
Public Shared Function pr_s_getStaffListingDetails(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStaffListingDetails(transaction, return_value, p_orgelementid, [error], debug, Nothing)
End Function


''' <summary>
''' Runs pr_s_getStaffListingDetails for one org element id. Nothing for the id is sent as NULL.
''' </summary>
Public Shared Function pr_s_getStaffListingDetails(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getStaffListingDetails")

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' p_orgelementid = 12 sends @p_orgElementId = 12 as Int32, while Nothing sends NULL.
    If (p_orgelementid IsNot Nothing) Then
        db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000
    If (debug IsNot Nothing) Then
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        ' The return code and message are read in the same order as in every other procedure here,
        ' and both only after execution succeeds.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' Leaves a caller's transaction connection open, as in every other function here.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


#Region "pr_s_getStep"

''' <summary>
''' Overload with no transaction on the default connection string; pr_s_getStep takes no business
''' inputs.
''' </summary>
Public Shared Function pr_s_getStep(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStep(Nothing, return_value, [error], debug, Nothing)
End Function

Public Shared Function pr_s_getStep(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Return pr_s_getStep(Nothing, return_value, [error], debug, connectionStringName)
End Function


''' <summary>
''' Joins a transaction using the default connection string.
''' </summary>
Public Shared Function pr_s_getStep(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStep(transaction, return_value, [error], debug, Nothing)
End Function


''' <summary>
''' Runs pr_s_getStep with only the return code, error text and debug flag. Any exception from
''' execution is rethrown after the Finally block has closed a self-opened connection.
''' </summary>
Public Shared Function pr_s_getStep(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getStep")

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The 4000-character buffer applies to the returned text, not only to the value sent in.
    cmd.Parameters("@error").Size = 4000
    If (debug IsNot Nothing) Then
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        ' With no transaction the library manages the connection for the duration of
        ' ExecuteDataSet.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' The close depends on transaction alone, not on whether execution succeeded.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


#Region "pr_s_getStepList"

''' <summary>
''' Overload with no transaction on the default connection string for pr_s_getStepList.
''' </summary>
Public Shared Function pr_s_getStepList(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStepList(Nothing, return_value, [error], debug, Nothing)
End Function

Public Shared Function pr_s_getStepList(ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Return pr_s_getStepList(Nothing, return_value, [error], debug, connectionStringName)
End Function


''' <summary>
''' Joins a transaction using the default connection string.
''' </summary>
Public Shared Function pr_s_getStepList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
    Return pr_s_getStepList(transaction, return_value, [error], debug, Nothing)
End Function


''' <summary>
''' Runs pr_s_getStepList, which, like pr_s_getStep, sends no business inputs. It uses the same
''' return-code, error and close handling as the other procedures.
''' </summary>
Public Shared Function pr_s_getStepList(transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
    Dim db As Database = Nothing
    Dim cmd As DbCommand = Nothing

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    cmd = db.GetStoredProcCommand("pr_s_getStepList")

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000
    If (debug IsNot Nothing) Then
        ' The flag goes as a Boolean, or as NULL when debug is Nothing.
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut

        Dim resultDataSet As DataSet
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(cmd)
        Else
            resultDataSet = db.ExecuteDataSet(cmd, transaction)
        End If

        ' Return code copy-back: DBNull keeps the caller's value, otherwise it is overwritten.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = CStr(db.GetParameterValue(cmd, "@error"))
        End If

        Return resultDataSet
    Catch ex As System.Exception
        ' bubble-up exception
        Throw ex
    Finally
        ' With a transaction the connection is left open for the caller to commit or roll back.
        If transaction Is Nothing Then
            If (cmd.Connection IsNot Nothing) Then
                If (cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End If
        End If
    End Try


End Function


#End Region


End Class
