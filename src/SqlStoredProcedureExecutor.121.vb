' Wraps several SQL Server stored procedures as shared functions that each return the procedure's
' result sets as a DataSet and pass status values back through ByRef arguments. Each procedure has
' a family of overloads: the shorter ones fill in Nothing for the transaction and/or the
' connection string name and forward to the longest overload, which does the work. That overload
' picks a Database through DatabaseFactory, builds the parameter list, runs the command inside or
' outside the caller's transaction, and copies the output parameters back into the ByRef
' arguments. The connection name and command timeout come from the shared ConfigManager settings.
Imports Microsoft.VisualBasic
#If Not NETCF Then

Imports System
Imports System.Diagnostics
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "Public Methods"


    ''' <summary>
    ''' Simplest entry point: runs without a transaction on the configured default connection. It
    ''' forwards Nothing for both, so a call from here lands in the eight-argument overload with
    ''' transaction = Nothing and connectionStringName = Nothing.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnForColumnFormula(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnForColumnFormula(Nothing, return_value, p_subgroupid, p_subgroupcolumnid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload but against a named connection. Passing Nothing or "" here
    ''' ends up on the default connection, because the worker tests the name with
    ''' String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnForColumnFormula(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnForColumnFormula(Nothing, return_value, p_subgroupid, p_subgroupcolumnid, return_query, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Joins the caller's transaction on the default connection. The caller keeps ownership of the
    ''' transaction and its connection, and the worker does not close that connection afterwards.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnForColumnFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnForColumnFormula(transaction, return_value, p_subgroupid, p_subgroupcolumnid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Worker overload that the other three call. It works in a fixed order: resolve the database,
    ''' declare every parameter, execute, then read output parameters. Output values can only be
    ''' read after execution, and a ByRef argument is written only when its parameter came back
    ''' non-null. If return_value was 5 on entry and the procedure's return value comes back as
    ''' DBNull, the caller still sees 5 afterwards.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnForColumnFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' Nothing and "" both fall back to ConfigManager.ConnectionStringName. Any other value is
        ' passed to DatabaseFactory as a configured connection name, so an unknown name fails
        ' here, before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name, and the parameter names added below must match
        ' the procedure's declared parameters. The exception is @RETURN_VALUE, which ADO.NET binds
        ' to the procedure's RETURN status rather than to a named argument.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_oss_alm_GetSubGroupColumnForColumnFormula")
        ' A ReturnValue-direction parameter is not sent to the server, so the incoming
        ' return_value is effectively ignored. Only what the procedure returns is copied back
        ' after execution.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nullable inputs without a value are sent as DBNull.Value so the procedure receives SQL
        ' NULL. For example, p_subgroupid = Nothing arrives as @p_SubGroupId = NULL, while
        ' p_subgroupid = 7 arrives as 7.
        If p_subgroupid.HasValue Then
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
        Else
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_subgroupcolumnid.HasValue Then
            database.AddParameter(command, "@p_SubGroupColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupcolumnid)
        Else
            database.AddParameter(command, "@p_SubGroupColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput lets the caller's current string go in and the procedure's value come back
        ' out. A Nothing return_query is passed straight to AddParameter here, unlike the nullable
        ' integers, which are converted to DBNull explicitly.
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Variable-length output parameters need an explicit Size so the provider can size the
        ' returned value. Text the procedure writes beyond 4000 characters cannot come back
        ' through this parameter.
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gives @error the same 4000-character limit as @Return_Query. Any message longer than
        ' that is cut to fit.
        command.Parameters("@error").Size = 4000
        ' @Debug follows the same null rule as the integer inputs. Nothing sends NULL, while True
        ' or False are sent as bits.
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from configuration on every call, so a change to
            ' ConfigManager.CommandTimeOut applies to the next execution without rebuilding
            ' anything.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction the Database opens its own connection. With one, the command
            ' runs on the transaction's connection, so the caller must pass a transaction that is
            ' still active and belongs to the same database.
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' GetParameterValue returns DBNull.Value when the procedure left the parameter unset,
            ' and that case leaves the caller's value untouched. Otherwise the boxed Int32 is
            ' unboxed into Nullable(Of Integer).
            If (Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' Same copy-back rule for the query text. A non-null value replaces whatever the
            ' caller passed in, including when the procedure returns an empty string.
            If (Not IsDBNull(database.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If
            If (Not IsDBNull(database.GetParameterValue(command, "@error"))) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one table per result set the procedure produced, in the order they
            ' were returned. A procedure that selects nothing gives a DataSet with no tables.
            Return returnValue
        Catch ex As System.Exception
            ' Exceptions from building or running the command reach the caller. When that happens,
            ' none of the ByRef arguments are updated, because the copy-back steps above are
            ' skipped.
            Throw ex
        Finally
            ' Runs on success and on failure. The connection is closed only when this method owns
            ' it, meaning there is no transaction; closing a transaction's connection would end
            ' the caller's unit of work.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Entry point for the formula-parameter procedure with no transaction and the default
    ''' connection. It takes only a sub-group column id, with no sub-group id.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnFormulaParameter(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnFormulaParameter(Nothing, return_value, p_subgroupcolumnid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The connection name is forwarded as given, and empty or Nothing falls back to the configured
    ''' default in the worker below.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnFormulaParameter(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnFormulaParameter(Nothing, return_value, p_subgroupcolumnid, return_query, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Transactional variant. It forwards Nothing as the connection name, so the worker resolves
    ''' the default database; the transaction should belong to that same database.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnFormulaParameter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnFormulaParameter(transaction, return_value, p_subgroupcolumnid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_oss_alm_GetSubGroupColumnFormulaParameter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupcolumnid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' @p_SubGroupColumnId is the only key input. A Nothing id is sent as NULL rather than
        ' rejected here, so how a missing key is handled depends on the procedure.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_oss_alm_GetSubGroupColumnFormulaParameter")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_subgroupcolumnid.HasValue Then
            database.AddParameter(command, "@p_SubGroupColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupcolumnid)
        Else
            database.AddParameter(command, "@p_SubGroupColumnId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Both text outputs are declared before execution with their 4000-character size. Changing
        ' the order in which parameters are added has no effect, because they are bound by name.
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Return status is copied back only when present. Callers that need to tell "not
            ' returned" from a real value should set return_value to Nothing before the call.
            If (Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(database.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If
            If (Not IsDBNull(database.GetParameterValue(command, "@error"))) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is left open whenever a transaction was supplied, and closing it
            ' stays the caller's responsibility.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function pr_oss_alm_GetSubGroupColumnPercentage(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnPercentage(Nothing, return_value, p_subgroupid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant that forwards Nothing for the transaction.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnPercentage(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnPercentage(Nothing, return_value, p_subgroupid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Transactional variant on the default connection.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupColumnPercentage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupColumnPercentage(transaction, return_value, p_subgroupid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_oss_alm_GetSubGroupColumnPercentage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_oss_alm_GetSubGroupColumnPercentage")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing sub-group id becomes SQL NULL. For example, p_subgroupid = Nothing sends
        ' @p_SubGroupId = NULL, while p_subgroupid = 12 sends 12.
        If p_subgroupid.HasValue Then
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
        Else
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is the only text output here. Its 4000-character size is set right after it is
        ' added, because Size must be set before execution.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' The caller's [error] is replaced only when the procedure returned a non-null
            ' message. A value set before the call survives when the procedure leaves @error as
            ' NULL.
            If (Not IsDBNull(database.GetParameterValue(command, "@error"))) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Shares the ownership rule of the other workers: only a connection opened for a call
            ' without a transaction is closed.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Formula-percentage entry point with no transaction and the default connection. Its signature
    ''' matches the column-percentage family.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupFormulaPercentage(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupFormulaPercentage(Nothing, return_value, p_subgroupid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant. An empty name means the default connection.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupFormulaPercentage(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupFormulaPercentage(Nothing, return_value, p_subgroupid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs within the supplied transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupFormulaPercentage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupFormulaPercentage(transaction, return_value, p_subgroupid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Worker for the formula-percentage procedure. It uses the same four parameters as the
    ''' column-percentage worker; only the procedure name differs.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupFormulaPercentage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_oss_alm_GetSubGroupFormulaPercentage")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_subgroupid.HasValue Then
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
        Else
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Declared InputOutput, so the caller's current [error] text is also sent to the procedure
        ' as input.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' An [error] value that comes back non-null overwrites the caller's string. A Nothing
            ' [error] afterwards therefore means the procedure returned NULL and the caller had
            ' passed Nothing.
            If (Not IsDBNull(database.GetParameterValue(command, "@error"))) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Sub-group item lookup with no transaction and the default connection. It returns both a
    ''' query string and an error string by reference.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupItem(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupItem(Nothing, return_value, p_subgroupid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards the given connection name. Both Nothing and "" resolve to the configured default.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupItem(ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupItem(Nothing, return_value, p_subgroupid, return_query, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Transactional variant. The command runs on the transaction's connection, and that connection
    ''' is not closed afterwards.
    ''' </summary>
    Public Shared Function pr_oss_alm_GetSubGroupItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupItem(transaction, return_value, p_subgroupid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_oss_alm_GetSubGroupItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_subgroupid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_oss_alm_GetSubGroupItem")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_subgroupid.HasValue Then
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subgroupid)
        Else
            database.AddParameter(command, "@p_SubGroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @Return_Query carries the caller's string in and the procedure's text out. It is limited
        ' to 4000 characters by the next line.
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            If (Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' The query text comes back only when non-null. When both @Return_Query and @error are
            ' NULL, the caller's two strings keep their values from before the call.
            If (Not IsDBNull(database.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If
            If (Not IsDBNull(database.GetParameterValue(command, "@error"))) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Closes the connection the Database opened for a call without a transaction, whether
            ' the call succeeded or threw.
            If (transaction Is Nothing) AndAlso (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The account-head family is declared with Overloads, and its id argument is named
    ''' subgroupitemid rather than p_-prefixed. The call still forwards Nothing for the transaction
    ''' and the connection name.
    ''' </summary>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupItemAccountHead(ByRef return_value As Nullable(Of Integer), ByVal subgroupitemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupItemAccountHead(Nothing, return_value, subgroupitemid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant of the account-head call. It forwards Nothing as the transaction.
    ''' </summary>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupItemAccountHead(ByRef return_value As Nullable(Of Integer), ByVal subgroupitemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupItemAccountHead(Nothing, return_value, subgroupitemid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Transactional variant of the account-head call. It forwards Nothing as the connection name,
    ''' so the default connection name is used for the database.
    ''' </summary>
    Public Overloads Shared Function pr_oss_alm_GetSubGroupItemAccountHead(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal subgroupitemid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_oss_alm_GetSubGroupItemAccountHead(transaction, return_value, subgroupitemid, [error], debug, Nothing)
    End Function

#End Region

End Class
#End If
