' Wraps several report stored procedures as shared functions that return each procedure's result
' sets as a DataSet. Each full-form function follows the same steps. It resolves an Enterprise
' Library Database from a given connection string name, or from the default in ConfigManager. It
' builds a stored-procedure command and binds each nullable input as its value or as DBNull. It
' also binds the return value and the in/out string parameters. After ExecuteDataSet it copies any
' non-NULL output values back into the ByRef arguments. The shorter overloads pass Nothing for the
' transaction and/or connection name and forward to the full form, which closes the connection
' itself only when no transaction was supplied.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_rp_GetDemandandTimeCalculation"

    ''' <summary>
    ''' Runs pr_rp_GetDemandandTimeCalculation with five nullable inputs and returns its result
    ''' sets. return_value, return_query and error are written back only when the procedure leaves
    ''' them non-NULL, so a NULL output keeps the caller's prior value. Passing a transaction
    ''' enlists the call in it and leaves the connection open. Passing Nothing lets the call open
    ''' and close its own connection.
    ''' </summary>
    Public Shared Function pr_rp_GetDemandandTimeCalculation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of Date), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' An empty string or Nothing falls back to the configured default name, so every overload
        ' that forwards Nothing ends up on ConfigManager.ConnectionStringName. Any other value
        ' must match a connection string name in configuration, or CreateDatabase fails before any
        ' command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets CommandType to StoredProcedure, so the parameters below are
        ' matched to the procedure by name rather than spliced into query text.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetDemandandTimeCalculation")

        ' With ReturnValue direction this parameter receives the integer from the procedure's
        ' RETURN statement. Whatever return_value holds on entry has no effect on the call; only
        ' the value read back after execution matters.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each nullable input is bound either to its value or to DBNull.Value, so the procedure
        ' sees SQL NULL for a missing value. For example, isfortnite = Nothing arrives as
        ' @IsFortnite = NULL, while isfortnite = 1 arrives as 1. ADO.NET does not send a parameter
        ' whose Value is Nothing as NULL, hence the explicit DBNull.
        If dateupto.HasValue Then
            db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
        Else
            db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If reportid.HasValue Then
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, reportid)
        Else
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If isfortnite.HasValue Then
            db.AddParameter(cmd, "@IsFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, isfortnite)
        Else
            db.AddParameter(cmd, "@IsFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If orgelementid.HasValue Then
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_showrecord.HasValue Then
            db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
        Else
            db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @Return_Query is in/out. The caller's current return_query is sent to the procedure, and
        ' whatever the procedure leaves in it is read back after execution.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' String outputs need an explicit Size, and this AddParameter overload takes none, so it
        ' is set afterwards through the collection using the same name. Here 4000 caps the text
        ' the procedure can return; anything longer comes back cut to 4000 characters.
        cmd.Parameters("@Return_Query").Size = 4000

        ' @error uses the same in/out binding and 4000 limit as @Return_Query. A non-NULL value
        ' the procedure leaves here replaces the caller's error string.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000


        ' @Debug is bound as a Boolean, so debug = True arrives as 1, False as 0 and Nothing as
        ' NULL.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim _dataSetResults As DataSet
        Try
            ' The timeout comes from ConfigManager rather than the provider default. It must be
            ' assigned before execution because it only governs commands run after it is set.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' Without a transaction, ExecuteDataSet opens a connection for this call only. With
            ' one, the command runs on the transaction's connection, so it commits or rolls back
            ' together with the caller's other work.
            If transaction Is Nothing Then
                _dataSetResults = db.ExecuteDataSet(cmd)
            Else
                _dataSetResults = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output and return values become readable only after ExecuteDataSet has consumed
            ' every result set, so they are read here, after execution. The DBNull guard is needed
            ' because casting DBNull to Nullable(Of Integer) or String throws
            ' InvalidCastException. On NULL, the ByRef argument keeps what it held on entry.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' If the procedure sets @Return_Query to NULL, return_query keeps the text the caller
            ' passed in rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            ' The DataSet holds one DataTable per result set, in the order the procedure produced
            ' them. A procedure that selects nothing yields a DataSet with no tables.
            Return _dataSetResults
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call owns is closed. When a transaction was passed, the
            ' connection belongs to it, and closing it here would cut off the caller's pending
            ' commit or rollback. The Nothing and state checks stop this from throwing when there
            ' is no connection or it is already closed.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_rp_GetExcelRptGroupNote"

    ''' <summary>
    ''' Shortest form: no transaction and the default connection string, both forwarded as Nothing.
    ''' </summary>
    Public Shared Function pr_rp_GetExcelRptGroupNote(ByRef return_value As Nullable(Of Integer), ByVal p_excelreportconfigid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetExcelRptGroupNote(Nothing, return_value, p_excelreportconfigid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs on a caller-chosen connection string outside any transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetExcelRptGroupNote(ByRef return_value As Nullable(Of Integer), ByVal p_excelreportconfigid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_rp_GetExcelRptGroupNote(Nothing, return_value, p_excelreportconfigid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The connection name is left Nothing, but the command
    ''' executes on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_rp_GetExcelRptGroupNote(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_excelreportconfigid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetExcelRptGroupNote(transaction, return_value, p_excelreportconfigid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_rp_GetExcelRptGroupNote(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_excelreportconfigid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetExcelRptGroupNote")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, p_excelreportconfigid = 5 is sent as 5, and Nothing is sent as NULL.
        If p_excelreportconfigid.HasValue Then
            db.AddParameter(cmd, "@p_excelReportConfigId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_excelreportconfigid)
        Else
            db.AddParameter(cmd, "@p_excelReportConfigId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The caller's error string is sent in. If the procedure leaves @error non-NULL, that
        ' string is overwritten; otherwise the caller's text stays as it was.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim _dataSetResults As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                _dataSetResults = db.ExecuteDataSet(cmd)
            Else
                _dataSetResults = db.ExecuteDataSet(cmd, transaction)
            End If

            ' return_value changes only when the procedure yields a non-NULL return code;
            ' otherwise the caller's prior value stands.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _dataSetResults
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other procedures: with a transaction, the connection
            ' stays open for the caller to commit or roll back.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_rp_GetFortNightDates"

    ''' <summary>
    ''' Shortest form: default connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetFortNightDates(ByRef return_value As Nullable(Of Integer), ByVal reportdate As Nullable(Of Date), ByVal showrecord As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetFortNightDates(Nothing, return_value, reportdate, showrecord, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetFortNightDates(ByRef return_value As Nullable(Of Integer), ByVal reportdate As Nullable(Of Date), ByVal showrecord As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_rp_GetFortNightDates(Nothing, return_value, reportdate, showrecord, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction, with the command running on that transaction's connection.
    ''' </summary>
    Public Shared Function pr_rp_GetFortNightDates(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal reportdate As Nullable(Of Date), ByVal showrecord As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetFortNightDates(transaction, return_value, reportdate, showrecord, [error], debug, Nothing)

    End Function

    Public Shared Function pr_rp_GetFortNightDates(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal reportdate As Nullable(Of Date), ByVal showrecord As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetFortNightDates")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' reportdate is bound as DbType.DateTime, so any time-of-day part is sent along with the
        ' date; Nothing is sent as NULL.
        If reportdate.HasValue Then
            db.AddParameter(cmd, "@Reportdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, reportdate)
        Else
            db.AddParameter(cmd, "@Reportdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' showrecord = 0 is sent as 0, which the procedure receives as distinct from the NULL sent
        ' for Nothing.
        If showrecord.HasValue Then
            db.AddParameter(cmd, "@ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, showrecord)
        Else
            db.AddParameter(cmd, "@ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The 4000 size below must be set before execution, or the returned error text has no room
        ' to come back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim _dataSetResults As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' The same transaction switch as the other procedures decides which connection the
            ' command runs on and who closes it.
            If transaction Is Nothing Then
                _dataSetResults = db.ExecuteDataSet(cmd)
            Else
                _dataSetResults = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Read only after the DataSet is filled, when the return code has arrived.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' A NULL @error leaves the caller's error argument untouched, so callers that reuse
            ' the variable see its earlier content.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _dataSetResults
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing only when no transaction was given keeps a caller's transaction usable after
            ' this call.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_rp_GetGroupAccountHeads"

    ''' <summary>
    ''' Shortest form: default connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupAccountHeads(ByRef return_value As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetGroupAccountHeads(Nothing, return_value, groupid, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupAccountHeads(ByRef return_value As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_rp_GetGroupAccountHeads(Nothing, return_value, groupid, return_query, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction on its own connection, with the name left to the default.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetGroupAccountHeads(transaction, return_value, groupid, return_query, [error], debug, Nothing)

    End Function

    Public Shared Function pr_rp_GetGroupAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal groupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetGroupAccountHeads")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' groupid = Nothing reaches the procedure as @GroupId = NULL.
        If groupid.HasValue Then
            db.AddParameter(cmd, "@GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, groupid)
        Else
            db.AddParameter(cmd, "@GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' return_query is sent in as well as read back, so whatever the variable holds from an
        ' earlier call is passed to the procedure unless the caller resets it.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim _dataSetResults As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' Chooses between a self-managed connection and the caller's transaction, as in the
            ' other procedures.
            If transaction Is Nothing Then
                _dataSetResults = db.ExecuteDataSet(cmd)
            Else
                _dataSetResults = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' return_query is replaced only by a non-NULL value from the procedure.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _dataSetResults
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when it belongs to the caller's transaction.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_rp_GetGroupFormula"

    ''' <summary>
    ''' Shortest form: default connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupFormula(ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetGroupFormula(Nothing, return_value, reportid, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupFormula(ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_rp_GetGroupFormula(Nothing, return_value, reportid, return_query, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction; the connection name is forwarded as Nothing.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetGroupFormula(transaction, return_value, reportid, return_query, [error], debug, Nothing)

    End Function

    Public Shared Function pr_rp_GetGroupFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetGroupFormula")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' reportid = Nothing is sent as NULL, and any integer is sent unchanged.
        If reportid.HasValue Then
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, reportid)
        Else
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The in/out query text is limited to 4000 characters by the Size set on the next line.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim _dataSetResults As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            ' Without a transaction the call manages its own connection; with one, it runs on the
            ' transaction's connection.
            If transaction Is Nothing Then
                _dataSetResults = db.ExecuteDataSet(cmd)
            Else
                _dataSetResults = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' Copied back only after execution and only when non-NULL, so a NULL result keeps the
            ' caller's text.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _dataSetResults
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened itself.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_rp_GetGroupsOnReportItem"

    ''' <summary>
    ''' Shortest form: default connection string and no transaction, forwarded as Nothing to the
    ''' full form.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupsOnReportItem(ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetGroupsOnReportItem(Nothing, return_value, reportid, return_query, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction, forwarded to the form that takes both a transaction
    ''' and a name.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupsOnReportItem(ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_rp_GetGroupsOnReportItem(Nothing, return_value, reportid, return_query, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection name; the command runs on that
    ''' transaction's connection.
    ''' </summary>
    Public Shared Function pr_rp_GetGroupsOnReportItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_rp_GetGroupsOnReportItem(transaction, return_value, reportid, return_query, [error], debug, Nothing)

    End Function

#End Region


End Class
