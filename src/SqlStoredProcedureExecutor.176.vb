' Wraps report stored procedures as shared functions. Each one builds a command, binds every
' argument, runs it into a DataSet and hands output values back through ByRef arguments. Each
' procedure has up to four overloads: the shorter ones pass Nothing for the transaction, the
' connection string name, or both, and forward to the overload that takes both, where all the work
' happens. Nullable and string input arguments that are Nothing are sent as DBNull. With a
' transaction the command runs inside it and its connection is left open; without one, an open
' connection is closed after the call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    '''<summary>
    '''pr_rp_CrrSlr
    '''</summary>
    Public Shared Function pr_rp_CrrSlr(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal periodictype As String, ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' A Nothing or empty connection name falls back to the name held by ConfigManager, so the
        ' shorter overloads that pass Nothing always reach the configured database.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name itself, and each parameter name added below must
        ' match one the procedure declares; otherwise execution fails before any output is copied
        ' back.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rp_CrrSlr")
        ' The return-value slot is registered first. Whatever return_value holds on entry is not
        ' sent as input, because a ReturnValue parameter only carries what the procedure returns.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A Nullable with no value compares equal to Nothing, so a missing date takes the else
        ' branch and is sent as NULL rather than as a default DateTime. For example, dateupto =
        ' Nothing yields @DateUpto = DBNull.
        If (Not (dateupto) Is Nothing) Then
            db.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dateupto)
        Else
            db.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' For the string argument, Nothing becomes DBNull, while an empty string is still sent as
        ' a value rather than as NULL.
        If (Not (periodictype) Is Nothing) Then
            db.AddParameter(dbCommand, "@PeriodicType", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, periodictype)
        Else
            db.AddParameter(dbCommand, "@PeriodicType", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after the parameter exists because this AddParameter overload takes no size.
        ' Here it declares @PeriodicType with a length of 10 characters.
        dbCommand.Parameters("@PeriodicType").Size = 10
        If (Not (orgelementid) Is Nothing) Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure binds its show-record argument as Int32, so p_showrecord is a Nullable(Of
        ' Int32) here. The functions further down use Nullable(Of Boolean) with DbType.Boolean
        ' instead.
        If (Not (p_showrecord) Is Nothing) Then
            db.AddParameter(dbCommand, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_showrecord)
        Else
            db.AddParameter(dbCommand, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput lets the procedure read the caller's current text and replace it. Unlike the
        ' input arguments above, the ByRef value is passed through as it stands, with no
        ' Nothing-to-DBNull conversion.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
        ' Variable-length output strings need an explicit Size so the provider has room for the
        ' returned text. Here that is 4000 characters for return_query.
        dbCommand.Parameters("@Return_Query").Size = 4000
        ' @error uses the same InputOutput pattern and size, so a message written by the procedure
        ' reaches the caller's [error] argument after a normal return.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (Not (debug) Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The timeout, execution and output reads all sit inside the Try so the Finally block runs
        ' whenever the command may have opened a connection.
        Try
            ' The timeout comes from ConfigManager for each function shown here rather than being
            ' passed per call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As System.Data.DataSet
            ' Without a transaction the Database supplies its own connection. With one, the
            ' command runs on the transaction's connection, so its effects stand or fall with the
            ' caller's later commit or rollback.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet has consumed every result set, which is
            ' when output and return parameters are filled. A DBNull result leaves the caller's
            ' ByRef argument untouched; for example, if @error comes back NULL, [error] still
            ' holds what the caller passed in.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' The boxed Int32 from the parameter converts to a Nullable(Of Int32) that has a
                ' value; the DBNull case never reaches this cast.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), System.String)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            ' The DataSet holds one table per result set the procedure returned, in the order
            ' returned.
            Return dataSet
        Catch ex As Exception
            ' Failures propagate to the caller. Because the output copying above is skipped when
            ' execution throws, return_value, return_query and [error] keep their incoming values.
            Throw ex
        Finally
            ' close the connection
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' The connection is closed only when this call owns it. A caller-supplied
                ' transaction keeps its connection open so later commands and the commit or
                ' rollback can still use it.
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    '''<summary>
    '''pr_rp_FormIXReportItemsValue
    '''</summary>
    Public Shared Function pr_rp_FormIXReportItemsValue(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Simplest form: no transaction and the configured connection name, both supplied as
        ' Nothing to the full overload.
        Return pr_rp_FormIXReportItemsValue(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rp_FormIXReportItemsValue(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Selects a named connection string but no transaction; an empty name still falls back to
        ' the configured one.
        Return pr_rp_FormIXReportItemsValue(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_rp_FormIXReportItemsValue(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs inside the caller's transaction using the configured connection name; the caller
        ' stays responsible for committing or rolling back.
        Return pr_rp_FormIXReportItemsValue(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_rp_FormIXReportItemsValue
    '''</summary>
    Public Shared Function pr_rp_FormIXReportItemsValue(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' A Database is obtained on each call from the factory, using either the given name or the
        ' configured fallback.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Same binding scheme as pr_rp_CrrSlr, with @MainReportId added and no periodic-type
        ' argument.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rp_FormIXReportItemsValue")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' mainreportid = Nothing is sent as NULL; a value such as 5 is sent as the Int32 5.
        If (Not (mainreportid) Is Nothing) Then
            db.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, mainreportid)
        Else
            db.AddParameter(dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not (dateupto) Is Nothing) Then
            db.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, dateupto)
        Else
            db.AddParameter(dbCommand, "@DateUpto", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not (orgelementid) Is Nothing) Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' p_showrecord is Boolean here and bound as DbType.Boolean; True or False are sent as
        ' given, and Nothing becomes NULL.
        If (Not (p_showrecord) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_showrecord)
        Else
            db.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Return_Query and error again get InputOutput direction and a size of 4000, so the
        ' caller's strings go in and the procedure's replacements come back.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (Not (debug) Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout applies to this procedure as well; a slow report beyond it
            ' raises an exception through the Catch below.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As System.Data.DataSet
            ' Passing a transaction changes only where the command runs; the parameters and the
            ' result handling are identical in both branches.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Each output is read by the same name used when it was added; a name mismatch here
            ' would fail at run time, not at compile time.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), System.String)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            ' The caller gets the DataSet, while return_value, return_query and [error] have
            ' already been updated by reference.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Same ownership rule as above: close only when no transaction was supplied and
                ' the connection is actually open.
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    '''<summary>
    '''pr_rp_GetAllGroups
    '''</summary>
    Public Shared Function pr_rp_GetAllGroups(ByRef return_value As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' No transaction and the configured connection; forwards with Nothing for both.
        Return pr_rp_GetAllGroups(Nothing, return_value, p_showrecord, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rp_GetAllGroups(ByRef return_value As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Connection chosen by name, no transaction.
        Return pr_rp_GetAllGroups(Nothing, return_value, p_showrecord, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_rp_GetAllGroups(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs in the caller's transaction on the configured connection.
        Return pr_rp_GetAllGroups(transaction, return_value, p_showrecord, return_query, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_rp_GetAllGroups
    '''</summary>
    Public Shared Function pr_rp_GetAllGroups(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' The connection name is resolved the same way as in the other full overloads.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Besides the return value, this procedure takes only a show-record flag, the two
        ' InputOutput strings and the debug flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rp_GetAllGroups")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A missing p_showrecord is sent as NULL, so the procedure sees no value rather than
        ' False.
        If (Not (p_showrecord) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_showrecord)
        Else
            db.AddParameter(dbCommand, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' As elsewhere, the caller's return_query text is sent in and may be replaced by the
        ' procedure.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (Not (debug) Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As System.Data.DataSet
            ' Without a transaction, the Database runs the command on its own connection; the
            ' Finally block then closes it if it is still open.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Only non-NULL outputs overwrite the ByRef arguments; NULLs leave the caller's values
            ' as they were.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), System.String)
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' A transaction-bound connection is left for the transaction's owner.
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    '''<summary>
    '''pr_rp_GetChartofAccountMappedToGroup
    '''</summary>
    Public Shared Function pr_rp_GetChartofAccountMappedToGroup(ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' No transaction, configured connection.
        Return pr_rp_GetChartofAccountMappedToGroup(Nothing, return_value, p_groupid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rp_GetChartofAccountMappedToGroup(ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection, no transaction.
        Return pr_rp_GetChartofAccountMappedToGroup(Nothing, return_value, p_groupid, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_rp_GetChartofAccountMappedToGroup(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Caller's transaction, configured connection.
        Return pr_rp_GetChartofAccountMappedToGroup(transaction, return_value, p_groupid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_rp_GetChartofAccountMappedToGroup
    '''</summary>
    Public Shared Function pr_rp_GetChartofAccountMappedToGroup(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_groupid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' The Database is resolved from the connection name exactly as in the other full
        ' overloads.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' No @Return_Query parameter is added for this procedure, so this function has no
        ' return_query argument and reads back only the return value and @error.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_rp_GetChartofAccountMappedToGroup")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If (Not (p_groupid) Is Nothing) Then
            ' p_groupid = Nothing is sent as NULL; otherwise the group id is sent as an Int32.
            db.AddParameter(dbCommand, "@p_groupId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_groupid)
        Else
            db.AddParameter(dbCommand, "@p_groupId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (Not (debug) Is Nothing) Then
            ' The debug flag is bound as @debug in lower case here, unlike @Debug in the other
            ' functions; the name must be the one this procedure declares.
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As System.Data.DataSet
            ' Executed the same way as the other procedures: standalone, or on the caller's
            ' transaction when one is given.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Only two outputs are read back here, matching the two non-input parameters added
            ' above.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            ' Returned after the ByRef outputs are set, so the caller sees both together.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                ' Closed only when no transaction owns the connection.
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    '''<summary>
    '''pr_rp_GetDemandandTimeCalculation
    '''</summary>
    Public Shared Function pr_rp_GetDemandandTimeCalculation(ByRef return_value As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal reportid As System.Nullable(Of Int32), ByVal isfortnite As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Both transaction and connection name are Nothing, so the call uses the configured
        ' connection outside any transaction. isfortnite and p_showrecord are Int32 values
        ' forwarded unchanged.
        Return pr_rp_GetDemandandTimeCalculation(Nothing, return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rp_GetDemandandTimeCalculation(ByRef return_value As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal reportid As System.Nullable(Of Int32), ByVal isfortnite As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' The named connection string is forwarded with no transaction; all report arguments are
        ' passed through in the same order.
        Return pr_rp_GetDemandandTimeCalculation(Nothing, return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_rp_GetDemandandTimeCalculation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal reportid As System.Nullable(Of Int32), ByVal isfortnite As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' The caller's transaction is forwarded with Nothing for the connection name, so the
        ' configured connection name is used.
        Return pr_rp_GetDemandandTimeCalculation(transaction, return_value, dateupto, reportid, isfortnite, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
    End Function

End Class
