' Wraps SQL Server stored procedures that return report and ratio data, each as a shared function
' that builds a command, binds arguments and returns the filled DataSet. Where a procedure has
' several overloads, the shorter ones fill in Nothing for the transaction and/or connection name
' and forward to the longer overload. That overload does the work. It picks a database from the
' given connection name or the configured default, maps each unset argument to DBNull and sizes
' the string parameters. It then runs ExecuteDataSet with or without the caller's transaction and
' copies non-null output values back into the ByRef arguments. When no transaction is passed, the
' command's connection is closed in the Finally block; with a transaction, the connection is left
' for the caller.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_r_GetRatioFormulaData"

Public Shared Function pr_r_GetRatioFormulaData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal orgelementid As System.Int32?, ByVal fromdate As System.DateTime?, ByVal todate As System.DateTime?, ByVal groupcodeid As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        ' sprocDb is created on each call, so no database object or command is shared between
        ' calls; only ConfigManager's settings are common to them.
        Dim sprocDb As Microsoft.Practices.EnterpriseLibrary.Data.Database
        'Modified for connectionstring issue
        If String.IsNullOrEmpty(connectionStringName) Then
            ' An empty string counts the same as Nothing here, so both fall back to the default
            ' connection name held by ConfigManager; any other value must name a configured
            ' connection string for the factory to resolve.
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand makes a command of type StoredProcedure, so the command text is
        ' just the procedure name and the parameters added below are matched by name, not by
        ' position.
        Dim sprocCmd As DbCommand = sprocDb.GetStoredProcCommand("pr_r_GetRatioFormulaData")
        ' A ReturnValue parameter receives the procedure's RETURN status; its value is not sent to
        ' the procedure, so whatever return_value holds on entry does not matter.
        sprocDb.AddParameter(sprocCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is sent either as its value or as DBNull.Value, and HasValue picks
        ' the branch, so Nothing reaches the procedure as SQL NULL rather than leaving the
        ' parameter without a value.
        If (orgelementid.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            sprocDb.AddParameter(sprocCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (fromdate.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            sprocDb.AddParameter(sprocCmd, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (todate.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            sprocDb.AddParameter(sprocCmd, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (groupcodeid.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@GroupCodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, groupcodeid)
        Else
            sprocDb.AddParameter(sprocCmd, "@GroupCodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @Return_Query is InputOutput: the caller's return_query is sent in and the procedure may
        ' overwrite it.
        sprocDb.AddParameter(sprocCmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' A variable-length output needs a Size before execution; 4000 bounds the text the
        ' procedure can hand back, so a longer query string comes back cut to 4000 characters.
        sprocCmd.Parameters("@Return_Query").Size = 4000
        ' @error works like @Return_Query: the caller's text goes in, the procedure's text comes
        ' out, and it is sized next for the same reason.
        sprocDb.AddParameter(sprocCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sprocCmd.Parameters("@error").Size = 4000
        ' @Debug follows the nullable pattern: True or False is passed through, and Nothing
        ' becomes NULL.
        If (debug.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sprocDb.AddParameter(sprocCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager and is set inside the Try, so a failure from
            ' here on still reaches the Finally block that closes the connection.
            sprocCmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' called SP is returning dataset so call ExecuteDataSet method
            Dim ds As System.Data.DataSet
            ' Without a transaction, ExecuteDataSet supplies and opens a connection. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back with
            ' the caller's other statements.
            If (transaction Is Nothing) Then
                ds = sprocDb.ExecuteDataSet(sprocCmd)
            Else
                ds = sprocDb.ExecuteDataSet(sprocCmd, transaction)
            End If
            ' Assign to value to output parameters
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")) Then
                ' Outputs are read only after ExecuteDataSet has read every result set, because
                ' only then are output and return values filled in. The Object from
                ' GetParameterValue is converted to Int32? by the assignment itself.
                return_value = sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")
            End If
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@Return_Query")) Then
                ' A NULL output leaves the caller's argument as it was. For example, if the caller
                ' passed "x" and the procedure sets @Return_Query to NULL, return_query still
                ' holds "x" afterwards.
                return_query = CStr(sprocDb.GetParameterValue(sprocCmd, "@Return_Query"))
            End If
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@error")) Then
                ' Because @error is in-out, an unchanged [error] after the call means the
                ' procedure either set it to NULL or left the sent text in place.
                [error] = CStr(sprocDb.GetParameterValue(sprocCmd, "@error"))
            End If
            Return ds
        Catch ex As Exception
            ' The exception is passed on to the caller, not handled here; the Finally block below
            ' still runs before it leaves the method.
            Throw ex
        Finally
            ' Only a connection this call obtained is closed. When the caller passed a
            ' transaction, that transaction's connection must stay open for the rest of its work.
            If (transaction Is Nothing) Then
                If (Not sprocCmd.Connection Is Nothing) Then
                    ' Close the connection if open.
                    If (sprocCmd.Connection.State = ConnectionState.Open) Then
                        ' The State check makes this step do nothing when the connection is
                        ' already closed or was never set on the command.
                        sprocCmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_r_GetRatioFormulaDataYearly"
    ''' <summary>
    ''' Shortest overload: runs pr_r_GetRatioFormulaDataYearly outside any transaction on the
    ''' default connection, by passing Nothing for both transaction and connectionStringName.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaDataYearly(ByRef return_value As System.Int32?, ByVal orgelementid As System.Int32?, ByVal financialyear As System.String, ByVal formulaid As System.String, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetRatioFormulaDataYearly(Nothing, return_value, orgelementid, financialyear, formulaid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the overload above, but a non-empty connectionStringName selects another configured
    ''' database.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaDataYearly(ByRef return_value As System.Int32?, ByVal orgelementid As System.Int32?, ByVal financialyear As System.String, ByVal formulaid As System.String, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetRatioFormulaDataYearly(Nothing, return_value, orgelementid, financialyear, formulaid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection name; passing Nothing as
    ''' the transaction behaves like the first overload.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaDataYearly(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal orgelementid As System.Int32?, ByVal financialyear As System.String, ByVal formulaid As System.String, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetRatioFormulaDataYearly(transaction, return_value, orgelementid, financialyear, formulaid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Does the work for every pr_r_GetRatioFormulaDataYearly overload. Unlike
    ''' pr_r_GetRatioFormulaData, it takes a financial year and a formula id as strings instead of
    ''' dates and a group code, and sends them as AnsiString parameters.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaDataYearly(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal orgelementid As System.Int32?, ByVal financialyear As System.String, ByVal formulaid As System.String, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        Dim sprocDb As Microsoft.Practices.EnterpriseLibrary.Data.Database
        'Modified for connectionstring issue
        If String.IsNullOrEmpty(connectionStringName) Then
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sprocCmd As DbCommand = sprocDb.GetStoredProcCommand("pr_r_GetRatioFormulaDataYearly")
        sprocDb.AddParameter(sprocCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (orgelementid.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            sprocDb.AddParameter(sprocCmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' charlist can accept nothing as a valid value
        If Not (financialyear Is Nothing) Then
            ' A String has no HasValue, so Nothing is tested directly. Nothing is sent as NULL;
            ' any other string, including a zero-length one, is sent as given.
            sprocDb.AddParameter(sprocCmd, "@FinancialYear", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, financialyear)
        Else
            sprocDb.AddParameter(sprocCmd, "@FinancialYear", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' charlist field has a max length of "500" in the database.
        sprocCmd.Parameters("@FinancialYear").Size = 500
        ' charlist can accept nothing as a valid value
        If Not (formulaid Is Nothing) Then
            ' The Size of 500 set on @FinancialYear and @FormulaId applies to input, so a value
            ' longer than 500 characters is cut to 500 before it reaches the procedure.
            sprocDb.AddParameter(sprocCmd, "@FormulaId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, formulaid)
        Else
            sprocDb.AddParameter(sprocCmd, "@FormulaId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' charlist field has a max length of "500" in the database.
        sprocCmd.Parameters("@FormulaId").Size = 500
        ' @Return_Query and @error are handled as in pr_r_GetRatioFormulaData: in-out, sized to
        ' 4000, and copied back only when non-NULL.
        sprocDb.AddParameter(sprocCmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        sprocCmd.Parameters("@Return_Query").Size = 4000
        sprocDb.AddParameter(sprocCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sprocCmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sprocDb.AddParameter(sprocCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            sprocCmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' called SP is returning dataset so call ExecuteDataSet method
            Dim ds As System.Data.DataSet
            ' The transaction decides where the command runs here and, in the Finally block,
            ' whether this method closes the connection, so the two checks must stay in step.
            If (transaction Is Nothing) Then
                ds = sprocDb.ExecuteDataSet(sprocCmd)
            Else
                ds = sprocDb.ExecuteDataSet(sprocCmd, transaction)
            End If
            ' Assign to value to output parameters
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")) Then
                return_value = sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")
            End If
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@Return_Query")) Then
                return_query = CStr(sprocDb.GetParameterValue(sprocCmd, "@Return_Query"))
            End If
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@error")) Then
                [error] = CStr(sprocDb.GetParameterValue(sprocCmd, "@error"))
            End If
            ' The DataSet holds one DataTable for each result set the procedure returns, in the
            ' order they come back.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not sprocCmd.Connection Is Nothing) Then
                    ' Close the connection if open.
                    If (sprocCmd.Connection.State = ConnectionState.Open) Then
                        sprocCmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_r_GetRatioFormulaName"
    Public Shared Function pr_r_GetRatioFormulaName(ByRef return_value As System.Int32?, ByVal groupcodeid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetRatioFormulaName(Nothing, return_value, groupcodeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Passes the caller's connection string name through with no transaction; Nothing or an empty
    ''' string still selects the default.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaName(ByRef return_value As System.Int32?, ByVal groupcodeid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetRatioFormulaName(Nothing, return_value, groupcodeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes the caller's transaction through and leaves the connection name Nothing, so the
    ''' default name is used to create the database object.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaName(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal groupcodeid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetRatioFormulaName(transaction, return_value, groupcodeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for pr_r_GetRatioFormulaName: the same build, execute, copy-back and close
    ''' steps as the methods above, with a smaller parameter list.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaName(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal groupcodeid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        Dim sprocDb As Microsoft.Practices.EnterpriseLibrary.Data.Database
        'Modified for connectionstring issue
        If String.IsNullOrEmpty(connectionStringName) Then
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sprocCmd As DbCommand = sprocDb.GetStoredProcCommand("pr_r_GetRatioFormulaName")
        sprocDb.AddParameter(sprocCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (groupcodeid.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@GroupCodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, groupcodeid)
        Else
            sprocDb.AddParameter(sprocCmd, "@GroupCodeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is the only string output here, and it still needs its Size of 4000 so the
        ' procedure's message can come back.
        sprocDb.AddParameter(sprocCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sprocCmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sprocDb.AddParameter(sprocCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            sprocCmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' called SP is returning dataset so call ExecuteDataSet method
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = sprocDb.ExecuteDataSet(sprocCmd)
            Else
                ds = sprocDb.ExecuteDataSet(sprocCmd, transaction)
            End If
            ' Assign to value to output parameters
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")) Then
                ' Only @RETURN_VALUE and @error are read back, matching the two parameters in this
                ' method that are not plain inputs.
                return_value = sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")
            End If
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@error")) Then
                [error] = CStr(sprocDb.GetParameterValue(sprocCmd, "@error"))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not sprocCmd.Connection Is Nothing) Then
                    ' Close the connection if open.
                    If (sprocCmd.Connection.State = ConnectionState.Open) Then
                        sprocCmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
#End Region

#Region "pr_r_GetTrailBalanceCashBalanceReport"
    ''' <summary>
    ''' Shortest pr_r_GetTrailBalanceCashBalanceReport overload: Nothing for the transaction and the
    ''' connection name, so it runs on the default database outside any transaction.
    ''' </summary>
    Public Shared Function pr_r_GetTrailBalanceCashBalanceReport(ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetTrailBalanceCashBalanceReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds a connection string name; Nothing or an empty string still means the default.
    ''' </summary>
    Public Shared Function pr_r_GetTrailBalanceCashBalanceReport(ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetTrailBalanceCashBalanceReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Adds a transaction but leaves the connection name Nothing. The default database object is
    ''' still created, even though the command then runs on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_r_GetTrailBalanceCashBalanceReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetTrailBalanceCashBalanceReport(transaction, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetTrailBalanceCashBalanceReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        Dim sprocDb As Microsoft.Practices.EnterpriseLibrary.Data.Database
        'Modified for connectionstring issue
        If String.IsNullOrEmpty(connectionStringName) Then
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sprocDb = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim sprocCmd As DbCommand = sprocDb.GetStoredProcCommand("pr_r_GetTrailBalanceCashBalanceReport")
        sprocDb.AddParameter(sprocCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_userdefinedtemplateid.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userdefinedtemplateid)
        Else
            sprocDb.AddParameter(sprocCmd, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_fromdate.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            sprocDb.AddParameter(sprocCmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_todate.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            sprocDb.AddParameter(sprocCmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_orgelementid.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            sprocDb.AddParameter(sprocCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A False switch is a value and is sent as False; only Nothing becomes NULL, so the
        ' procedure receives False and NULL as distinct values.
        If (p_displayallheads.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_displayallheads)
        Else
            sprocDb.AddParameter(sprocCmd, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_showclosingzerobalance.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showclosingzerobalance)
        Else
            sprocDb.AddParameter(sprocCmd, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Here too @error is in-out and sized to 4000; this report procedure has no @Return_Query.
        sprocDb.AddParameter(sprocCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sprocCmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            sprocDb.AddParameter(sprocCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sprocDb.AddParameter(sprocCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            sprocCmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' called SP is returning dataset so call ExecuteDataSet method
            Dim ds As System.Data.DataSet
            If (transaction Is Nothing) Then
                ds = sprocDb.ExecuteDataSet(sprocCmd)
            Else
                ds = sprocDb.ExecuteDataSet(sprocCmd, transaction)
            End If
            ' Assign to value to output parameters
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")) Then
                return_value = sprocDb.GetParameterValue(sprocCmd, "@RETURN_VALUE")
            End If
            If Not Microsoft.VisualBasic.IsDBNull(sprocDb.GetParameterValue(sprocCmd, "@error")) Then
                [error] = CStr(sprocDb.GetParameterValue(sprocCmd, "@error"))
            End If
            ' The caller gets the DataSet only after the ByRef outputs have been set, so both are
            ' consistent on return.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (Not sprocCmd.Connection Is Nothing) Then
                    ' Close the connection if open.
                    If (sprocCmd.Connection.State = ConnectionState.Open) Then
                        sprocCmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_r_GetTrialBalanceTemplateReport"
    ''' <summary>
    ''' Shortest pr_r_GetTrialBalanceTemplateReport overload. It takes the same arguments as the
    ''' cash balance report and forwards them with Nothing for the transaction and the connection
    ''' name.
    ''' </summary>
    Public Shared Function pr_r_GetTrialBalanceTemplateReport(ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetTrialBalanceTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Passes the caller's connection string name through with no transaction.
    ''' </summary>
    Public Shared Function pr_r_GetTrialBalanceTemplateReport(ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetTrialBalanceTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes the caller's transaction through and leaves the connection name Nothing, so the
    ''' default name selects the database.
    ''' </summary>
    Public Shared Function pr_r_GetTrialBalanceTemplateReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_userdefinedtemplateid As System.Int32?, ByVal p_fromdate As System.DateTime?, ByVal p_todate As System.DateTime?, ByVal p_orgelementid As System.Int32?, ByVal p_displayallheads As System.Boolean?, ByVal p_showclosingzerobalance As System.Boolean?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
        Return pr_r_GetTrialBalanceTemplateReport(transaction, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, Nothing)
    End Function

#End Region

End Class
