' Wraps several SQL Server stored procedures as shared functions, each returning the procedure's
' result sets as a DataSet. Each procedure region holds a set of overloads. The shorter overloads
' fill in Nothing for the transaction, the connection-string name or both, and then forward to a
' longer overload. In the first five regions, the overload that takes both a transaction and a
' connection-string name does the real work: it resolves a Database, builds a stored-procedure
' command with typed parameters, runs it either on its own or inside the caller's transaction, and
' copies return and output values back into the caller's ByRef arguments. No state is kept between
' calls, because each call creates its own Database and command.
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    #Region " pr_P_LoanCaseStatusAppraisalView "

    ''' <summary>
    ''' Runs the procedure outside any transaction, against the named connection string or the
    ''' configured default when the name is Nothing or empty. return_value is ByRef, so the worker's
    ''' read-back reaches this caller.
    ''' </summary>
    Public Shared Function pr_P_LoanCaseStatusAppraisalView(ByRef return_value As Nullable(Of Int32) _
                    , appraisaltypeid As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32) _
                    , ByVal connectionStringName As String) As DataSet

        Return pr_P_LoanCaseStatusAppraisalView(Nothing, return_value, appraisaltypeid, loancaseid, committeeid, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction and passes Nothing as the connection-string name, so the
    ''' worker falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_P_LoanCaseStatusAppraisalView(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , appraisaltypeid As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32)) As DataSet

        Return pr_P_LoanCaseStatusAppraisalView(transaction, return_value, appraisaltypeid, loancaseid, committeeid, Nothing)

    End Function

    ''' <summary>
    ''' Worker for this procedure. When a transaction is given, ExecuteDataSet runs the command on
    ''' that transaction's connection. The Database built here then only shapes the command and its
    ''' parameters.
    ''' </summary>
    Public Shared Function pr_P_LoanCaseStatusAppraisalView(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , appraisaltypeid As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32) _
                    , ByVal connectionStringName As String) As DataSet

        Dim dbSmartAdminReadWrite As Database
        ' IsNullOrEmpty treats both Nothing and an empty string as a request for the configured
        ' default, so callers can pass either.
        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStoredProcCommand As DbCommand = dbSmartAdminReadWrite.GetStoredProcCommand("pr_P_LoanCaseStatusAppraisalView")
        ' The return-code slot is declared first with direction ReturnValue. The value passed in
        ' is never seen by the procedure, and the slot only matters when it is read back after
        ' execution.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Each nullable input is sent as its value when set, or as DBNull.Value when empty, so the
        ' procedure always receives the parameter, as SQL NULL if needed. For example,
        ' appraisaltypeid = Nothing arrives as @appraisalTypeid = NULL.
        If appraisaltypeid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@appraisalTypeid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, appraisaltypeid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@appraisalTypeid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If loancaseid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Loancaseid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, loancaseid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Loancaseid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If committeeid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Committeeid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, committeeid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Committeeid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and is applied on every call, because each call
            ' builds a fresh command.
            sqlStoredProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, ExecuteDataSet supplies and manages its own connection. With
            ' one, the command takes part in the caller's unit of work and sees its uncommitted
            ' changes.
            If transaction Is Nothing Then
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand)
            Else
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand, transaction)
            End If
            ' Output and return values can only be read after execution has finished. A DBNull
            ' leaves return_value as the caller passed it. For example, a caller's 5 stays 5 if no
            ' code comes back, but becomes 0 when the procedure returns 0.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            Return results
        Catch ex As Exception
            ' Failures reach the caller. The ByRef arguments keep their incoming values, because
            ' they are only assigned after a successful execution.
            Throw ex
        Finally
            ' Only a connection this method opened for itself is closed. With a transaction, the
            ' connection belongs to the caller, who still needs it open to commit or roll back.
            If transaction Is Nothing Then
                If sqlStoredProcCommand.Connection IsNot Nothing Then
                    If sqlStoredProcCommand.Connection.State = ConnectionState.Open Then
                        sqlStoredProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    #End Region

    #Region " pr_P_LoanCaseStatusView "

    ''' <summary>
    ''' Shortest form: no transaction and the default connection string. [error] and return_value
    ''' still come back through ByRef.
    ''' </summary>
    Public Shared Function pr_P_LoanCaseStatusView(ByRef return_value As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_P_LoanCaseStatusView(Nothing, return_value, loancaseid, committeeid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Uses a named connection string without a transaction, and forwards everything else
    ''' unchanged.
    ''' </summary>
    Public Shared Function pr_P_LoanCaseStatusView(ByRef return_value As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Return pr_P_LoanCaseStatusView(Nothing, return_value, loancaseid, committeeid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and passes Nothing for the name so the default
    ''' connection string is resolved.
    ''' </summary>
    Public Shared Function pr_P_LoanCaseStatusView(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_P_LoanCaseStatusView(transaction, return_value, loancaseid, committeeid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_P_LoanCaseStatusView(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , loancaseid As Nullable(Of Int32) _
                    , committeeid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Dim dbSmartAdminReadWrite As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStoredProcCommand As DbCommand = dbSmartAdminReadWrite.GetStoredProcCommand("pr_P_LoanCaseStatusView")
        ' The return code is declared as a ReturnValue slot and read back only after the procedure
        ' has run.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Missing ids become DBNull.Value. For example, loancaseid = Nothing with committeeid = 7
        ' sends @Loancaseid = NULL and @Committeeid = 7.
        If loancaseid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Loancaseid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, loancaseid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Loancaseid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If committeeid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Committeeid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, committeeid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Committeeid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's current string is sent in, and whatever the
        ' procedure leaves there is copied back.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Size is set on the collection entry after adding it, because this AddParameter call
        ' takes no size. The 4000-character buffer bounds the text that can come back.
        sqlStoredProcCommand.Parameters("@error").Size = 4000
        ' A missing debug flag becomes SQL NULL rather than False, so the procedure decides what
        ' NULL means.
        If debug.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlStoredProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand)
            Else
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand, transaction)
            End If
            ' The return code is copied back only when it is not DBNull.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' @error is copied back only when it is not NULL. For example, if the procedure sets
            ' it to "x", [error] becomes "x", while a NULL leaves the caller's string untouched.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error")) Then
                [error] = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied and the command still
            ' holds an open connection.
            If transaction Is Nothing Then
                If sqlStoredProcCommand.Connection IsNot Nothing Then
                    If sqlStoredProcCommand.Connection.State = ConnectionState.Open Then
                        sqlStoredProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    #End Region

    #Region " pr_a_GetAllChieldMenus "

    ''' <summary>
    ''' No transaction and the default connection string. The module id, [error] and debug flag pass
    ''' straight through.
    ''' </summary>
    Public Shared Function pr_a_GetAllChieldMenus(ByRef return_value As Nullable(Of Int32) _
                    , p_moduleid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetAllChieldMenus(Nothing, return_value, p_moduleid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string and no transaction. The worker resolves the Database from
    ''' connectionStringName.
    ''' </summary>
    Public Shared Function pr_a_GetAllChieldMenus(ByRef return_value As Nullable(Of Int32) _
                    , p_moduleid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Return pr_a_GetAllChieldMenus(Nothing, return_value, p_moduleid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs within the given transaction on the default connection string, because Nothing is
    ''' passed for the name.
    ''' </summary>
    Public Shared Function pr_a_GetAllChieldMenus(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , p_moduleid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetAllChieldMenus(transaction, return_value, p_moduleid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_GetAllChieldMenus(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , p_moduleid As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Dim dbSmartAdminReadWrite As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStoredProcCommand As DbCommand = dbSmartAdminReadWrite.GetStoredProcCommand("pr_a_GetAllChieldMenus")
        ' The ReturnValue slot's incoming value is ignored, and only the post-execution read-back
        ' can change return_value.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' An empty p_moduleid is sent as DBNull.Value, so the procedure receives @p_ModuleId =
        ' NULL rather than no parameter at all.
        If p_moduleid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_moduleid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput text: the caller's [error] goes in, and the procedure's value replaces it
        ' afterwards unless that value is NULL.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Fixes the buffer for the returned message at 4000 characters.
        sqlStoredProcCommand.Parameters("@error").Size = 4000
        ' The flag is sent as @Debug here, and a missing value becomes SQL NULL.
        If debug.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlStoredProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand)
            Else
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand, transaction)
            End If
            ' Read-back happens only after ExecuteDataSet has filled the DataSet, which is when
            ' output values are available.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' A NULL @error keeps whatever string the caller passed in.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error")) Then
                [error] = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open; only a standalone call's open
            ' connection is closed.
            If transaction Is Nothing Then
                If sqlStoredProcCommand.Connection IsNot Nothing Then
                    If sqlStoredProcCommand.Connection.State = ConnectionState.Open Then
                        sqlStoredProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    #End Region

    #Region " pr_a_GetAuditObjectList "

    ''' <summary>
    ''' Default connection and no transaction. This procedure takes no filter, only the error text
    ''' and debug flag.
    ''' </summary>
    Public Shared Function pr_a_GetAuditObjectList(ByRef return_value As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetAuditObjectList(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same call against a named connection string, still outside any transaction.
    ''' </summary>
    Public Shared Function pr_a_GetAuditObjectList(ByRef return_value As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Return pr_a_GetAuditObjectList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Same call inside the caller's transaction, with the connection string left to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_a_GetAuditObjectList(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetAuditObjectList(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_GetAuditObjectList(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Dim dbSmartAdminReadWrite As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStoredProcCommand As DbCommand = dbSmartAdminReadWrite.GetStoredProcCommand("pr_a_GetAuditObjectList")
        ' Declared as ReturnValue, so the return_value passed in does not reach the procedure.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' The caller's [error] is sent in, and the procedure may overwrite it.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' A 4000-character buffer is set for the returned message.
        sqlStoredProcCommand.Parameters("@error").Size = 4000
        ' A missing debug flag is sent as SQL NULL.
        If debug.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlStoredProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand)
            Else
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand, transaction)
            End If
            ' return_value is updated only when the procedure produced a non-NULL code.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' [error] is replaced only by a non-NULL result, so the caller's previous text
            ' otherwise survives.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error")) Then
                [error] = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' A standalone call closes its own open connection here; a transaction's connection is
            ' left to the caller.
            If transaction Is Nothing Then
                If sqlStoredProcCommand.Connection IsNot Nothing Then
                    If sqlStoredProcCommand.Connection.State = ConnectionState.Open Then
                        sqlStoredProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    #End Region

    #Region " pr_a_GetBlockedUsers "

    ''' <summary>
    ''' Default connection and no transaction. Two mode arguments are ByRef because the procedure
    ''' can send new values back in them.
    ''' </summary>
    Public Shared Function pr_a_GetBlockedUsers(ByRef return_value As Nullable(Of Int32) _
                    , p_orgelementid As Nullable(Of Int32) _
                    , ByRef p_MultiUserMode As Nullable(Of Int32) _
                    , ByRef p_fullblockmode As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetBlockedUsers(Nothing, return_value, p_orgelementid, p_MultiUserMode, p_fullblockmode, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string and no transaction. All ByRef arguments still receive the worker's
    ''' read-back.
    ''' </summary>
    Public Shared Function pr_a_GetBlockedUsers(ByRef return_value As Nullable(Of Int32) _
                    , p_orgelementid As Nullable(Of Int32) _
                    , ByRef p_MultiUserMode As Nullable(Of Int32) _
                    , ByRef p_fullblockmode As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Return pr_a_GetBlockedUsers(Nothing, return_value, p_orgelementid, p_MultiUserMode, p_fullblockmode, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Uses the caller's transaction and the configured default connection string.
    ''' </summary>
    Public Shared Function pr_a_GetBlockedUsers(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , p_orgelementid As Nullable(Of Int32) _
                    , ByRef p_MultiUserMode As Nullable(Of Int32) _
                    , ByRef p_fullblockmode As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetBlockedUsers(transaction, return_value, p_orgelementid, p_MultiUserMode, p_fullblockmode, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Worker that filters by an org element id and exchanges two mode values and an error text
    ''' with the procedure.
    ''' </summary>
    Public Shared Function pr_a_GetBlockedUsers(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , p_orgelementid As Nullable(Of Int32) _
                    , ByRef p_MultiUserMode As Nullable(Of Int32) _
                    , ByRef p_fullblockmode As Nullable(Of Int32) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Dim dbSmartAdminReadWrite As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbSmartAdminReadWrite = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlStoredProcCommand As DbCommand = dbSmartAdminReadWrite.GetStoredProcCommand("pr_a_GetBlockedUsers")
        ' Return-code slot; its incoming value is ignored, and it is read back after the run.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' An empty p_orgelementid becomes DBNull.Value, so the procedure sees @p_orgElementId =
        ' NULL.
        If p_orgelementid.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Both mode parameters are InputOutput: the caller's values go in as given, and the
        ' procedure's values replace them after execution when those are not NULL.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@p_MultiUserMode", DbType.Int32, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_MultiUserMode)
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@p_fullBlockMode", DbType.Int32, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_fullblockmode)
        ' The error text travels both ways, like the mode values.
        dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Bounds the returned message at 4000 characters.
        sqlStoredProcCommand.Parameters("@error").Size = 4000
        ' A missing debug flag is sent as SQL NULL.
        If debug.HasValue Then
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            dbSmartAdminReadWrite.AddParameter(sqlStoredProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlStoredProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand)
            Else
                results = dbSmartAdminReadWrite.ExecuteDataSet(sqlStoredProcCommand, transaction)
            End If
            ' Each output is read back on its own. A NULL in one leaves only that argument
            ' unchanged.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' For example, a caller passing 1 gets 0 back if the procedure sets @p_MultiUserMode
            ' to 0, and keeps 1 if it sets it to NULL.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@p_MultiUserMode")) Then
                p_MultiUserMode = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@p_MultiUserMode"), Nullable(Of Int32))
            End If
            ' The same rule applies to the full-block mode: it is replaced only by a non-NULL
            ' result.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@p_fullBlockMode")) Then
                p_fullblockmode = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@p_fullBlockMode"), Nullable(Of Int32))
            End If
            ' [error] is taken from @error only when the procedure left a non-NULL value.
            If Not IsDBNull(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error")) Then
                [error] = CType(dbSmartAdminReadWrite.GetParameterValue(sqlStoredProcCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection owned by this call is closed. A transaction's connection stays
            ' open for the caller's commit or rollback.
            If transaction Is Nothing Then
                If sqlStoredProcCommand.Connection IsNot Nothing Then
                    If sqlStoredProcCommand.Connection.State = ConnectionState.Open Then
                        sqlStoredProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    #End Region

    #Region " pr_a_GetDisconnectUserAuthentication "

    ''' <summary>
    ''' Forwards with no transaction and Nothing as the connection-string name. p_out_isauthenticate
    ''' and [error] are ByRef, so values the longer overload assigns flow back to this caller.
    ''' </summary>
    Public Shared Function pr_a_GetDisconnectUserAuthentication(ByRef return_value As Nullable(Of Int32) _
                    , p_loginname As String _
                    , p_password As String _
                    , p_checkonlyadminuser As Nullable(Of Boolean) _
                    , ByRef p_out_isauthenticate As Nullable(Of Boolean) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetDisconnectUserAuthentication(Nothing, return_value, p_loginname, p_password, p_checkonlyadminuser, p_out_isauthenticate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the given connection-string name, keeping the argument
    ''' order unchanged.
    ''' </summary>
    Public Shared Function pr_a_GetDisconnectUserAuthentication(ByRef return_value As Nullable(Of Int32) _
                    , p_loginname As String _
                    , p_password As String _
                    , p_checkonlyadminuser As Nullable(Of Boolean) _
                    , ByRef p_out_isauthenticate As Nullable(Of Boolean) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean) _
                    , ByVal connectionStringName As String) As DataSet

        Return pr_a_GetDisconnectUserAuthentication(Nothing, return_value, p_loginname, p_password, p_checkonlyadminuser, p_out_isauthenticate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Forwards within the caller's transaction, with Nothing as the connection-string name. The
    ''' login, password and admin-only flag pass through as given.
    ''' </summary>
    Public Shared Function pr_a_GetDisconnectUserAuthentication(ByVal transaction As DbTransaction _
                    , ByRef return_value As Nullable(Of Int32) _
                    , p_loginname As String _
                    , p_password As String _
                    , p_checkonlyadminuser As Nullable(Of Boolean) _
                    , ByRef p_out_isauthenticate As Nullable(Of Boolean) _
                    , ByRef [error] As String _
                    , debug As Nullable(Of Boolean)) As DataSet

        Return pr_a_GetDisconnectUserAuthentication(transaction, return_value, p_loginname, p_password, p_checkonlyadminuser, p_out_isauthenticate, [error], debug, Nothing)

    End Function

    #End Region

End Class
