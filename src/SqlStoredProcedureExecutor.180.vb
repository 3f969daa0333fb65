' Runs a set of reporting stored procedures through the Enterprise Library data block and returns
' each procedure's result sets as a DataSet. Shorter overloads fill in Nothing for the
' transaction, the connection string name, or both. They then forward every argument, ByRef ones
' included, to the same-named overload that takes both, so output values reach the original
' caller. That full overload picks the database and binds the return value, nullable inputs, two
' 4000-character InputOutput text parameters and the debug flag by name. It then executes with or
' without the caller's transaction, copies non-NULL outputs into the ByRef arguments, and closes
' the connection itself only when no transaction was given.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_rp_GroupTreeView( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal p_groupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal level As System.Nullable(Of Integer), _
                ByVal connectionStringName As String _
            ) As DataSet
        ' The Database object is created per call rather than kept in a field, so each call
        ' resolves its connection settings afresh and shares no state with other calls.
        Dim db As Database
        ' Both Nothing and an empty string fall back to the configured default name from
        ' ConfigManager; any other value must name a connection string the factory can resolve, or
        ' creation fails before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the bare procedure name; the data block sets the command type to
        ' stored procedure, so parameters below are matched to the procedure by name and must keep
        ' these exact spellings.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GroupTreeView")

        ' The ReturnValue slot receives the procedure's RETURN status after execution; the value
        ' passed in here has no effect on the call and is only overwritten further down.
        db.AddParameter(cmd, _
                    "@RETURN_VALUE", _
                    DbType.Int32, _
                    ParameterDirection.ReturnValue, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_value)

        ' A Nullable with no value is sent as DBNull so the procedure sees SQL NULL; for example
        ' p_groupid = Nothing gives @p_GroupId = NULL, while p_groupid = 7 gives @p_GroupId = 7.
        If p_groupid.HasValue Then
            db.AddParameter(cmd, _
                    "@p_GroupId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    p_groupid)
        Else
            db.AddParameter(cmd, _
                    "@p_GroupId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' Same mapping for the show-record flag: Nothing becomes NULL and True or False is sent as
        ' a bit.
        If p_showrecord.HasValue Then
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    p_showrecord)
        Else
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' InputOutput means the caller's current return_query text is sent in as well as read
        ' back, so whatever the caller holds in that variable before the call reaches the
        ' procedure.
        db.AddParameter(cmd, _
                    "@Return_Query", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_query)
        ' An explicit size keeps the room for the returned text independent of the length of the
        ' value passed in; text longer than 4000 characters comes back cut to that length.
        cmd.Parameters("@Return_Query").Size = 4000

        ' The error text follows the same InputOutput pattern as @Return_Query: the caller's value
        ' goes in and the procedure's value is read back after execution.
        db.AddParameter(cmd, _
                    "@error", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    [error])
        ' Same 4000-character cap as @Return_Query, so a longer error message from the procedure
        ' is truncated.
        cmd.Parameters("@error").Size = 4000

        ' Nothing for debug sends NULL, leaving the procedure to decide how a missing debug flag
        ' is treated.
        If debug.HasValue Then
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    debug)
        Else
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' @level is specific to this procedure; Nothing sends NULL, and any integer is passed
        ' through unchanged without range checks here.
        If level.HasValue Then
            db.AddParameter(cmd, _
                    "@level", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    level)
        Else
            db.AddParameter(cmd, _
                    "@level", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' Everything from setting the timeout to reading outputs sits inside the Try so the
        ' Finally below runs on success and on failure alike.
        Try
            ' The timeout comes from ConfigManager on every call, so all procedures in this class
            ' share one setting and a single slow procedure cannot be given more time through
            ' these methods.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            ' With no transaction, the data block opens and releases its own connection; with one,
            ' the command runs on the transaction's connection so it sees and joins the caller's
            ' uncommitted work.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Outputs are read only after ExecuteDataSet has filled the DataSet, when output
            ' parameter values are available. A NULL output leaves the caller's variable as it
            ' was, so a return_query passed in as "x" stays "x" if the procedure sets it to NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' The boxed integer from the ReturnValue parameter is converted back to the
                ' Nullable type the caller passed ByRef.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Checked separately from the return value so one NULL output does not stop the others
            ' from being copied.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            ' The DataSet holds one table per result set the procedure produced, in the order they
            ' were returned.
            Return retVal
        Catch ex As Exception
            ' Any failure from building the database, executing or reading outputs surfaces to the
            ' caller; ByRef outputs are then not updated by this call.
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it; a transaction's
            ' connection must stay open for the caller's remaining work and its commit or
            ' rollback. The Nothing check covers the case where the command holds no connection
            ' after execution.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = Data.ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form: runs outside any transaction against the default connection string by passing
    ''' Nothing for both.
    ''' </summary>
    Public Shared Function pr_rp_ReportDesign( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        ' Arguments are forwarded in the full overload's order with the transaction first;
        ' return_value, return_query and [error] are passed as this method's own ByRef parameters,
        ' so the full overload's updates reach this caller.
        Return pr_rp_ReportDesign _
            ( _
                Nothing, _
                return_value, _
                mainreportid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function


    ''' <summary>
    ''' Same as the shortest form but with a caller-chosen connection string; Nothing or an empty
    ''' name still falls back to the default.
    ''' </summary>
    Public Shared Function pr_rp_ReportDesign( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Return pr_rp_ReportDesign _
            ( _
                Nothing, _
                return_value, _
                mainreportid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                connectionStringName _
            )
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction; the connection string name is passed as Nothing, so
    ''' the Database is still created from the default name while execution uses the transaction's
    ''' connection.
    ''' </summary>
    Public Shared Function pr_rp_ReportDesign( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        Return pr_rp_ReportDesign _
            ( _
                transaction, _
                return_value, _
                mainreportid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function

    Public Shared Function pr_rp_ReportDesign( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        ' Same per-call Database lookup as pr_rp_GroupTreeView, defaulting to ConfigManager's
        ' connection string name when none is given.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameter names added below must match pr_rp_ReportDesign's declared parameters, since
        ' they are bound by name, not position.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_ReportDesign")

        db.AddParameter(cmd, _
                    "@RETURN_VALUE", _
                    DbType.Int32, _
                    ParameterDirection.ReturnValue, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_value)

        ' mainreportid = Nothing sends @MainReportId as NULL; a value such as 12 is sent as 12.
        If mainreportid.HasValue Then
            db.AddParameter(cmd, _
                    "@MainReportId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    mainreportid)
        Else
            db.AddParameter(cmd, _
                    "@MainReportId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' Nothing becomes NULL; True or False is sent as a bit.
        If p_showrecord.HasValue Then
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    p_showrecord)
        Else
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' The caller's return_query goes in and the procedure's value comes back through the same
        ' parameter.
        db.AddParameter(cmd, _
                    "@Return_Query", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_query)
        ' The 4000-character limit applies to the returned query text here as well.
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, _
                    "@error", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    [error])
        ' Error text longer than 4000 characters comes back truncated.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    debug)
        Else
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' The timeout, execution and output copying are guarded by the Finally below that releases
        ' a connection this method owns.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            ' No transaction lets the data block manage the connection; a transaction runs the
            ' command on that transaction's connection.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each output is copied only when not NULL, so a NULL output keeps the caller's
            ' earlier value rather than clearing it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only when no transaction was supplied and a connection is still open on the
            ' command.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = Data.ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_rp_ReportGroupTreeView: no transaction and the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_rp_ReportGroupTreeView( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        ' The ByRef outputs are forwarded as this method's own ByRef parameters, so the caller
        ' sees the values the full overload writes.
        Return pr_rp_ReportGroupTreeView _
            ( _
                Nothing, _
                return_value, _
                maingroupid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function


    ''' <summary>
    ''' Caller-chosen connection string, no transaction; an empty name falls back to the default.
    ''' </summary>
    Public Shared Function pr_rp_ReportGroupTreeView( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Return pr_rp_ReportGroupTreeView _
            ( _
                Nothing, _
                return_value, _
                maingroupid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                connectionStringName _
            )
    End Function

    ''' <summary>
    ''' Joins the caller's transaction while still resolving the Database from the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_rp_ReportGroupTreeView( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        Return pr_rp_ReportGroupTreeView _
            ( _
                transaction, _
                return_value, _
                maingroupid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function

    Public Shared Function pr_rp_ReportGroupTreeView( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name string must match the database object exactly; the parameters below
        ' bind by name to that procedure.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_ReportGroupTreeView")

        db.AddParameter(cmd, _
                    "@RETURN_VALUE", _
                    DbType.Int32, _
                    ParameterDirection.ReturnValue, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_value)

        ' maingroupid = Nothing sends @MainGroupId as NULL; otherwise the integer is passed
        ' unchanged.
        If maingroupid.HasValue Then
            db.AddParameter(cmd, _
                    "@MainGroupId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    maingroupid)
        Else
            db.AddParameter(cmd, _
                    "@MainGroupId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        If p_showrecord.HasValue Then
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    p_showrecord)
        Else
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' InputOutput, so the text already in return_query is sent to the procedure before being
        ' replaced by its output.
        db.AddParameter(cmd, _
                    "@Return_Query", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_query)
        ' Room for up to 4000 characters of returned query text, regardless of the length of the
        ' value passed in.
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, _
                    "@error", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    [error])
        ' Same 4000-character cap for the error text.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    debug)
        Else
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' The Finally attached to this Try releases the connection when this method opened it,
        ' whether or not execution succeeds.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' After execution, outputs are copied back only when the procedure left them non-NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection belonging to the caller's transaction is left open for the caller to
            ' commit or roll back.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = Data.ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_rp_ReportGroupValueTreeView: no transaction and the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_rp_ReportGroupValueTreeView( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        Return pr_rp_ReportGroupValueTreeView _
            ( _
                Nothing, _
                return_value, _
                maingroupid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function


    ''' <summary>
    ''' Same call with a caller-chosen connection string; Nothing or an empty name falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_rp_ReportGroupValueTreeView( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Return pr_rp_ReportGroupValueTreeView _
            ( _
                Nothing, _
                return_value, _
                maingroupid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                connectionStringName _
            )
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_rp_ReportGroupValueTreeView( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        Return pr_rp_ReportGroupValueTreeView _
            ( _
                transaction, _
                return_value, _
                maingroupid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function

    Public Shared Function pr_rp_ReportGroupValueTreeView( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal maingroupid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters below must match this procedure's declared names, since binding is by name.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_ReportGroupValueTreeView")

        db.AddParameter(cmd, _
                    "@RETURN_VALUE", _
                    DbType.Int32, _
                    ParameterDirection.ReturnValue, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_value)

        ' Nothing is sent as NULL; any integer is passed through with no range check here.
        If maingroupid.HasValue Then
            db.AddParameter(cmd, _
                    "@MainGroupId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    maingroupid)
        Else
            db.AddParameter(cmd, _
                    "@MainGroupId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        If p_showrecord.HasValue Then
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    p_showrecord)
        Else
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' The text in return_query goes in and the procedure's output comes back through the same
        ' parameter.
        db.AddParameter(cmd, _
                    "@Return_Query", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_query)
        ' Query text beyond 4000 characters comes back truncated.
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, _
                    "@error", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    debug)
        Else
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' Execution and output reading are guarded so the connection is released in the Finally
        ' even if the procedure fails.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' NULL outputs leave the caller's ByRef variables as they were before the call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when it was not supplied through a transaction.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = Data.ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_rp_ReportItemsValue: no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_rp_ReportItemsValue( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        Return pr_rp_ReportItemsValue _
            ( _
                Nothing, _
                return_value, _
                mainreportid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function


    ''' <summary>
    ''' Same call with a caller-chosen connection string.
    ''' </summary>
    Public Shared Function pr_rp_ReportItemsValue( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Return pr_rp_ReportItemsValue _
            ( _
                Nothing, _
                return_value, _
                mainreportid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                connectionStringName _
            )
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_rp_ReportItemsValue( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        Return pr_rp_ReportItemsValue _
            ( _
                transaction, _
                return_value, _
                mainreportid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function

    Public Shared Function pr_rp_ReportItemsValue( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The name here selects the procedure; parameter names below must match its declaration.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_ReportItemsValue")

        db.AddParameter(cmd, _
                    "@RETURN_VALUE", _
                    DbType.Int32, _
                    ParameterDirection.ReturnValue, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_value)

        ' mainreportid = Nothing sends NULL; otherwise the integer is sent as given.
        If mainreportid.HasValue Then
            db.AddParameter(cmd, _
                    "@MainReportId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    mainreportid)
        Else
            db.AddParameter(cmd, _
                    "@MainReportId", _
                    DbType.Int32, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        If p_showrecord.HasValue Then
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    p_showrecord)
        Else
            db.AddParameter(cmd, _
                    "@p_ShowRecord", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' The InputOutput query text carries the caller's value in and the procedure's value out.
        db.AddParameter(cmd, _
                    "@Return_Query", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    return_query)
        ' Returned query text is limited to 4000 characters.
        cmd.Parameters("@Return_Query").Size = 4000

        db.AddParameter(cmd, _
                    "@error", _
                    DbType.AnsiString, _
                    ParameterDirection.InputOutput, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    debug)
        Else
            db.AddParameter(cmd, _
                    "@Debug", _
                    DbType.Boolean, _
                    ParameterDirection.Input, _
                    String.Empty, _
                    DataRowVersion.Current, _
                    DBNull.Value)
        End If

        ' The Finally attached to this Try releases a connection this method opened, even when the
        ' call fails.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(cmd)
            Else
                retVal = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Only non-NULL outputs overwrite the caller's ByRef variables.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is left open; otherwise an open connection is closed
            ' here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = Data.ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form for pr_rp_ReportItemsValueWithReportdate: adds a cut-off date and an element
    ''' id to the report id, and runs with no transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_rp_ReportItemsValueWithReportdate( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal dateupto As System.Nullable(Of DateTime), _
                ByVal orgelementid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean) _
            ) As DataSet
        ' dateupto and orgelementid are forwarded in the same position right after mainreportid,
        ' so the argument order must stay aligned with the full overload.
        Return pr_rp_ReportItemsValueWithReportdate _
            ( _
                Nothing, _
                return_value, _
                mainreportid, _
                dateupto, _
                orgelementid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                Nothing _
            )
    End Function


    ''' <summary>
    ''' Same call with a caller-chosen connection string; Nothing or an empty name still means the
    ''' default.
    ''' </summary>
    Public Shared Function pr_rp_ReportItemsValueWithReportdate( _
                ByRef return_value As System.Nullable(Of Integer), _
                ByVal mainreportid As System.Nullable(Of Integer), _
                ByVal dateupto As System.Nullable(Of DateTime), _
                ByVal orgelementid As System.Nullable(Of Integer), _
                ByVal p_showrecord As System.Nullable(Of Boolean), _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), _
                ByVal connectionStringName As String _
            ) As DataSet
        ' The ByRef outputs are passed through as this method's own ByRef parameters, so the
        ' caller receives whatever the full overload writes back.
        Return pr_rp_ReportItemsValueWithReportdate _
            ( _
                Nothing, _
                return_value, _
                mainreportid, _
                dateupto, _
                orgelementid, _
                p_showrecord, _
                return_query, _
                [error], _
                debug, _
                connectionStringName _
            )
    End Function

End Class
