' Wraps several stored procedures as shared functions that each return the procedure's result sets
' as a DataSet. For every procedure, the overload that takes both a transaction and a connection
' string name does the work. It resolves an Enterprise Library Database from that name, or from
' ConfigManager's default when the name is empty, then builds a stored-procedure command and turns
' each argument into a parameter. It runs the command inside or outside the caller's transaction
' and copies output parameter values back into the ByRef arguments. The shorter overloads only
' pass Nothing for the transaction and/or the connection string name and forward to that overload.
' Calls share no state other than ConfigManager's connection string name and command timeout, and
' connection cleanup depends on whether a transaction was passed.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Configuration


Partial Public Class SqlStoredProcedureExecutor

#Region "SqlStoredProcedureExecutor.pr_b_getTempletReportHeaders"


#Region "Generated Overloads"

    ''' <summary>
    ''' Runs pr_b_getTempletReportHeaders for one report id and returns every result set it selects.
    ''' return_value and error are ByRef, so they change only when the call succeeds and the
    ''' procedure hands back a non-NULL value. With a transaction, the command joins that
    ''' transaction's connection and the connection stays open for the caller. Without one, the
    ''' command's connection is closed in the Finally block.
    ''' </summary>
    Public Shared Function pr_b_getTempletReportHeaders(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_templetreportid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Null and zero-length names both fall back to the configured default, so callers can pass
        ' Nothing to mean "use the standard database". A name that is not in the Enterprise
        ' Library configuration fails here, outside the Try, before any command exists.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_getTempletReportHeaders"
        ' The command is created with CommandType.StoredProcedure, so sqlStatment is a procedure
        ' name and not SQL text. Parameters are matched by name on the server, so the exact
        ' spelling of each "@..." name below must match the procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        ' The ReturnValue parameter is seeded with the caller's current return_value, but SQL
        ' Server ignores input on a return-value parameter. Only the value read back after
        ' execution matters.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each Nullable input follows the same rule: with a value it is sent as is, and with no
        ' value DBNull is sent so the procedure receives SQL NULL. For example, p_templetreportid
        ' = 7 sends 7, and p_templetreportid = Nothing sends NULL.
        If (p_templetreportid.HasValue) Then
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
        Else
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so whatever string the caller passes in reaches the procedure.
        ' The procedure may then overwrite it with a message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output and InputOutput string parameters need a Size so the provider can allocate room
        ' for the returned text. A message longer than 4000 characters comes back cut to 4000.
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSet As DataSet
        ' Everything from setting the timeout to reading output values sits inside the Try. The
        ' Finally cleanup therefore runs whether execution succeeds or throws.
        Try
            ' The timeout is read from configuration on every call, so a changed setting applies
            ' to later calls without code changes.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' ExecuteDataSet without a transaction lets Enterprise Library obtain and release its
            ' own connection. The overload with a transaction runs on the transaction's
            ' connection, which must belong to the same database.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output parameters are only populated after the result sets have been read, which is
            ' why they are fetched after ExecuteDataSet. A DBNull value leaves the caller's
            ' variable unchanged instead of overwriting it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the provider converts directly to Nullable(Of Int32). If
                ' the procedure ends with RETURN 2, return_value becomes 2.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' If the procedure leaves @error as NULL, the caller's original error string survives.
            ' A caller that needs to tell whether a message was set should pass a known starting
            ' value and compare afterward.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            ' Any failure in execution or in reading parameters reaches the caller from here. The
            ' ByRef arguments then keep the values they came in with, because the copy-back lines
            ' were never reached.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' supplied. Closing a transaction's connection would end the caller's unit of work
            ' before it could commit or roll back.
            If (transaction Is Nothing) Then
                ' The command may have no connection assigned, or one that Enterprise Library
                ' already closed after filling the DataSet. Both checks let the cleanup run
                ' without throwing in either case.
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "SqlStoredProcedureExecutor.pr_b_getTempletReportRowIds"


#Region "Generated Overloads"

    ''' <summary>
    ''' Simplest form: no transaction and the default connection string, forwarding to the full
    ''' overload at the bottom of this group.
    ''' </summary>
    Public Shared Function pr_b_getTempletReportRowIds(ByRef return_value As System.Nullable(Of Int32), ByVal p_templetreportid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_getTempletReportRowIds(Nothing, return_value, p_templetreportid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs outside any transaction against the named connection string; passing Nothing or an
    ''' empty name also selects the configured default.
    ''' </summary>
    Public Shared Function pr_b_getTempletReportRowIds(ByRef return_value As System.Nullable(Of Int32), ByVal p_templetreportid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_b_getTempletReportRowIds(Nothing, return_value, p_templetreportid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Enlists in the caller's transaction on the default connection string. The caller keeps
    ''' responsibility for committing or rolling back, and the connection is left open afterward.
    ''' </summary>
    Public Shared Function pr_b_getTempletReportRowIds(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_templetreportid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_getTempletReportRowIds(transaction, return_value, p_templetreportid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Does the work for pr_b_getTempletReportRowIds. The parameter list, sizes and copy-back rules
    ''' match pr_b_getTempletReportHeaders above, so both procedures are called with the same
    ''' argument shape and differ only in the procedure name and in the result sets they return.
    ''' </summary>
    Public Shared Function pr_b_getTempletReportRowIds(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_templetreportid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_getTempletReportRowIds"
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        ' Declared first, though SqlClient binds stored-procedure parameters by name, so the order
        ' here does not affect which value reaches which procedure parameter.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_templetreportid.HasValue) Then
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
        Else
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's error string is sent in as well as read back. When no message is returned,
        ' the variable still holds what the caller sent.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character ceiling as the headers call; text returned beyond that length is
        ' truncated by the provider.
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSet As DataSet
        ' An exception in this block skips the copy-back of RETURN_VALUE and @error. The Finally
        ' block still releases a connection this method owns.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return value is copied only when non-NULL. After a successful call the caller can
            ' read it alongside the DataSet to see the procedure's status code.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction present nothing is closed here, so several of these calls can
            ' share one open transaction in sequence.
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "SqlStoredProcedureExecutor.pr_b_logModification"


#Region "Generated Overloads"

    Public Shared Function pr_b_logModification(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_guid As System.Nullable(Of System.Guid), ByVal p_enteredby As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_logModification(Nothing, return_value, p_accountid, p_guid, p_enteredby, p_transactiondate, debug, Nothing)
    End Function
    ''' <summary>
    ''' Same as the previous overload but against a named connection string; an empty or Nothing
    ''' name selects the default.
    ''' </summary>
    Public Shared Function pr_b_logModification(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_guid As System.Nullable(Of System.Guid), ByVal p_enteredby As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_b_logModification(Nothing, return_value, p_accountid, p_guid, p_enteredby, p_transactiondate, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection, so the logged row commits or
    ''' rolls back together with the caller's other work.
    ''' </summary>
    Public Shared Function pr_b_logModification(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_guid As System.Nullable(Of System.Guid), ByVal p_enteredby As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_logModification(transaction, return_value, p_accountid, p_guid, p_enteredby, p_transactiondate, debug, Nothing)
    End Function
    ''' <summary>
    ''' Does the work for all pr_b_logModification overloads. Four nullable inputs plus debug are
    ''' each mapped to a value or NULL, and only RETURN_VALUE is read back afterward.
    ''' </summary>
    Public Shared Function pr_b_logModification(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_guid As System.Nullable(Of System.Guid), ByVal p_enteredby As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_logModification"
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_accountid.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A Guid is sent as a uniqueidentifier through DbType.Guid. An absent Guid becomes NULL
        ' rather than an all-zero value, so the procedure can tell "not supplied" apart from a
        ' real id.
        If (p_guid.HasValue) Then
            db.AddParameter(dbCommand, "@p_guid", DbType.Guid, ParameterDirection.Input, "", DataRowVersion.Current, p_guid)
        Else
            db.AddParameter(dbCommand, "@p_guid", DbType.Guid, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_enteredby.HasValue) Then
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' DbType.DateTime maps to SQL datetime, whose range starts in 1753. A value outside it,
        ' such as DateTime.MinValue, makes the call fail at execution, and the exception
        ' propagates through the Catch.
        If (p_transactiondate.HasValue) Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSet As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Only RETURN_VALUE is collected here because the procedure has no other output
            ' parameter.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "SqlStoredProcedureExecutor.pr_b_r_GetBranchDetails"


#Region "Generated Overloads"

    ''' <summary>
    ''' Fetches branch details for a month and year with no transaction and the default connection.
    ''' Either period argument may be Nothing and then reaches the procedure as NULL.
    ''' </summary>
    Public Shared Function pr_b_r_GetBranchDetails(ByRef return_value As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_r_GetBranchDetails(Nothing, return_value, month, year, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant without a transaction; forwards to the full overload.
    ''' </summary>
    Public Shared Function pr_b_r_GetBranchDetails(ByRef return_value As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_b_r_GetBranchDetails(Nothing, return_value, month, year, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction variant on the default connection; the connection stays open for the caller's
    ''' later work.
    ''' </summary>
    Public Shared Function pr_b_r_GetBranchDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_r_GetBranchDetails(transaction, return_value, month, year, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_r_GetBranchDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_r_GetBranchDetails"
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Month and year are forwarded as plain integers with no range check here. A month of 13
        ' reaches the procedure unchanged, and only the procedure decides what it means.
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
        ' @error is both sent and received, as in the other procedures. Its capacity here differs,
        ' as set on the next line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The buffer is only 100 characters, so a 150-character message from the procedure arrives
        ' as its first 100 characters. Enlarging the procedure's message requires raising this
        ' Size to match.
        dbCommand.Parameters("@error").Size = 100
        ' The name is "@Debug" with a capital D for this procedure. SQL Server parameter names are
        ' normally case-insensitive, but the spelling must still name a parameter the procedure
        ' declares.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSet As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Both outputs are read only after ExecuteDataSet completes. Each is copied only when
            ' non-NULL, so earlier caller values can persist.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "SqlStoredProcedureExecutor.pr_b_r_GetLitigation"


#Region "Generated Overloads"

    ''' <summary>
    ''' Calls pr_b_r_GetLitigation with no inputs on the default connection without a transaction.
    ''' The DataSet and return_value are the only results.
    ''' </summary>
    Public Shared Function pr_b_r_GetLitigation(ByRef return_value As System.Nullable(Of Int32)) As DataSet
        Return pr_b_r_GetLitigation(Nothing, return_value, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant; an empty or Nothing name falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_b_r_GetLitigation(ByRef return_value As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Return pr_b_r_GetLitigation(Nothing, return_value, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction variant on the default connection.
    ''' </summary>
    Public Shared Function pr_b_r_GetLitigation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32)) As DataSet
        Return pr_b_r_GetLitigation(transaction, return_value, Nothing)
    End Function
    ''' <summary>
    ''' Does the work for pr_b_r_GetLitigation. It needs no input parameters, so the command carries
    ''' only the return-value slot.
    ''' </summary>
    Public Shared Function pr_b_r_GetLitigation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_r_GetLitigation"
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        ' The return slot is the only parameter. The procedure's data comes entirely through the
        ' result sets gathered into the DataSet.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        Dim dataSet As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' If the procedure ends without an explicit RETURN, SQL Server reports 0, and that
            ' value is copied into return_value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "SqlStoredProcedureExecutor.pr_b_r_getExpiryDateDetail"


#Region "Generated Overloads"

    ''' <summary>
    ''' Queries expiry details filtered by account, document types and an expiry date window, with
    ''' no transaction and the default connection. Each filter may be Nothing and then reaches the
    ''' procedure as NULL.
    ''' </summary>
    Public Shared Function pr_b_r_getExpiryDateDetail(ByRef return_value As System.Nullable(Of Int32), ByVal p_chartofaccountid As System.Nullable(Of Int32), ByVal p_accountnumber As System.Nullable(Of Int32), ByVal p_documenttypeids As String, ByVal p_expiryfromdate As System.Nullable(Of System.DateTime), ByVal p_expirytodate As System.Nullable(Of System.DateTime), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_r_getExpiryDateDetail(Nothing, return_value, p_chartofaccountid, p_accountnumber, p_documenttypeids, p_expiryfromdate, p_expirytodate, p_criteria, debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant without a transaction; forwards to the full overload.
    ''' </summary>
    Public Shared Function pr_b_r_getExpiryDateDetail(ByRef return_value As System.Nullable(Of Int32), ByVal p_chartofaccountid As System.Nullable(Of Int32), ByVal p_accountnumber As System.Nullable(Of Int32), ByVal p_documenttypeids As String, ByVal p_expiryfromdate As System.Nullable(Of System.DateTime), ByVal p_expirytodate As System.Nullable(Of System.DateTime), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_b_r_getExpiryDateDetail(Nothing, return_value, p_chartofaccountid, p_accountnumber, p_documenttypeids, p_expiryfromdate, p_expirytodate, p_criteria, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction variant on the default connection; nothing is closed afterward, so the caller
    ''' can keep using the transaction.
    ''' </summary>
    Public Shared Function pr_b_r_getExpiryDateDetail(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_chartofaccountid As System.Nullable(Of Int32), ByVal p_accountnumber As System.Nullable(Of Int32), ByVal p_documenttypeids As String, ByVal p_expiryfromdate As System.Nullable(Of System.DateTime), ByVal p_expirytodate As System.Nullable(Of System.DateTime), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_r_getExpiryDateDetail(transaction, return_value, p_chartofaccountid, p_accountnumber, p_documenttypeids, p_expiryfromdate, p_expirytodate, p_criteria, debug, Nothing)
    End Function
    ''' <summary>
    ''' Does the work for pr_b_r_getExpiryDateDetail. Two nullable integers, two strings and two
    ''' dates are mapped to parameters, and only RETURN_VALUE is read back.
    ''' </summary>
    Public Shared Function pr_b_r_getExpiryDateDetail(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_chartofaccountid As System.Nullable(Of Int32), ByVal p_accountnumber As System.Nullable(Of Int32), ByVal p_documenttypeids As String, ByVal p_expiryfromdate As System.Nullable(Of System.DateTime), ByVal p_expirytodate As System.Nullable(Of System.DateTime), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_r_getExpiryDateDetail"
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_chartofaccountid.HasValue) Then
            db.AddParameter(dbCommand, "@p_chartofAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chartofaccountid)
        Else
            db.AddParameter(dbCommand, "@p_chartofAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_accountnumber.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(dbCommand, "@p_accountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' String inputs are tested against Nothing instead of HasValue because String is a
        ' reference type. Only Nothing becomes NULL; any other string is sent as given.
        If (Not (p_documenttypeids) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_documentTypeIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_documenttypeids)
        Else
            db.AddParameter(dbCommand, "@p_documentTypeIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size caps what is sent, so a document-type list longer than 1000 characters is cut to
        ' its first 1000 before the procedure sees it. A list that might exceed this needs a
        ' larger Size here and in the procedure.
        dbCommand.Parameters("@p_documentTypeIds").Size = 1000
        ' The from and to dates are sent independently, so one end of the window can be open by
        ' passing Nothing. Each must still fall inside the SQL datetime range.
        If (p_expiryfromdate.HasValue) Then
            db.AddParameter(dbCommand, "@p_expiryFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expiryfromdate)
        Else
            db.AddParameter(dbCommand, "@p_expiryFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_expirytodate.HasValue) Then
            db.AddParameter(dbCommand, "@p_expiryToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expirytodate)
        Else
            db.AddParameter(dbCommand, "@p_expiryToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Criteria text follows the same Nothing-to-NULL rule as the document type ids. Its Size
        ' below caps it at 1000 characters in the same way.
        If (Not (p_criteria) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_criteria").Size = 1000
        If (debug.HasValue) Then
            ' This procedure also spells its parameter "@Debug". Keep the casing aligned with the
            ' procedure when regenerating.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSet As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' No output beyond RETURN_VALUE exists for this procedure. Results arrive in the
            ' DataSet.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#End Region

#Region "SqlStoredProcedureExecutor.pr_b_RdFdReadyRecknor_V2"


#Region "Generated Overloads"

    ''' <summary>
    ''' Full overload that the shorter one delegates to. The maturity amount and error text
    ''' are InputOutput values written back into the ByRef arguments when not NULL.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor_V2(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accounttype As String, ByVal p_amount As System.Nullable(Of Decimal), ByVal p_interestrate As System.Nullable(Of Decimal), ByVal p_period As System.Nullable(Of Int32), ByVal p_periodunit As String, ByVal p_calculationmethod As System.Nullable(Of Int32), ByVal p_inttcalcfrequency As System.Nullable(Of Int32), ByRef p_out_maturityamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' The connection string name is resolved before anything else, so a bad name fails before
        ' the procedure name or any parameter is processed.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlStatment As String = "pr_b_RdFdReadyRecknor_V2"
        Dim dbCommand As DbCommand = db.GetStoredProcCommand(sqlStatment)
        ' The return slot is declared first, as in every other procedure here. Its seeded input
        ' value is ignored by the server.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Account type and period unit are strings, so Nothing becomes NULL. These strings have no
        ' Size set, so their length is taken from the value sent.
        If (Not (p_accounttype) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_AccountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttype)
        Else
            db.AddParameter(dbCommand, "@p_AccountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_amount.HasValue) Then
            ' DbType.Currency maps to SQL money, a fixed four-decimal type. The amount is sent
            ' with that precision.
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_interestrate.HasValue) Then
            ' The interest rate goes as DbType.Decimal with no precision or scale set here, so
            ' those are taken from the value sent.
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_period.HasValue) Then
            db.AddParameter(dbCommand, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
        Else
            db.AddParameter(dbCommand, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (Not (p_periodunit) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_PeriodUnit", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
        Else
            db.AddParameter(dbCommand, "@p_PeriodUnit", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Calculation method and interest frequency are plain integer codes passed through
        ' unchanged. Their meaning is defined only inside the procedure.
        If (p_calculationmethod.HasValue) Then
            db.AddParameter(dbCommand, "@p_CalculationMethod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_calculationmethod)
        Else
            db.AddParameter(dbCommand, "@p_CalculationMethod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_inttcalcfrequency.HasValue) Then
            db.AddParameter(dbCommand, "@p_inttcalcfrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_inttcalcfrequency)
        Else
            db.AddParameter(dbCommand, "@p_inttcalcfrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The maturity amount is seeded with the caller's current value, as a money InputOutput
        ' parameter, so the procedure can read it before replacing it.
        db.AddParameter(dbCommand, "@p_out_MaturityAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_maturityamount)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The same 4000-character ceiling as the template report calls applies to messages
        ' returned here.
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim dataSet As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' On success, the result sets and all three output values come from this single
            ' execution.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' Read only after execution, like the other outputs. If the procedure leaves it NULL,
            ' the caller's p_out_maturityamount keeps its incoming value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_MaturityAmount")) Then
                p_out_maturityamount = CType(db.GetParameterValue(dbCommand, "@p_out_MaturityAmount"), Global.System.Nullable(Of Decimal))
            End If
            ' Read last of the three outputs. A NULL message again leaves the caller's string as
            ' passed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A supplied transaction keeps its connection open so the caller can continue and then
            ' commit or roll back.
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Short form for callers without a transaction or a named connection. It forwards Nothing for
    ''' both, so the full overload above uses the configured default connection.
    ''' </summary>
    Public Shared Function pr_b_RdFdReadyRecknor_V2(ByRef return_value As System.Nullable(Of Int32), ByVal p_accounttype As String, ByVal p_amount As System.Nullable(Of Decimal), ByVal p_interestrate As System.Nullable(Of Decimal), ByVal p_period As System.Nullable(Of Int32), ByVal p_periodunit As String, ByVal p_calculationmethod As System.Nullable(Of Int32), ByVal p_inttcalcfrequency As System.Nullable(Of Int32), ByRef p_out_maturityamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_b_RdFdReadyRecknor_V2(Nothing, return_value, p_accounttype, p_amount, p_interestrate, p_period, p_periodunit, p_calculationmethod, p_inttcalcfrequency, p_out_maturityamount, [error], debug, Nothing)
    End Function

#End Region

#End Region

End Class
