' Wraps report stored procedures as shared functions that each return the procedure's result sets
' as a DataSet. For each procedure, up to four overloads differ only in whether a DbTransaction
' and a connection string name are supplied. The shorter overloads pass Nothing for what is
' missing and forward to the longest one, which does all the work. That full overload resolves a
' Database through DatabaseFactory, builds a stored-procedure command, and maps each nullable
' argument to its value or DBNull. It then runs the command with or without the transaction and
' copies the return code and the @error output back into the ByRef arguments. The connection is
' closed afterwards only when no transaction was given, so a caller's transaction keeps its
' connection.
#Region "Imports"

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Overload without a transaction: it forwards Nothing as the transaction, so the call runs on
    ''' a connection the library opens for it. return_value and [error] are ByRef so that values
    ''' written by the full overload reach the caller.
    ''' </summary>
    Public Shared Function pr_x_r_GetOSS6Report( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByVal criteria As String, _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOSS6Report( _
        Nothing, _
        return_value, _
        month, _
        year, _
        criteria, _
        [error], _
        debug, _
        connectionStringName)

    End Function

    ''' <summary>
    ''' Transaction overload without a connection name. Passing Nothing for the name makes the full
    ''' overload fall back to ConfigManager.ConnectionStringName, while the command itself still
    ''' runs on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetOSS6Report( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByVal criteria As String, _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOSS6Report( _
        transaction, _
        return_value, _
        month, _
        year, _
        criteria, _
        [error], _
        debug, _
            Nothing)

    End Function

    ''' <summary>
    ''' Full overload that the other OSS6 overloads end in; every parameter is bound by name, so the
    ''' names added below must match the procedure's declared parameters.
    ''' </summary>
    Public Shared Function pr_x_r_GetOSS6Report( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByVal criteria As String, _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Dim db As Database

        ' IsNullOrEmpty means both Nothing and "" select the configured default name. Any other
        ' value is looked up by DatabaseFactory as a named connection string, and a name it cannot
        ' resolve fails here, before any command is built.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command type is stored procedure, so this string must name the procedure on the
        ' server exactly.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOSS6Report")

        ' With direction ReturnValue the passed return_value is not sent to the procedure; the
        ' parameter only receives the procedure's integer return code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each nullable input follows the same pattern: a present value is sent as is, and a
        ' missing one is sent as DBNull.Value so the procedure receives an explicit SQL NULL. For
        ' example, month = Nothing and year = 2020 give @month NULL and @year 2020.
        If (month.HasValue) Then
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, month)
        Else
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (year.HasValue) Then
            db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, year)
        Else
            db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Only Nothing maps to NULL here; an empty string is sent as an empty varchar, so the two
        ' reach the procedure as different values.
        If (Not (criteria) Is Nothing) Then
            db.AddParameter(dbCommand, "@criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, criteria)
        Else
            db.AddParameter(dbCommand, "@criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after the If so it applies in both the value and the NULL case; an input
        ' longer than 1000 characters is sent as its first 1000.
        dbCommand.Parameters("@criteria").Size = 1000

        ' @error is InputOutput: the caller's current [error] text goes in, and whatever the
        ' procedure leaves in it is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a nonzero Size. Here 100 caps the returned
        ' text, so a 150-character message from the procedure comes back as its first 100
        ' characters.
        dbCommand.Parameters("@error").Size = 100

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager.CommandTimeOut on every call. It is set inside
            ' Try, so a failure here still runs the Finally block.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, ExecuteDataSet opens and closes its own connection for the
            ' call. With one, the command is enlisted in the transaction and runs on the
            ' transaction's connection.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has filled all result sets, because
            ' the provider delivers return and output values once results are consumed. A DBNull
            ' return code leaves the caller's return_value unchanged; otherwise the Object value
            ' is converted implicitly to Integer?.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' If the procedure leaves @error as NULL, [error] keeps whatever the caller passed in
            ' rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped when a transaction was supplied, so its connection stays open for
            ' the caller's further commands and for commit or rollback. The Nothing check covers a
            ' command that never received a connection.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Overload with neither transaction nor connection name: both are forwarded as Nothing, so the
    ''' call uses the configured default connection string outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetOSS7Report( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOSS7Report( _
        Nothing, _
        return_value, _
        p_orgelementid, _
        month, _
        year, _
        [error], _
        debug, _
            Nothing)

    End Function

    ''' <summary>
    ''' Overload with a connection name but no transaction; a Nothing or empty name still ends up at
    ''' the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_GetOSS7Report( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOSS7Report( _
        Nothing, _
        return_value, _
        p_orgelementid, _
        month, _
        year, _
        [error], _
        debug, _
        connectionStringName)

    End Function

    ''' <summary>
    ''' Overload with a transaction but no connection name; the connection name is forwarded as
    ''' Nothing.
    ''' </summary>
    Public Shared Function pr_x_r_GetOSS7Report( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOSS7Report( _
        transaction, _
        return_value, _
        p_orgelementid, _
        month, _
        year, _
        [error], _
        debug, _
            Nothing)

    End Function

    Public Shared Function pr_x_r_GetOSS7Report( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByVal month As System.Nullable(Of Int32), _
        ByVal year As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Dim db As Database

        ' Nothing and "" both select ConfigManager.ConnectionStringName; any other value names a
        ' connection string in configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOSS7Report")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing org element id is sent as SQL NULL rather than left off, so the command always
        ' carries the same set of parameters.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(dbCommand, "@p_OrgElementID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (month.HasValue) Then
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, month)
        Else
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (year.HasValue) Then
            db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, year)
        Else
            db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' As in the OSS6 call, @error is capped at 100 characters, and longer messages from the
        ' procedure arrive truncated.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 100

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction, the library manages the connection itself. With one, the
            ' transaction's connection is used, and that connection stays open afterwards.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' These reads come after the DataSet is filled; a NULL from the procedure leaves the
            ' caller's ByRef value as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections not owned by a caller's transaction are closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Overload without transaction or connection name; it forwards Nothing for both to the full
    ''' overload.
    ''' </summary>
    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBank( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_banklistid As System.Nullable(Of Int32), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOutwardClearingPattiWithBank( _
        Nothing, _
        return_value, _
        p_date, _
        p_banklistid, _
        p_isshowonlotcreationdate, _
        p_isinward, _
        [error], _
        debug, _
            Nothing)

    End Function

    ''' <summary>
    ''' Overload with a connection name but no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBank( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_banklistid As System.Nullable(Of Int32), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOutwardClearingPattiWithBank( _
        Nothing, _
        return_value, _
        p_date, _
        p_banklistid, _
        p_isshowonlotcreationdate, _
        p_isinward, _
        [error], _
        debug, _
        connectionStringName)

    End Function

    ''' <summary>
    ''' Overload with a transaction but no connection name.
    ''' </summary>
    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBank( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_banklistid As System.Nullable(Of Int32), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOutwardClearingPattiWithBank( _
        transaction, _
        return_value, _
        p_date, _
        p_banklistid, _
        p_isshowonlotcreationdate, _
        p_isinward, _
        [error], _
        debug, _
            Nothing)

    End Function

    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBank( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_banklistid As System.Nullable(Of Int32), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOutwardClearingPattiWithBank")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @p_Date is typed DateTime. A missing date becomes NULL, while the Boolean flags below
        ' are still sent independently of it.
        If (p_date.HasValue) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_banklistid.HasValue) Then
            db.AddParameter(dbCommand, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
        Else
            db.AddParameter(dbCommand, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Each Boolean? flag has three possible values when sent: True, False, or NULL when the
        ' caller passes Nothing.
        If (p_isshowonlotcreationdate.HasValue) Then
            db.AddParameter(dbCommand, "@p_IsShowOnLotCreationDate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowonlotcreationdate)
        Else
            db.AddParameter(dbCommand, "@p_IsShowOnLotCreationDate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_isinward.HasValue) Then
            db.AddParameter(dbCommand, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinward)
        Else
            db.AddParameter(dbCommand, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Here @error is sized 4000, far larger than the 100 used by the OSS reports, so a message
        ' up to 4000 characters comes back whole.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Transaction present or not decides both which ExecuteDataSet overload runs and, in
            ' Finally, whether the connection is closed.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code and @error are copied back only when non-NULL, matching the other
            ' procedures in this class.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections not owned by a caller's transaction are closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Overload without transaction or connection name for the branch-level procedure, which has no
    ''' bank list id input.
    ''' </summary>
    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        Nothing, _
        return_value, _
        p_date, _
        p_isshowonlotcreationdate, _
        p_isinward, _
        [error], _
        debug, _
            Nothing)

    End Function

    ''' <summary>
    ''' Overload with a connection name but no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        Nothing, _
        return_value, _
        p_date, _
        p_isshowonlotcreationdate, _
        p_isinward, _
        [error], _
        debug, _
        connectionStringName)

    End Function

    ''' <summary>
    ''' Overload with a transaction but no connection name.
    ''' </summary>
    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        transaction, _
        return_value, _
        p_date, _
        p_isshowonlotcreationdate, _
        p_isinward, _
        [error], _
        debug, _
            Nothing)

    End Function

    Public Shared Function pr_x_r_GetOutwardClearingPattiWithBankBranch( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_isshowonlotcreationdate As System.Nullable(Of Boolean), _
        ByVal p_isinward As System.Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Dim db As Database

        ' Nothing and "" both fall back to ConfigManager.ConnectionStringName.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOutwardClearingPattiWithBankBranch")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_date.HasValue) Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' A NULL flag is passed on as NULL; this code does not substitute any default for it.
        If (p_isshowonlotcreationdate.HasValue) Then
            db.AddParameter(dbCommand, "@p_IsShowOnLotCreationDate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowonlotcreationdate)
        Else
            db.AddParameter(dbCommand, "@p_IsShowOnLotCreationDate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_isinward.HasValue) Then
            db.AddParameter(dbCommand, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinward)
        Else
            db.AddParameter(dbCommand, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A 4000-character cap applies to the @error text returned here.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If transaction Is Nothing Then
                ' The library-managed connection is used here, because no transaction was given.
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A NULL @error keeps the caller's incoming text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' This is the same conditional close as elsewhere: a transaction's connection is left
            ' open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Overload without transaction or connection name for the overdue detail procedure; it
    ''' forwards Nothing for both.
    ''' </summary>
    Public Shared Function pr_x_r_GetOverdueDetailReport( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_asondate As System.Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOverdueDetailReport( _
        Nothing, _
        return_value, _
        p_accountheadid, _
        p_asondate, _
        [error], _
        debug, _
            Nothing)

    End Function

    ''' <summary>
    ''' Overload with a connection name but no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetOverdueDetailReport( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_asondate As System.Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOverdueDetailReport( _
        Nothing, _
        return_value, _
        p_accountheadid, _
        p_asondate, _
        [error], _
        debug, _
        connectionStringName)

    End Function

    ''' <summary>
    ''' Overload with a transaction but no connection name.
    ''' </summary>
    Public Shared Function pr_x_r_GetOverdueDetailReport( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_asondate As System.Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        Return SqlStoredProcedureExecutor.pr_x_r_GetOverdueDetailReport( _
        transaction, _
        return_value, _
        p_accountheadid, _
        p_asondate, _
        [error], _
        debug, _
            Nothing)

    End Function

    ''' <summary>
    ''' Full overload for the overdue detail procedure. Its two inputs are an account head id and an
    ''' as-on date, and each becomes NULL when Nothing.
    ''' </summary>
    Public Shared Function pr_x_r_GetOverdueDetailReport( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_asondate As System.Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As System.Data.DataSet

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOverdueDetailReport")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, p_accountheadid = Nothing and p_asondate set sends @p_AccountHeadid NULL
        ' and @p_AsOnDate with the given date.
        If (p_accountheadid.HasValue) Then
            db.AddParameter(dbCommand, "@p_AccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_asondate.HasValue) Then
            db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' @error is sized 4000 here, the same as the clearing reports.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' The call runs outside any transaction when none was passed; otherwise it joins the
            ' caller's transaction.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return code and @error are read back only after the DataSet is complete, and NULLs
            ' leave the caller's values unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return dataSet
        Catch ex As Exception
            ' Rethrowing leaves return_value and [error] untouched, since neither was assigned
            ' before the failure point.
            Throw ex
        Finally
            ' The connection is closed only when the library opened it for this call.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Overload without transaction or connection name for the overdue letter procedure: both are
    ''' forwarded as Nothing, so no caller transaction is involved.
    ''' </summary>
    Public Shared Function pr_x_r_GetOverdueLetterCorrespondance( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_fromaccountid As System.Nullable(Of Int32), _
        ByVal p_toaccountid As System.Nullable(Of Int32), _
        ByVal p_npacalculationdate As System.Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet

        ' The from and to account ids and the NPA calculation date are passed through unchanged
        ' and in the same order, Nothing included.
        Return SqlStoredProcedureExecutor.pr_x_r_GetOverdueLetterCorrespondance( _
        Nothing, _
        return_value, _
        p_fromaccountid, _
        p_toaccountid, _
        p_npacalculationdate, _
        [error], _
        debug, _
            Nothing)

    End Function

End Class
