' Runs a set of reporting stored procedures and returns each one's result sets as a DataSet, along
' with its integer return code and any output text. Each procedure has four overloads, and the
' three lighter ones only supply a null transaction or a null connection-string name before
' forwarding to the fullest overload. That overload gets a Database from the Enterprise Library
' factory and builds a stored-procedure command with one parameter per argument. It then executes
' the command inside or outside the caller's transaction and copies non-null output values back
' into the ByRef arguments. The default connection-string name and the command timeout both come
' from the shared ConfigManager settings.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_getStatementOfMinorityCommunities"

    ''' <summary>
    ''' Simplest entry point: it forwards Nothing for both the transaction and the connection-string
    ''' name, so the call runs on its own connection against the default configured database.
    ''' </summary>
    Public Shared Function pr_x_r_getStatementOfMinorityCommunities(ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_detailsummary As Nullable(Of Boolean), _
        ByVal p_denominator As Nullable(Of Decimal), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        ' Passing Nothing as the name makes the fullest overload fall back to
        ' ConfigManager.ConnectionStringName, because String.IsNullOrEmpty treats Nothing as
        ' empty.
        returnData = SqlStoredProcedureExecutor.pr_x_r_getStatementOfMinorityCommunities(Nothing, return_value, p_fromdate, p_todate, p_detailsummary, p_denominator, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' Lets the caller choose a named connection string; an empty string behaves exactly like
    ''' Nothing and selects the default.
    ''' </summary>
    Public Shared Function pr_x_r_getStatementOfMinorityCommunities(ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_detailsummary As Nullable(Of Boolean), _
        ByVal p_denominator As Nullable(Of Decimal), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getStatementOfMinorityCommunities(Nothing, return_value, p_fromdate, p_todate, p_detailsummary, p_denominator, [error], debug, connectionStringName)
        Return returnData
    End Function

    ''' <summary>
    ''' Use this overload to join an open transaction. The Database is still created from the
    ''' default name, but ExecuteDataSet with a transaction runs the command on that transaction's
    ''' connection.
    ''' </summary>
    Public Shared Function pr_x_r_getStatementOfMinorityCommunities(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_detailsummary As Nullable(Of Boolean), _
        ByVal p_denominator As Nullable(Of Decimal), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getStatementOfMinorityCommunities(transaction, return_value, p_fromdate, p_todate, p_detailsummary, p_denominator, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' All three shorter overloads end here. The ByRef return_value and [error] are sent in and are
    ''' overwritten only when the database hands back a non-null value, so callers should read them
    ''' after the call returns.
    ''' </summary>
    Public Shared Function pr_x_r_getStatementOfMinorityCommunities(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByVal p_detailsummary As Nullable(Of Boolean), _
        ByVal p_denominator As Nullable(Of Decimal), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        Dim db As Database
        'If no value defined in the connection string section of the config use the default connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' A name that is not configured makes CreateDatabase throw here, before the command
            ' exists, so the Try/Finally below is never entered.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are bound by name for a stored-procedure command, so every name added below
        ' must match a parameter declared by pr_x_r_getStatementOfMinorityCommunities.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getStatementOfMinorityCommunities")
        ' The ReturnValue direction receives the integer the procedure RETURNs; the caller's
        ' incoming return_value is attached, but only the value read back after execution matters.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Every nullable input follows the same rule: a present value is bound as is, and a
        ' missing one is sent as DBNull.Value so the procedure sees SQL NULL. For example,
        ' p_fromdate = Nothing with p_todate set sends @p_fromDate NULL and @p_toDate with that
        ' value.
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_detailsummary.HasValue Then
            db.AddParameter(cmd, "@p_detailSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_detailsummary)
        Else
            db.AddParameter(cmd, "@p_detailSummary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_denominator.HasValue Then
            ' The Decimal is bound as DbType.Currency rather than DbType.Decimal, so it travels
            ' with that type's accuracy of a ten-thousandth of a unit.
            db.AddParameter(cmd, "@p_denominator", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_denominator)
        Else
            db.AddParameter(cmd, "@p_denominator", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput: the caller's current text goes in, and whatever the procedure
        ' leaves in it comes back out.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size. Setting it to 4000 caps the message that can
        ' come back, and longer text is cut to that length.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set on each command from ConfigManager, so each wrapper in this file
            ' shares one setting.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, the library opens its own connection for the call. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' with the caller's other work.
            If transaction Is Nothing Then
                returnData = db.ExecuteDataSet(cmd)
            Else
                returnData = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are only readable after execution. A DBNull result leaves the ByRef
            ' argument as the caller passed it: if the procedure returns 0 and leaves @error NULL,
            ' return_value becomes 0 while [error] keeps its incoming text.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' CType turns the boxed Int32 into an Int32? whose HasValue is True.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method supplied it. A caller's transaction
            ' needs its connection left open to commit or roll back. The Nothing and State checks
            ' skip Close when no open connection is attached.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
        ' Reached only when execution succeeded, since any exception is rethrown before this line;
        ' the DataSet holds one table per result set the procedure produced.
        Return returnData
    End Function

#End Region
#Region "pr_x_r_getStockStatementRegister"

    ''' <summary>
    ''' Same four-overload pattern as the previous region, here for a procedure that takes only a
    ''' date range besides the shared return code, error text and debug flag.
    ''' </summary>
    Public Shared Function pr_x_r_getStockStatementRegister(ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        ' Nothing for both the transaction and the connection name selects the default database
        ' and a connection owned by the call.
        returnData = SqlStoredProcedureExecutor.pr_x_r_getStockStatementRegister(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return returnData
    End Function

    Public Shared Function pr_x_r_getStockStatementRegister(ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getStockStatementRegister(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return returnData
    End Function

    ''' <summary>
    ''' Joins the caller's transaction, so the Finally in the full overload leaves that connection
    ''' open for the caller.
    ''' </summary>
    Public Shared Function pr_x_r_getStockStatementRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getStockStatementRegister(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' Follows the same flow as the first region's full overload, without the detail/summary and
    ''' denominator inputs.
    ''' </summary>
    Public Shared Function pr_x_r_getStockStatementRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_fromdate As Nullable(Of DateTime), _
        ByVal p_todate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        Dim db As Database
        'If no value defined in the connection string section of the config use the default connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getStockStatementRegister")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Either bound of the range may be left out; it is then sent as NULL, and the procedure
        ' decides what an open bound means.
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] text is sent in and replaced only by a non-null value returned from
        ' the procedure.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set inside the Try, so a failure while reading the setting goes
            ' through the same rethrow-and-close path as a failed execution.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnData = db.ExecuteDataSet(cmd)
            Else
                returnData = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The two output reads are independent: a NULL in one does not stop the other from
            ' being copied back.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
        Return returnData
    End Function

#End Region
#Region "pr_x_r_getSurityRegister"

    ''' <summary>
    ''' Forwards the two Int32? filters unchanged, with no transaction and the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_x_r_getSurityRegister(ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_guarantorid As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getSurityRegister(Nothing, return_value, p_accountheadid, p_guarantorid, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' An empty or Nothing connectionStringName falls back to the configured default, exactly as in
    ''' the overload above.
    ''' </summary>
    Public Shared Function pr_x_r_getSurityRegister(ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_guarantorid As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getSurityRegister(Nothing, return_value, p_accountheadid, p_guarantorid, [error], debug, connectionStringName)
        Return returnData
    End Function

    Public Shared Function pr_x_r_getSurityRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_guarantorid As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getSurityRegister(transaction, return_value, p_accountheadid, p_guarantorid, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_getSurityRegister. It uses the same connection choice, timeout,
    ''' output handling and connection cleanup as the other regions.
    ''' </summary>
    Public Shared Function pr_x_r_getSurityRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_guarantorid As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        Dim db As Database
        'If no value defined in the connection string section of the config use the default connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getSurityRegister")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The account-head and guarantor filters are independent, and each missing one becomes
        ' NULL. For example, p_accountheadid = 5 with p_guarantorid = Nothing sends
        ' @p_AccountHeadId 5 and @p_guarantorId NULL.
        If p_accountheadid.HasValue Then
            ' Spelled with a capital A here and a lower-case a in pr_x_r_getTODRegister; each
            ' spelling follows its own procedure's parameter list.
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_guarantorid.HasValue Then
            db.AddParameter(cmd, "@p_guarantorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_guarantorid)
        Else
            db.AddParameter(cmd, "@p_guarantorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Same 4000-character InputOutput error channel as the other procedures.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnData = db.ExecuteDataSet(cmd)
            Else
                returnData = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' With a caller-supplied transaction nothing is closed, even after an exception, so
            ' rollback stays with the caller.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
        Return returnData
    End Function

#End Region
#Region "pr_x_r_getTODHeadCriteria"

    ''' <summary>
    ''' Takes no filter inputs; besides the return code it exchanges two strings, return_query and
    ''' [error], both ByRef.
    ''' </summary>
    Public Shared Function pr_x_r_getTODHeadCriteria(ByRef return_value As Nullable(Of Int32), _
        ByRef return_query As System.String, _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTODHeadCriteria(Nothing, return_value, return_query, [error], debug, Nothing)
        Return returnData
    End Function

    Public Shared Function pr_x_r_getTODHeadCriteria(ByRef return_value As Nullable(Of Int32), _
        ByRef return_query As System.String, _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTODHeadCriteria(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return returnData
    End Function

    Public Shared Function pr_x_r_getTODHeadCriteria(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByRef return_query As System.String, _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTODHeadCriteria(transaction, return_value, return_query, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_getTODHeadCriteria. It sends two InputOutput strings instead of
    ''' filter values.
    ''' </summary>
    Public Shared Function pr_x_r_getTODHeadCriteria(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByRef return_query As System.String, _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        Dim db As Database
        'If no value defined in the connection string section of the config use the default connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getTODHeadCriteria")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @Return_Query works like @error: an InputOutput AnsiString, so the caller's text goes in
        ' and the procedure's text replaces it on return.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The size is set after AddParameter because the AddParameter overload used here takes no
        ' size argument; 4000 bounds the query text that can come back.
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' Named @Debug with a capital D here, unlike the @debug used by the other procedures
            ' in this file.
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnData = db.ExecuteDataSet(cmd)
            Else
                returnData = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' Read back with the same null guard: a NULL leaves return_query holding whatever text
            ' the caller sent in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
        Return returnData
    End Function

#End Region
#Region "pr_x_r_getTODRegister"

    ''' <summary>
    ''' Same pattern, filtered by an account head and a single as-on date rather than a date range.
    ''' </summary>
    Public Shared Function pr_x_r_getTODRegister(ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_asondate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTODRegister(Nothing, return_value, p_accountheadid, p_asondate, [error], debug, Nothing)
        Return returnData
    End Function

    Public Shared Function pr_x_r_getTODRegister(ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_asondate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTODRegister(Nothing, return_value, p_accountheadid, p_asondate, [error], debug, connectionStringName)
        Return returnData
    End Function

    ''' <summary>
    ''' Joins the caller's transaction while keeping the default connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getTODRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_asondate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTODRegister(transaction, return_value, p_accountheadid, p_asondate, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_getTODRegister; its steps match those of the other full overloads.
    ''' </summary>
    Public Shared Function pr_x_r_getTODRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByVal p_accountheadid As Nullable(Of Int32), _
        ByVal p_asondate As Nullable(Of DateTime), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        Dim db As Database
        'If no value defined in the connection string section of the config use the default connectionstring
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getTODRegister")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' A missing p_asondate is sent as NULL like the other inputs; this side fills in no
        ' default date.
        If p_asondate.HasValue Then
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnData = db.ExecuteDataSet(cmd)
            Else
                returnData = db.ExecuteDataSet(cmd, transaction)
            End If
            ' If the procedure RETURNs a value, return_value is overwritten even when the DataSet
            ' comes back with no tables.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
        Return returnData
    End Function

#End Region
#Region "pr_x_r_getTransactionSourceList"

    ''' <summary>
    ''' Takes no filter arguments, only the return code, error text and debug flag; the Overloads
    ''' keyword does not change what the call does.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getTransactionSourceList(ByRef return_value As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        ' Forwards Nothing for both the transaction and the connection-string name to the overload
        ' that takes all five arguments.
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTransactionSourceList(Nothing, return_value, [error], debug, Nothing)
        Return returnData
    End Function

    ''' <summary>
    ''' Lets the caller name a connection string while running outside any transaction.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getTransactionSourceList(ByRef return_value As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean), _
	ByVal connectionStringName As String) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTransactionSourceList(Nothing, return_value, [error], debug, connectionStringName)
        Return returnData
    End Function

    ''' <summary>
    ''' Passes the caller's transaction through with no connection-string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getTransactionSourceList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
        ByRef [error] As System.String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnData As DataSet = Nothing
        returnData = SqlStoredProcedureExecutor.pr_x_r_getTransactionSourceList(transaction, return_value, [error], debug, Nothing)
        Return returnData
    End Function

#End Region
End Class
