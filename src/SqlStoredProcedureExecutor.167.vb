' Calls a set of database stored procedures through the Enterprise Library Database API and
' returns each procedure's result sets as a DataSet. Each procedure has several shared overloads;
' the shorter ones fill in Nothing for the transaction, the connection-string name or both, and
' pass the call on to the fullest overload. The full overload picks the database and builds a
' stored-procedure command with typed parameters. It then runs the command, either standalone or
' inside the caller's transaction, and copies the integer return value and the @error text back
' into the caller's ByRef arguments. Inputs without a value are sent as DBNull. When no
' transaction was supplied, the command's connection is closed afterwards.
Imports System
Imports System.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_rbi_GetRBIStatement8"

    ''' <summary>
    ''' Use this overload to target a specific configured connection without a transaction. It
    ''' passes Nothing as the transaction, so the command runs on a connection that the Enterprise
    ''' Library Database manages itself. return_value and error stay ByRef through the chain, so
    ''' values written by the full overload reach this caller.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement8(ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' The argument order must match the full overload, with the transaction first and the
        ' connection-string name last; the middle arguments are passed by position, not by name.
        Return pr_rbi_GetRBIStatement8(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_GetRBIStatement8
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_financialyearid">Integer</param>
    ''' <param name="p_orgelementid">Integer</param>
    ''' <param name="p_amountinlacs">Boolean</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_GetRBIStatement8(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Passing Nothing as the connection-string name makes the full overload use
        ' ConfigManager.ConnectionStringName, so the call runs in the given transaction against
        ' the default connection.
        Return pr_rbi_GetRBIStatement8(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rbi_GetRBIStatement8(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' IsNullOrEmpty treats Nothing and "" the same, so both fall back to the connection name
        ' held by ConfigManager. Any other text is looked up by DatabaseFactory as a configured
        ' connection name, and a name that is not configured fails here, before any command is
        ' built.
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _dbCommand As DbCommand
        ' The command type is StoredProcedure, so the parameter names added below must match the
        ' procedure's declared parameter names, including the @ prefix.
        _dbCommand = _db.GetStoredProcCommand("pr_rbi_GetRBIStatement8")
        ' A ReturnValue parameter is not sent to the server, so the return_value passed in only
        ' fills the slot. ADO.NET sets the procedure's integer RETURN into it once execution
        ' finishes.
        _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is added in both branches, so the parameter is always present in the
        ' call. An empty Nullable becomes DBNull.Value, which the procedure receives as SQL NULL,
        ' instead of a boxed Nothing.
        If p_financialyearid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            _db.AddParameter(_dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same pattern as the financial-year id: p_orgelementid = 12 sends 12, and an empty value
        ' sends NULL.
        If p_orgelementid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            _db.AddParameter(_dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The flag is sent as a Boolean when it has a value, so True and False reach the procedure
        ' as a bit value, while an empty Nullable sends NULL and leaves the meaning to the
        ' procedure.
        If p_amountinlacs.HasValue Then
            _db.AddParameter(_dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            _db.AddParameter(_dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput means the caller's current error text is sent in and may be replaced by what
        ' the procedure writes back. This is why error is ByRef.
        _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length parameter that returns text needs an explicit Size. The value 4000
        ' bounds how much of the procedure's message is read back into error.
        _dbCommand.Parameters("@error").Size = 4000
        ' @Debug follows the same rule as the other nullable inputs. Nothing here reads a debug
        ' result back; any effect of the flag shows only through the DataSet, the return value or
        ' @error.
        If debug.HasValue Then
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager on every call, and ADO.NET counts it in
            ' seconds. It is set before execution so that it also covers a call made inside the
            ' caller's transaction.
            _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the Database opens a connection for this call. With a
            ' transaction, the command runs on that transaction's connection, and commit, rollback
            ' and closing remain the caller's job.
            If transaction Is Nothing Then
                ds = _db.ExecuteDataSet(_dbCommand)
            Else
                ds = _db.ExecuteDataSet(_dbCommand, transaction)
            End If
            ' Return and output parameter values become readable only after the command has
            ' finished. Because ExecuteDataSet reads every result set first, these values are
            ' available by this point. The DBNull test keeps the caller's incoming value when the
            ' procedure returns nothing.
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"))) Then
                ' GetParameterValue returns Object, so the boxed integer is converted implicitly
                ' into the Nullable return_value.
                return_value = _db.GetParameterValue(_dbCommand, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@error"))) Then
                ' The text read back is at most the 4000-character Size set on @error above.
                [error] = _db.GetParameterValue(_dbCommand, "@error")
            End If
            ' The DataSet holds one table per result set that the procedure selected, in the order
            ' the procedure produced them. No table is renamed or checked here.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed, because the caller's
            ' transaction must keep its connection open. The Nothing and Open checks skip commands
            ' that never got a connection or whose connection is already closed, so the Finally
            ' block does not throw over an earlier exception.
            If transaction Is Nothing AndAlso _dbCommand.Connection IsNot Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open Then
                _dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region


#Region "pr_rbi_GetRBIStatement9"

    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_GetRBIStatement9
    ''' </summary>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_financialyearid">Integer</param>
    ''' <param name="p_orgelementid">Integer</param>
    ''' <param name="p_amountinlacs">Boolean</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_GetRBIStatement9(ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Both the transaction and the connection name are Nothing, so this simplest overload runs
        ' standalone against the default connection from ConfigManager.
        Return pr_rbi_GetRBIStatement9(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named connection without a transaction. An empty string here behaves like Nothing and uses
    ''' the default connection.
    ''' </summary>
    Public Shared Function pr_rbi_GetRBIStatement9(ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_rbi_GetRBIStatement9(Nothing, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_GetRBIStatement9
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_financialyearid">Integer</param>
    ''' <param name="p_orgelementid">Integer</param>
    ''' <param name="p_amountinlacs">Boolean</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_GetRBIStatement9(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs inside the caller's transaction on the default connection name. The transaction's
        ' connection should belong to the same database as that default; the code does not check
        ' this.
        Return pr_rbi_GetRBIStatement9(transaction, return_value, p_financialyearid, p_orgelementid, p_amountinlacs, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rbi_GetRBIStatement9(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_amountinlacs As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _dbCommand As DbCommand
        ' The procedure name is the only line that sets this region apart from the statement 8
        ' one, so a typo here shows up as a database error at execution rather than at compile
        ' time.
        _dbCommand = _db.GetStoredProcCommand("pr_rbi_GetRBIStatement9")
        _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_financialyearid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            _db.AddParameter(_dbCommand, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            _db.AddParameter(_dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_amountinlacs.HasValue Then
            _db.AddParameter(_dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_amountinlacs)
        Else
            _db.AddParameter(_dbCommand, "@p_AmountInLacs", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000 size limit on @error has to be set after AddParameter, because the parameter is
        ' looked up by name in the command's collection.
        _dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager again on each call rather than cached, so a
            ' changed setting takes effect on the next call.
            _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = _db.ExecuteDataSet(_dbCommand)
            Else
                ds = _db.ExecuteDataSet(_dbCommand, transaction)
            End If
            ' A procedure that ends without an explicit RETURN still produces a value on SQL
            ' Server, which is usually 0. The DBNull test therefore mainly matters for providers
            ' or paths that leave the slot empty.
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"))) Then
                return_value = _db.GetParameterValue(_dbCommand, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@error"))) Then
                [error] = _db.GetParameterValue(_dbCommand, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same closing rule as the statement 8 region: only connections opened for a
            ' standalone call are closed here.
            If transaction Is Nothing AndAlso _dbCommand.Connection IsNot Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open Then
                _dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region


#Region "pr_rbi_SaveParamValue"

    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_SaveParamValue
    ''' </summary>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_statementmasterid">Integer</param>
    ''' <param name="p_statementid">Integer</param>
    ''' <param name="p_paramvalue">String</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_SaveParamValue(ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByVal p_statementid As Nullable(Of Integer), ByVal p_paramvalue As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs without a transaction on the default connection. Use the transaction overloads when
        ' this save must commit or roll back together with other work.
        Return pr_rbi_SaveParamValue(Nothing, return_value, p_statementmasterid, p_statementid, p_paramvalue, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rbi_SaveParamValue(ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByVal p_statementid As Nullable(Of Integer), ByVal p_paramvalue As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Standalone save against a named connection; Nothing or "" for connectionStringName falls
        ' back to the default.
        Return pr_rbi_SaveParamValue(Nothing, return_value, p_statementmasterid, p_statementid, p_paramvalue, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_SaveParamValue
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_statementmasterid">Integer</param>
    ''' <param name="p_statementid">Integer</param>
    ''' <param name="p_paramvalue">String</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_SaveParamValue(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByVal p_statementid As Nullable(Of Integer), ByVal p_paramvalue As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Saves inside the caller's transaction. Nothing is committed here, and the caller must
        ' commit or roll back the transaction itself.
        Return pr_rbi_SaveParamValue(transaction, return_value, p_statementmasterid, p_statementid, p_paramvalue, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rbi_SaveParamValue(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByVal p_statementid As Nullable(Of Integer), ByVal p_paramvalue As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _dbCommand As DbCommand
        ' The parameter names below, @p_StatementMasterId, @p_StatementId and @p_ParamValue, must
        ' match the procedure's declaration.
        _dbCommand = _db.GetStoredProcCommand("pr_rbi_SaveParamValue")
        _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Both ids follow the nullable rule: HasValue sends the integer, otherwise SQL NULL.
        If p_statementmasterid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_StatementMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_statementmasterid)
        Else
            _db.AddParameter(_dbCommand, "@p_StatementMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_statementid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_StatementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_statementid)
        Else
            _db.AddParameter(_dbCommand, "@p_StatementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' String inputs are tested with IsNot Nothing instead of HasValue. Only Nothing becomes
        ' NULL; an empty string "" is sent as an empty value.
        If p_paramvalue IsNot Nothing Then
            _db.AddParameter(_dbCommand, "@p_ParamValue", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_paramvalue)
        Else
            _db.AddParameter(_dbCommand, "@p_ParamValue", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Setting Size after either branch covers both the text value and the DBNull case. The
        ' 4000 limit bounds how much of p_paramvalue is passed to the server, so longer values are
        ' not sent in full.
        _dbCommand.Parameters("@p_ParamValue").Size = 4000
        _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' ExecuteDataSet is used even for a save, so whatever the procedure selects after
                ' saving is returned. The DataSet may contain no tables if it selects nothing.
                ds = _db.ExecuteDataSet(_dbCommand)
            Else
                ds = _db.ExecuteDataSet(_dbCommand, transaction)
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"))) Then
                ' return_value is the main status channel for a save. The caller receives it only
                ' if the procedure sets a RETURN value that is not NULL.
                return_value = _db.GetParameterValue(_dbCommand, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@error"))) Then
                [error] = _db.GetParameterValue(_dbCommand, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' A standalone save is committed by the server when the procedure finishes; closing
            ' the connection here only releases it.
            If transaction Is Nothing AndAlso _dbCommand.Connection IsNot Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open Then
                _dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region


#Region "pr_rbi_StatementParameters"

    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_StatementParameters
    ''' </summary>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_statementmasterid">Integer</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_StatementParameters(ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Simplest form for reading one statement's parameters: no transaction and the default
        ' connection.
        Return pr_rbi_StatementParameters(Nothing, return_value, p_statementmasterid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rbi_StatementParameters(ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection without a transaction.
        Return pr_rbi_StatementParameters(Nothing, return_value, p_statementmasterid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This function executes the stored procedure pr_rbi_StatementParameters
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Integer</param>
    ''' <param name="p_statementmasterid">Integer</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_rbi_StatementParameters(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs inside the caller's transaction, so it can see rows written earlier in that
        ' transaction, for example by pr_rbi_SaveParamValue called with the same transaction.
        Return pr_rbi_StatementParameters(transaction, return_value, p_statementmasterid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_rbi_StatementParameters(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_statementmasterid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _dbCommand As DbCommand
        _dbCommand = _db.GetStoredProcCommand("pr_rbi_StatementParameters")
        _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty p_statementmasterid is sent as NULL rather than rejected here, so the procedure
        ' alone decides what NULL means.
        If p_statementmasterid.HasValue Then
            _db.AddParameter(_dbCommand, "@p_StatementMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_statementmasterid)
        Else
            _db.AddParameter(_dbCommand, "@p_StatementMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As elsewhere, the @error size has to be set for the text to come back.
        _dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' Reading parameters standalone opens a connection just for this call; the Finally
                ' block closes it.
                ds = _db.ExecuteDataSet(_dbCommand)
            Else
                ds = _db.ExecuteDataSet(_dbCommand, transaction)
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"))) Then
                return_value = _db.GetParameterValue(_dbCommand, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@error"))) Then
                [error] = _db.GetParameterValue(_dbCommand, "@error")
            End If
            ' The rows come back only in the DataSet, and the caller must know which table holds
            ' them.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso _dbCommand.Connection IsNot Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open Then
                _dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region


#Region "pr_re_CheckDuplicatAccountnumber"

    ''' <summary>
    ''' This function executes the stored procedure pr_re_CheckDuplicatAccountnumber
    ''' </summary>
    ''' <param name="return_value">Integer</param>
    ''' <param name="bankname">String</param>
    ''' <param name="accountnumber">String</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_re_CheckDuplicatAccountnumber(ByRef return_value As Nullable(Of Integer), ByVal bankname As String, ByVal accountnumber As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Checks the bank name and account number against the database without a transaction, on
        ' the default connection.
        Return pr_re_CheckDuplicatAccountnumber(Nothing, return_value, bankname, accountnumber, [error], debug, Nothing)
    End Function
    Public Shared Function pr_re_CheckDuplicatAccountnumber(ByRef return_value As Nullable(Of Integer), ByVal bankname As String, ByVal accountnumber As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Same check against a named connection.
        Return pr_re_CheckDuplicatAccountnumber(Nothing, return_value, bankname, accountnumber, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This function executes the stored procedure pr_re_CheckDuplicatAccountnumber
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Integer</param>
    ''' <param name="bankname">String</param>
    ''' <param name="accountnumber">String</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_re_CheckDuplicatAccountnumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal bankname As String, ByVal accountnumber As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs the check inside the caller's transaction, so rows inserted earlier in that
        ' transaction are visible to the procedure.
        Return pr_re_CheckDuplicatAccountnumber(transaction, return_value, bankname, accountnumber, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Builds the duplicate check with two string inputs, each with its own size limit. The outcome
    ''' is passed back unchanged through the DataSet, return_value and error, and this code does not
    ''' interpret any of them.
    ''' </summary>
    Public Shared Function pr_re_CheckDuplicatAccountnumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal bankname As String, ByVal accountnumber As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _dbCommand As DbCommand
        _dbCommand = _db.GetStoredProcCommand("pr_re_CheckDuplicatAccountnumber")
        _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing becomes SQL NULL while "" is sent as an empty string, so callers that mean "no
        ' bank" should pass Nothing.
        If bankname IsNot Nothing Then
            _db.AddParameter(_dbCommand, "@bankName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, bankname)
        Else
            _db.AddParameter(_dbCommand, "@bankName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A bank name longer than 200 characters is not sent in full, so two long names that
        ' differ only beyond that point are sent as the same value.
        _dbCommand.Parameters("@bankName").Size = 200
        If accountnumber IsNot Nothing Then
            _db.AddParameter(_dbCommand, "@accountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, accountnumber)
        Else
            _db.AddParameter(_dbCommand, "@accountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Account numbers are limited to 100 characters in the same way.
        _dbCommand.Parameters("@accountNumber").Size = 100
        _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbCommand.Parameters("@error").Size = 4000
        ' The parameter name here is lower-case @debug, unlike @Debug in the other regions, and it
        ' must stay as the procedure declares it.
        If debug.HasValue Then
            _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' A check outside a transaction sees only committed data.
                ds = _db.ExecuteDataSet(_dbCommand)
            Else
                ds = _db.ExecuteDataSet(_dbCommand, transaction)
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"))) Then
                ' return_value holds whatever status the procedure returns, left exactly as
                ' received.
                return_value = _db.GetParameterValue(_dbCommand, "@RETURN_VALUE")
            End If
            If Not (IsDBNull(_db.GetParameterValue(_dbCommand, "@error"))) Then
                [error] = _db.GetParameterValue(_dbCommand, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same rule: the connection is closed only for a standalone call.
            If transaction Is Nothing AndAlso _dbCommand.Connection IsNot Nothing AndAlso _dbCommand.Connection.State = ConnectionState.Open Then
                _dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region


#Region "pr_re_CheckDuplicateCriteriaName"

    ''' <summary>
    ''' This function executes the stored procedure pr_re_CheckDuplicateCriteriaName
    ''' </summary>
    ''' <param name="return_value">Integer</param>
    ''' <param name="firstledger">String</param>
    ''' <param name="firsttransactiontypeid">Integer</param>
    ''' <param name="secondledger">String</param>
    ''' <param name="secondtransactiontypeid">Integer</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_re_CheckDuplicateCriteriaName(ByRef return_value As Nullable(Of Integer), ByVal firstledger As String, ByVal firsttransactiontypeid As Nullable(Of Integer), ByVal secondledger As String, ByVal secondtransactiontypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' The two ledger names and two transaction type ids are passed on by position. Swapping
        ' the first pair with the second pair compiles without error but sends each value to the
        ' other parameter.
        Return pr_re_CheckDuplicateCriteriaName(Nothing, return_value, firstledger, firsttransactiontypeid, secondledger, secondtransactiontypeid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_re_CheckDuplicateCriteriaName(ByRef return_value As Nullable(Of Integer), ByVal firstledger As String, ByVal firsttransactiontypeid As Nullable(Of Integer), ByVal secondledger As String, ByVal secondtransactiontypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named connection without a transaction; the Nothing transaction goes first.
        Return pr_re_CheckDuplicateCriteriaName(Nothing, return_value, firstledger, firsttransactiontypeid, secondledger, secondtransactiontypeid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' This function executes the stored procedure pr_re_CheckDuplicateCriteriaName
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Integer</param>
    ''' <param name="firstledger">String</param>
    ''' <param name="firsttransactiontypeid">Integer</param>
    ''' <param name="secondledger">String</param>
    ''' <param name="secondtransactiontypeid">Integer</param>
    ''' <param name="error">String</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_re_CheckDuplicateCriteriaName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal firstledger As String, ByVal firsttransactiontypeid As Nullable(Of Integer), ByVal secondledger As String, ByVal secondtransactiontypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs inside the caller's transaction and passes Nothing as the connection name so the
        ' configured default is used, with the arguments in the same order as the other overloads.
        Return pr_re_CheckDuplicateCriteriaName(transaction, return_value, firstledger, firsttransactiontypeid, secondledger, secondtransactiontypeid, [error], debug, Nothing)
    End Function
#End Region

End Class
