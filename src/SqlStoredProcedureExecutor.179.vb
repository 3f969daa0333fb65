' Wraps several report stored procedures so that callers get each result as a DataSet, with the
' procedure's return code and text outputs handed back through ByRef arguments. Each procedure has
' a family of overloads. The shorter ones fill in Nothing for the transaction, the connection
' string name or both, and forward to the one overload that takes every argument. That full
' overload picks a database from the given name or the configured default, builds the command one
' parameter at a time, and runs it inside or outside the caller's transaction. It then copies back
' only the output values that are not null, and closes the connection only when no transaction was
' given.
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor




    ''' <summary>
    ''' Shortest form: with no transaction and no connection string name, the full overload runs the
    ''' procedure on its own connection against the configured default database.
    ''' </summary>
    Public Shared Function pr_rp_GetSQReportitemName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetSQReportitemName = pr_rp_GetSQReportitemName(DirectCast(Nothing, DbTransaction), return_value, return_query, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Use this form to target a named connection string. A name that is Nothing or empty still
    ''' falls back to the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_rp_GetSQReportitemName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_rp_GetSQReportitemName = pr_rp_GetSQReportitemName(DirectCast(Nothing, DbTransaction), return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database. The caller keeps ownership of
    ''' the transaction and its connection, which the full overload leaves open.
    ''' </summary>
    Public Shared Function pr_rp_GetSQReportitemName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetSQReportitemName = pr_rp_GetSQReportitemName(transaction, return_value, return_query, [error], debug, DirectCast(Nothing, String))
    End Function

    Public Shared Function pr_rp_GetSQReportitemName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and an empty name are treated the same, so both select
        ' ConfigManager.ConnectionStringName. Only a non-empty name chooses a different connection
        ' string.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is just the procedure name. The parameter names added below must match
        ' the ones the procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetSQReportitemName")
        ' A ReturnValue parameter only carries the procedure's RETURN code back. The value already
        ' in return_value is not sent to the procedure.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' A variable-length output parameter needs an explicit Size for the text coming back. At
        ' 4000, return_query can return at most 4000 characters.
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The same 4000 limit applies to the error text that the procedure sends back.
        cmd.Parameters("@error").Size = 4000
        ' A debug of Nothing is sent as DBNull. This passes an explicit SQL NULL to @Debug rather
        ' than omitting the parameter, so any default the procedure declares for it is not used.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager.CommandTimeOut on every call and is measured in
            ' seconds, as DbCommand.CommandTimeout is.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retValue As DataSet
            ' Without a transaction, the database object supplies a connection for this one call.
            ' With a transaction, the command runs on that transaction's connection, so its work
            ' commits or rolls back together with the caller's other commands.
            If (transaction Is Nothing) Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Outputs are read only after ExecuteDataSet has read every result set, which is when
            ' output values become available. Each output is checked for DBNull, so a NULL from
            ' the procedure leaves the caller's variable as it was instead of being assigned.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = db.GetParameterValue(cmd, "@Return_Query")
            End If

            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            ' The DataSet holds one table per result set that the procedure selected. If it
            ' selected nothing, the DataSet has no tables.
            Return retValue

        Catch ex As Exception
            ' When execution fails, including by timeout, none of the output copying above has
            ' run. The ByRef variables therefore keep the values they had before the call, and the
            ' exception reaches the caller after Finally.
            Throw ex
        Finally
            ' Cleanup is skipped when a transaction was given, because closing that connection
            ' would cut off the caller's transaction before it can commit. Otherwise, any
            ' connection still attached to the command and still open is closed.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function



    ''' <summary>
    ''' Same overload pattern as the report item name call, with five nullable filter inputs placed
    ''' between return_value and the text outputs.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofReportItem(ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetTotalValueofReportItem = pr_rp_GetTotalValueofReportItem(DirectCast(Nothing, DbTransaction), return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Targets a named connection string with no transaction. A Nothing or empty name falls back to
    ''' the configured default.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofReportItem(ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_rp_GetTotalValueofReportItem = pr_rp_GetTotalValueofReportItem(DirectCast(Nothing, DbTransaction), return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. The transaction's
    ''' connection stays open afterwards.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofReportItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetTotalValueofReportItem = pr_rp_GetTotalValueofReportItem(transaction, return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, DirectCast(Nothing, String))
    End Function

    Public Shared Function pr_rp_GetTotalValueofReportItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetTotalValueofReportItem")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' DbType.DateTime passes the full value of dateupto, time of day included, not only the
        ' date.
        If (dateupto.HasValue) Then
            db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
        Else
            db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (reportid.HasValue) Then
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, reportid)
        Else
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' isfortnite is sent as an Int32, not a Boolean, so any integer the caller gives reaches
        ' the procedure unchanged.
        If (isfortnite.HasValue) Then
            db.AddParameter(cmd, "@IsFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, isfortnite)
        Else
            db.AddParameter(cmd, "@IsFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (orgelementid.HasValue) Then
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @P_ShowRecord is an Int32 here, while the group tree view overloads take p_showrecord as
        ' a Boolean. The two kinds of call do not accept the same argument type.
        If (p_showrecord.HasValue) Then
            db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
        Else
            db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' As InputOutput, the caller's return_query is sent to the procedure as well as returned
        ' from it, so the procedure can read it before replacing it.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retValue As DataSet
            ' A transaction of Nothing takes the first branch. Otherwise the command joins the
            ' caller's transaction.
            If (transaction Is Nothing) Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The same NULL rule applies to all three outputs: a caller's value is replaced only
            ' by a non-null value from the procedure.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = db.GetParameterValue(cmd, "@Return_Query")
            End If

            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call ran outside a transaction. A caller's
            ' transaction connection is left open for its later commit.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function



    ''' <summary>
    ''' Takes the same arguments as the report item totals call and differs only in the procedure it
    ''' runs, so the two parameter lists are built identically.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofreportSection(ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetTotalValueofreportSection = pr_rp_GetTotalValueofreportSection(DirectCast(Nothing, DbTransaction), return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Named connection string, no transaction. An empty or Nothing name means the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofreportSection(ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_rp_GetTotalValueofreportSection = pr_rp_GetTotalValueofreportSection(DirectCast(Nothing, DbTransaction), return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string. The transaction's connection is left
    ''' open.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofreportSection(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetTotalValueofreportSection = pr_rp_GetTotalValueofreportSection(transaction, return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Builds the same seven inputs and two text outputs as the report item totals method, then
    ''' runs and reads back results in the same order.
    ''' </summary>
    Public Shared Function pr_rp_GetTotalValueofreportSection(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dateupto As Nullable(Of DateTime), ByVal reportid As Nullable(Of Integer), ByVal isfortnite As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only this procedure name differs from the report item totals method.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetTotalValueofreportSection")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (dateupto.HasValue) Then
            db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
        Else
            db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (reportid.HasValue) Then
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, reportid)
        Else
            db.AddParameter(cmd, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (isfortnite.HasValue) Then
            db.AddParameter(cmd, "@IsFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, isfortnite)
        Else
            db.AddParameter(cmd, "@IsFortnite", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (orgelementid.HasValue) Then
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_showrecord.HasValue) Then
            db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
        Else
            db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is set inside Try, so a failure while reading
            ' ConfigManager.CommandTimeOut still runs the Finally cleanup.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retValue As DataSet
            If (transaction Is Nothing) Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' If the procedure returns @Return_Query as NULL, return_query keeps whatever the
            ' caller passed in.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = db.GetParameterValue(cmd, "@Return_Query")
            End If

            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' With no transaction, any open connection attached to the command is closed here,
            ' whether the call succeeded or threw.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function



    ''' <summary>
    ''' This procedure takes no query inputs and has no return_query output. It exchanges only the
    ''' return code, the error text and the debug flag.
    ''' </summary>
    Public Shared Function pr_rp_GetUsers(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetUsers = pr_rp_GetUsers(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Named connection string, no transaction. Nothing or empty selects the configured default.
    ''' </summary>
    Public Shared Function pr_rp_GetUsers(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        pr_rp_GetUsers = pr_rp_GetUsers(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string, leaving that
    ''' connection open.
    ''' </summary>
    Public Shared Function pr_rp_GetUsers(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        pr_rp_GetUsers = pr_rp_GetUsers(transaction, return_value, [error], debug, DirectCast(Nothing, String))
    End Function

    Public Shared Function pr_rp_GetUsers(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_rp_GetUsers")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            ' The parameter is named @debug in lower case for this procedure, while the other
            ' procedures here use @Debug.
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retValue As DataSet
            If (transaction Is Nothing) Then
                retValue = db.ExecuteDataSet(cmd)
            Else
                retValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when the procedure supplied one that is not
            ' NULL.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owns it, that is, when no transaction
            ' was given.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Forwards to the overload that also takes a transaction and a connection string name, passing
    ''' Nothing for both. p_showrecord is a Boolean here, and level is an extra nullable integer
    ''' passed through unchanged.
    ''' </summary>
    Public Shared Function pr_rp_GroupTreeView(ByRef return_value As Nullable(Of Integer), ByVal p_groupid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal level As Nullable(Of Integer)) As DataSet
        pr_rp_GroupTreeView = pr_rp_GroupTreeView(DirectCast(Nothing, DbTransaction), return_value, p_groupid, p_showrecord, return_query, [error], debug, level, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Targets a named connection string with no transaction. An empty or Nothing name falls back
    ''' to the configured default.
    ''' </summary>
    Public Shared Function pr_rp_GroupTreeView(ByRef return_value As Nullable(Of Integer), ByVal p_groupid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal level As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        pr_rp_GroupTreeView = pr_rp_GroupTreeView(DirectCast(Nothing, DbTransaction), return_value, p_groupid, p_showrecord, return_query, [error], debug, level, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, passing Nothing as the connection string name so the
    ''' configured default is used.
    ''' </summary>
    Public Shared Function pr_rp_GroupTreeView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_groupid As Nullable(Of Integer), ByVal p_showrecord As Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal level As Nullable(Of Integer)) As DataSet
        pr_rp_GroupTreeView = pr_rp_GroupTreeView(transaction, return_value, p_groupid, p_showrecord, return_query, [error], debug, level, DirectCast(Nothing, String))
    End Function


End Class
