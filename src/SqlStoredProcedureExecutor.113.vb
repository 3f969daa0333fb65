' Wraps several reporting stored procedures as shared functions, each returning the procedure's
' result sets as a DataSet. Most procedures get one full overload that does the work, plus thinner
' overloads that fill in Nothing for the transaction or the connection string name and forward to
' it. The full overload gets a Database from the Enterprise Library factory, builds a
' stored-procedure command with one parameter per argument, and runs it inside or outside the
' caller's transaction. It then copies the return code and any string outputs back through ByRef
' arguments. Default connection name and command timeout both come from ConfigManager.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_ms_GetGLRatioFormulaData"
''' <summary>
''' Runs pr_ms_GetGLRatioFormulaData with organisation element, date range and group code filters
''' and returns every result set it produces. return_value receives the procedure's return code.
''' return_query and [error] carry text both into and out of the call.
''' </summary>
Public Shared Function pr_ms_GetGLRatioFormulaData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal orgelementid As Nullable(Of Int32), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal groupcodeid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet


    Dim db As Database


    ' A null or empty name falls back to the configured default, so Nothing passed by a thin
    ' overload reaches the application's default database. Any other value must name a connection
    ' string the factory can resolve, and that lookup happens before any command exists.
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' Nothing is sent to the server until ExecuteDataSet. Every parameter name added below must
    ' match one the procedure declares, because names are what bind the values.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_GetGLRatioFormulaData")

    ' return_value is passed only because AddParameter asks for a value. With ReturnValue
    ' direction ADO.NET does not send it, and the real code is read back after execution.
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Each nullable input follows one pattern: a present value is sent as is, and an empty one
    ' becomes DBNull.Value so the procedure sees SQL NULL, not a default. For example,
    ' orgelementid = 12 sends 12, while Nothing sends NULL rather than 0.
    If orgelementid.HasValue Then
        db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
    Else
        db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If fromdate.HasValue Then
        db.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
    Else
        db.AddParameter(command, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If todate.HasValue Then
        db.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
    Else
        db.AddParameter(command, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If groupcodeid.HasValue Then
        db.AddParameter(command, "@GroupCodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, groupcodeid)
    Else
        db.AddParameter(command, "@GroupCodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' InputOutput direction means whatever the caller holds in return_query goes to the procedure
    ' as well, and the procedure's final value comes back into the same variable.
    db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Variable-length output parameters need an explicit size. 4000 caps the text in both
    ' directions, so procedure output longer than 4000 characters comes back cut at that length.
    command.Parameters("@Return_Query").Size = 4000
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    ' Sent like the other inputs, as NULL when debug has no value. How the procedure treats NULL
    ' as opposed to False is decided on the server.
    If debug.HasValue Then
        db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try

        ' The timeout is set per command from configuration; a new DbCommand otherwise carries the
        ' provider's default, which a long report query may exceed.
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim results As System.Data.DataSet
        ' Without a transaction, Enterprise Library supplies a connection for this call. With one,
        ' the command runs on the transaction's connection, so it sees the caller's uncommitted
        ' work, and commit or rollback stays with the caller.
        If transaction Is Nothing Then
            results = db.ExecuteDataSet(command)
        Else
            results = db.ExecuteDataSet(command, transaction)
        End If
        ' Outputs are read only after ExecuteDataSet has consumed the results, which is when
        ' ADO.NET fills output and return parameters. Each ByRef argument is overwritten only for
        ' a non-DBNull value, so if the procedure leaves @error NULL the caller's [error] keeps
        ' what it held before the call.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            ' The boxed integer is wrapped as a Nullable; a return code of 0 arrives as boxed
            ' Int32 0 and becomes a Nullable with HasValue True and Value 0.
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
            return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If
        ' The DataSet holds one table per result set, in the order the procedure produced them; a
        ' procedure that selects nothing yields a DataSet with no tables.
        Return results

    Catch ex As Exception
        ' Failures from execution or from reading outputs reach the caller. ByRef arguments not
        ' yet copied on the success path keep their input values.
        Throw ex
    Finally
        ' Closes the connection only when no transaction was passed, because a caller's
        ' transaction connection must stay open for later commands and for commit or rollback. The
        ' Nothing and state checks keep this step from failing when no connection is attached or
        ' it is already closed.
        If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If

    End Try

End Function
#End Region

#Region "pr_ms_GetReportItemsDetails"
''' <summary>
''' No transaction and the configured default connection name; forwards everything else unchanged to
''' the full overload.
''' </summary>
Public Shared Function pr_ms_GetReportItemsDetails(ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetReportItemsDetails(Nothing, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)

End Function

''' <summary>
''' Adds an explicit connection string name; Nothing or empty there still selects the configured
''' default.
''' </summary>
Public Shared Function pr_ms_GetReportItemsDetails(ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
    Return pr_ms_GetReportItemsDetails(Nothing, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)

End Function

''' <summary>
''' Joins the caller's transaction while keeping the default connection name. The transaction's
''' connection decides which database runs the command, so the name only chooses the Database object
''' that builds it.
''' </summary>
Public Shared Function pr_ms_GetReportItemsDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetReportItemsDetails(transaction, return_value, p_mainreportid, p_dateupto, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)

End Function

''' <summary>
''' Full overload that the three shorter ones above reach. It follows the same build, execute,
''' copy-back and close sequence, with p_mainreportid, p_dateupto, p_orgelementid and p_showrecord
''' as inputs.
''' </summary>
Public Shared Function pr_ms_GetReportItemsDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_mainreportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet


    Dim db As Database


    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' Parameter names here carry the p_ prefix and mixed case, such as @p_mainReportId, and must
    ' keep matching the procedure's declaration when either side changes.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_GetReportItemsDetails")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_mainreportid.HasValue Then
        db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mainreportid)
    Else
        db.AddParameter(command, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_dateupto.HasValue Then
        db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
    Else
        db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_orgelementid.HasValue Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' p_showrecord is an Int32 whose meaning lives in the procedure; Nothing sends NULL, which the
    ' procedure can tell apart from 0.
    If p_showrecord.HasValue Then
        db.AddParameter(command, "@p_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
    Else
        db.AddParameter(command, "@p_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    ' Same 4000-character cap as the other string outputs, applied to text sent in and text
    ' returned.
    command.Parameters("@Return_Query").Size = 4000
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If debug.HasValue Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try

        ' Set inside the Try so the Finally block still runs if configuration lookup fails after
        ' the command exists.
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim results As System.Data.DataSet
        ' Choosing the two-argument form is what ties this call to the caller's transaction; the
        ' one-argument form always runs outside it.
        If transaction Is Nothing Then
            results = db.ExecuteDataSet(command)
        Else
            results = db.ExecuteDataSet(command, transaction)
        End If
        ' Same copy-back rule: DBNull leaves the caller's variable as it was.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
            return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If
        Return results

    Catch ex As Exception
        Throw ex
    Finally
        ' Skipped under a transaction so the caller can keep using the connection and finish the
        ' transaction.
        If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If

    End Try

End Function
#End Region

#Region "pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate"
''' <summary>
''' Overloads for pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate; each fills in Nothing for
''' the transaction, the connection name or both, and forwards to the full overload.
''' </summary>
Public Shared Function pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(ByRef return_value As Nullable(Of Int32), ByVal p_groupid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(Nothing, return_value, p_groupid, p_dateupto, p_orgelementid, return_query, [error], debug, Nothing)

End Function

Public Shared Function pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(ByRef return_value As Nullable(Of Int32), ByVal p_groupid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
    Return pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(Nothing, return_value, p_groupid, p_dateupto, p_orgelementid, return_query, [error], debug, connectionStringName)

End Function

Public Shared Function pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_groupid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(transaction, return_value, p_groupid, p_dateupto, p_orgelementid, return_query, [error], debug, Nothing)

End Function

''' <summary>
''' Full overload taking p_groupid, p_dateupto and p_orgelementid, with return_query and [error] as
''' two-way text.
''' </summary>
Public Shared Function pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_groupid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet


    Dim db As Database


    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' The procedure name is the only thing distinguishing this command from its siblings;
    ' parameters are bound by name below.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_GetReportItemsGroupsAccountHeadsWithReportdate")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_groupid.HasValue Then
        db.AddParameter(command, "@p_groupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_groupid)
    Else
        db.AddParameter(command, "@p_groupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_dateupto.HasValue Then
        db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
    Else
        db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_orgelementid.HasValue Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' return_query is sent in as well as read back, so a caller's leftover value reaches the
    ' procedure.
    db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
    command.Parameters("@Return_Query").Size = 4000
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If debug.HasValue Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try

        ' Same configured timeout as every other call here, so one setting governs them all.
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim results As System.Data.DataSet
        If transaction Is Nothing Then
            results = db.ExecuteDataSet(command)
        Else
            results = db.ExecuteDataSet(command, transaction)
        End If
        ' Return code is copied only when the server supplied one.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
            return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If
        Return results

    Catch ex As Exception
        Throw ex
    Finally
        ' Connection close is limited to the no-transaction path, as in the other procedures.
        If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If

    End Try

End Function
#End Region

#Region "pr_ms_GetReportItemsGroupsWithReportdate"
Public Shared Function pr_ms_GetReportItemsGroupsWithReportdate(ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetReportItemsGroupsWithReportdate(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)

End Function

Public Shared Function pr_ms_GetReportItemsGroupsWithReportdate(ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
    Return pr_ms_GetReportItemsGroupsWithReportdate(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, connectionStringName)

End Function

Public Shared Function pr_ms_GetReportItemsGroupsWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetReportItemsGroupsWithReportdate(transaction, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)

End Function

''' <summary>
''' Full overload taking p_reportid, p_dateupto and p_orgelementid; its output set is the return
''' code and [error] only.
''' </summary>
Public Shared Function pr_ms_GetReportItemsGroupsWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet


    Dim db As Database


    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' The parameter set built below has no return-query entry, matching the signatures of this
    ' procedure's overloads.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_ms_GetReportItemsGroupsWithReportdate")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_reportid.HasValue Then
        db.AddParameter(command, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reportid)
    Else
        db.AddParameter(command, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_dateupto.HasValue Then
        db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
    Else
        db.AddParameter(command, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_orgelementid.HasValue Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' @error is the only two-way string here, capped at 4000 characters like the others.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If debug.HasValue Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try

        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim results As System.Data.DataSet
        ' Outside a transaction the call stands alone; inside one it shares the caller's
        ' connection and uncommitted state.
        If transaction Is Nothing Then
            results = db.ExecuteDataSet(command)
        Else
            results = db.ExecuteDataSet(command, transaction)
        End If
        ' Return code then [error] are copied back, each only when not DBNull.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If
        Return results

    Catch ex As Exception
        Throw ex
    Finally
        ' Closes the connection only for calls made without a transaction.
        If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
            command.Connection.Close()
        End If

    End Try

End Function
#End Region

#Region "pr_ms_GetTotalValueofReportItem"
''' <summary>
''' Takes p_dateupto before p_reportid, unlike the other report calls. Because p_reportid,
''' p_isfortnite, p_orgelementid and p_showrecord are all Nullable(Of Int32), swapping two of them
''' still compiles, so argument order must follow the signature exactly.
''' </summary>
Public Shared Function pr_ms_GetTotalValueofReportItem(ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetTotalValueofReportItem(Nothing, return_value, p_dateupto, p_reportid, p_isfortnite, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)

End Function

''' <summary>
''' Adds an explicit connection name and forwards with no transaction.
''' </summary>
Public Shared Function pr_ms_GetTotalValueofReportItem(ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
    Return pr_ms_GetTotalValueofReportItem(Nothing, return_value, p_dateupto, p_reportid, p_isfortnite, p_orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)

End Function

''' <summary>
''' Joins the caller's transaction and forwards with Nothing as the connection name, so the
''' configured default picks the Database object while the transaction's connection runs the
''' command.
''' </summary>
Public Shared Function pr_ms_GetTotalValueofReportItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_reportid As Nullable(Of Int32), ByVal p_isfortnite As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    Return pr_ms_GetTotalValueofReportItem(transaction, return_value, p_dateupto, p_reportid, p_isfortnite, p_orgelementid, p_showrecord, return_query, [error], debug, Nothing)

End Function
#End Region

End Class
