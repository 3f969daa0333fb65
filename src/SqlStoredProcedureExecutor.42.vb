' Runs a fixed set of menu and module stored procedures and returns each one's result sets as a
' DataSet. The shorter overloads fill in Nothing for the transaction and/or the connection name
' and forward to the full overload. The full overload picks a Database through DatabaseFactory,
' builds the command and adds its parameters: a return slot, nullable integer filters, an in/out
' @error text and a debug flag. It then executes inside the caller's transaction if one is given
' and copies the return status and error text back through ByRef arguments. It closes the
' connection only when no transaction was passed.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_a_getMenus"

    '''<summary>
    '''pr_a_getMenus
    '''</summary>
    Public Overloads Shared Function pr_a_getMenus(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByVal p_roleid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' GetStoredProcCommand makes this a stored-procedure call, so the parameters added below
        ' are bound to the procedure by name and each name must match the one the procedure
        ' declares.
        Const spName As String = "pr_a_getMenus"

        ' A Nothing or empty connection name falls back to ConfigManager.ConnectionStringName, so
        ' both Nothing and "" select the configured default, while any other text selects that
        ' named entry.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        ' A ReturnValue parameter is not sent to the server, so the incoming return_value is
        ' ignored here; the slot only receives the procedure's RETURN status after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Add in parameters for stored procedure
        If p_moduleid.HasValue Then ' 0 - parameter
            ' A supplied module id is passed as Int32 exactly as given, including zero or negative
            ' values; no range check happens on this side.
            db.AddParameter(command, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            ' DBNull.Value sends an explicit SQL NULL; a plain Nothing as the value would leave
            ' the parameter unsent and let the procedure's own default apply instead.
            db.AddParameter(command, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The role filter follows the same rule as the module filter: a missing value becomes SQL
        ' NULL, not zero.
        If p_roleid.HasValue Then ' 1 - parameter
            db.AddParameter(command, "@p_roleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_roleid)
        Else
            db.AddParameter(command, "@p_roleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The user filter is independent of the other two, so any combination of the three may be
        ' NULL.
        If p_userid.HasValue Then ' 2 - parameter
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error travels both ways: the caller's current text is sent in, and whatever the
        ' procedure leaves in it is copied back into [error] after execution.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) ' 3 - parameter
        ' Variable-length output parameters need an explicit Size, and 4000 caps how much error
        ' text the procedure can hand back.
        command.Parameters("@error").Size = 4000
        ' A missing debug flag goes through as SQL NULL rather than False, so the procedure
        ' decides what an unset flag means.
        If debug.HasValue Then ' 4 - parameter
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' The timeout comes from configuration and applies only to this command; it is set
            ' before execution so it covers the whole call.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' Without a transaction the Database supplies and manages the connection; with one,
            ' the command runs on the transaction's connection and becomes part of the caller's
            ' unit of work.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, which is when the provider fills them; a NULL status leaves return_value
            ' as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' A NULL @error leaves [error] holding the text the caller sent in, so callers cannot
            ' treat an unchanged value as proof the procedure cleared it.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            ' On any failure the exception reaches the caller and the copy-back steps above are
            ' skipped, so both ByRef outputs keep their incoming values.
            Throw ex
        Finally
            ' With a transaction the connection belongs to whoever owns that transaction and must
            ' stay open for its commit or rollback, so closing is skipped.
            If transaction Is Nothing Then
                ' The null and state checks make this cleanup harmless when no connection was ever
                ' assigned or it is already closed.
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_a_getMenusList"

    '''<summary>
    '''pr_a_getMenusList
    '''</summary>
    Public Shared Function pr_a_getMenusList(ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs on its own on the default connection: no transaction and no connection name are
        ' forwarded.
        Return pr_a_getMenusList(Nothing, return_value, p_moduleid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getMenusList
    '''</summary>
    Public Shared Function pr_a_getMenusList(ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection entry without a transaction; an empty name still falls back to
        ' the default.
        Return pr_a_getMenusList(Nothing, return_value, p_moduleid, [error], debug, connectionStringName)
    End Function

    '''<summary>
    '''pr_a_getMenusList
    '''</summary>
    Public Shared Function pr_a_getMenusList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction and leaves the connection name to the default.
        Return pr_a_getMenusList(transaction, return_value, p_moduleid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getMenusList
    '''</summary>
    Public Shared Function pr_a_getMenusList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The procedure takes one nullable module filter plus the shared @error and debug
        ' parameters, after the return slot.
        Const spName As String = "pr_a_getMenusList"

        ' The same fallback rule applies: Nothing or "" selects
        ' ConfigManager.ConnectionStringName.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        ' The incoming return_value is not sent; only the status the procedure returns is copied
        ' back later.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Add in parameters for stored procedure
        If p_moduleid.HasValue Then ' 0 - parameter
            ' This module parameter is spelled @p_ModuleId, unlike @p_moduleId in pr_a_getMenus;
            ' each spelling is the one bound to its own procedure's declaration.
            db.AddParameter(command, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            ' No module id means an explicit SQL NULL is sent for the filter.
            db.AddParameter(command, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text goes in and comes back through the same parameter.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) ' 1 - parameter
        ' The size must be set before execution; without it the provider cannot size the returned
        ' text.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then ' 2 - parameter
            ' This procedure's flag is named @debug in lower case, matching its declaration rather
            ' than the @Debug used by pr_a_getMenus.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' The transaction decides both which connection runs the command and whether the
            ' cleanup below may close it.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' The status is copied only when it is not NULL; otherwise the caller's value stays in
            ' place.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' After a successful call [error] holds the procedure's text if it set one, else the
            ' caller's original text.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection used outside a transaction is closed here; a transaction's
            ' connection stays with its owner.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_a_getMenusRoleOnMenu"

    '''<summary>
    '''pr_a_getMenusRoleOnMenu
    '''</summary>
    Public Shared Function pr_a_getMenusRoleOnMenu(ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByVal p_roleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' No transaction and the default connection, for a standalone call.
        Return pr_a_getMenusRoleOnMenu(Nothing, return_value, p_moduleid, p_roleid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getMenusRoleOnMenu
    '''</summary>
    Public Shared Function pr_a_getMenusRoleOnMenu(ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByVal p_roleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named connection, no transaction.
        Return pr_a_getMenusRoleOnMenu(Nothing, return_value, p_moduleid, p_roleid, [error], debug, connectionStringName)
    End Function

    '''<summary>
    '''pr_a_getMenusRoleOnMenu
    '''</summary>
    Public Shared Function pr_a_getMenusRoleOnMenu(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByVal p_roleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Inside the caller's transaction, with the default connection name.
        Return pr_a_getMenusRoleOnMenu(transaction, return_value, p_moduleid, p_roleid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getMenusRoleOnMenu
    '''</summary>
    Public Shared Function pr_a_getMenusRoleOnMenu(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByVal p_roleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Two independent nullable filters, module and role, are sent in addition to @error and
        ' @debug.
        Const spName As String = "pr_a_getMenusRoleOnMenu"

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        ' Return slot only; its incoming value never reaches the server.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Add in parameters for stored procedure
        If p_moduleid.HasValue Then ' 0 - parameter
            ' A present module id is sent as Int32 under @p_ModuleId.
            db.AddParameter(command, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(command, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_roleid.HasValue Then ' 1 - parameter
            ' The role filter is sent as @p_RoleId and becomes SQL NULL when missing, so a missing
            ' role and a missing module can be combined freely.
            db.AddParameter(command, "@p_RoleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_roleid)
        Else
            db.AddParameter(command, "@p_RoleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same in/out error text as the other procedures, capped at 4000 characters on the way
        ' back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) ' 2 - parameter
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then ' 3 - parameter
            ' A missing debug flag is sent as SQL NULL.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' Runs standalone or on the caller's transaction; the DataSet holds every result set
            ' the procedure produced either way.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' Read after all result sets are filled; a NULL status keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_a_getModuleLevel"

    '''<summary>
    '''pr_a_getModuleLevel
    '''</summary>
    Public Shared Function pr_a_getModuleLevel(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone call on the default connection.
        Return pr_a_getModuleLevel(Nothing, return_value, p_userid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModuleLevel
    '''</summary>
    Public Shared Function pr_a_getModuleLevel(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Standalone call on a named connection.
        Return pr_a_getModuleLevel(Nothing, return_value, p_userid, [error], debug, connectionStringName)
    End Function

    '''<summary>
    '''pr_a_getModuleLevel
    '''</summary>
    Public Shared Function pr_a_getModuleLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Call inside the caller's transaction on the default connection name.
        Return pr_a_getModuleLevel(transaction, return_value, p_userid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModuleLevel
    '''</summary>
    Public Shared Function pr_a_getModuleLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The procedure is filtered by user only, plus the shared @error and @Debug parameters.
        Const spName As String = "pr_a_getModuleLevel"

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Add in parameters for stored procedure
        If p_userid.HasValue Then ' 0 - parameter
            ' A supplied user id is sent unchanged as Int32.
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            ' A missing user id becomes an explicit SQL NULL rather than leaving the parameter
            ' out.
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text goes in and comes back through the same parameter, with a 4000-character
        ' cap.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) ' 1 - parameter
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then ' 2 - parameter
            ' This procedure's flag is spelled @Debug, matching the spelling used by
            ' pr_a_getMenus.
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' Without a transaction the Database provides the connection; with one, the caller's
            ' connection and transaction are used.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' The status is copied back only when the procedure set one.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped under a transaction so the caller can still commit or roll back.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_a_getModuleList"

    '''<summary>
    '''pr_a_getModuleList
    '''</summary>
    Public Shared Function pr_a_getModuleList(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' No transaction, default connection; user and module filters are forwarded in that order.
        Return pr_a_getModuleList(Nothing, return_value, p_userid, p_moduleid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModuleList
    '''</summary>
    Public Shared Function pr_a_getModuleList(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named connection, no transaction.
        Return pr_a_getModuleList(Nothing, return_value, p_userid, p_moduleid, [error], debug, connectionStringName)
    End Function

    '''<summary>
    '''pr_a_getModuleList
    '''</summary>
    Public Shared Function pr_a_getModuleList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Caller's transaction, default connection name.
        Return pr_a_getModuleList(transaction, return_value, p_userid, p_moduleid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModuleList
    '''</summary>
    Public Shared Function pr_a_getModuleList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_moduleid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The procedure takes the user id first and the module id second, the reverse of the order
        ' in pr_a_getMenus; binding is by name, so the order only has to match this method's own
        ' argument list.
        Const spName As String = "pr_a_getModuleList"

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Add in parameters for stored procedure
        If p_userid.HasValue Then ' 0 - parameter
            ' A missing user id is sent as SQL NULL.
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_moduleid.HasValue Then ' 1 - parameter
            ' A missing module id is sent as SQL NULL, independently of the user id.
            db.AddParameter(command, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(command, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Error text is sent in and read back after execution, capped at 4000 characters.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) ' 2 - parameter
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then ' 3 - parameter
            ' The flag is spelled @Debug for this procedure.
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' The transaction, if any, decides the connection the command runs on.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' Outputs are read only after the DataSet has been filled, when the provider has
            ' populated them.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection used without a transaction is closed.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_a_getModuleNotLevel"

    '''<summary>
    '''pr_a_getModuleNotLevel
    '''</summary>
    Public Shared Function pr_a_getModuleNotLevel(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_sessionuserid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone call on the default connection; both user ids are forwarded unchanged.
        Return pr_a_getModuleNotLevel(Nothing, return_value, p_userid, p_sessionuserid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModuleNotLevel
    '''</summary>
    Public Shared Function pr_a_getModuleNotLevel(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_sessionuserid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named connection, no transaction.
        Return pr_a_getModuleNotLevel(Nothing, return_value, p_userid, p_sessionuserid, [error], debug, connectionStringName)
    End Function

    '''<summary>
    '''pr_a_getModuleNotLevel
    '''</summary>
    Public Shared Function pr_a_getModuleNotLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_sessionuserid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Caller's transaction, default connection name.
        Return pr_a_getModuleNotLevel(transaction, return_value, p_userid, p_sessionuserid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModuleNotLevel
    '''</summary>
    Public Shared Function pr_a_getModuleNotLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_sessionuserid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The procedure receives two separate user ids, @p_userId and @p_sessionUserId, each
        ' nullable on its own.
        Const spName As String = "pr_a_getModuleNotLevel"

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Add in parameters for stored procedure
        If p_userid.HasValue Then ' 0 - parameter
            ' The first user id is sent as given, or as SQL NULL when missing.
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_sessionuserid.HasValue Then ' 1 - parameter
            ' The session user id is handled independently, so one id can be NULL while the other
            ' is set.
            db.AddParameter(command, "@p_sessionUserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_sessionuserid)
        Else
            db.AddParameter(command, "@p_sessionUserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Error text is sent in and returned through the same parameter, capped at 4000
        ' characters.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) ' 2 - parameter
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then ' 3 - parameter
            ' The flag is spelled @Debug here.
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' Runs standalone or inside the caller's transaction.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' A NULL status leaves the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open for the transaction's owner when a transaction was
            ' passed.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "pr_a_getModules"

    '''<summary>
    '''pr_a_getModules
    '''</summary>
    Public Shared Function pr_a_getModules(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs pr_a_getModules for one user and returns all its result sets.
        Const spName As String = "pr_a_getModules"

        ' Nothing or "" falls back to the configured default connection name, the same as in the
        ' other procedures.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
        Dim command As DbCommand = db.GetStoredProcCommand(spName)

        ' The incoming return_value is ignored; only the returned status matters.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The only filter is the user id, sent as SQL NULL when missing.
        If p_userid.HasValue Then
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure's in/out error parameter carries the same 4000-character cap on returned
        ' text.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' The flag is spelled @debug in lower case for this procedure.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet

            ' Without a transaction the Database supplies the connection; with one, the command
            ' joins the caller's work.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(command)
            Else
                returnValue = db.ExecuteDataSet(command, transaction)
            End If
            ' Outputs are copied back only after every result set has been read, and only when
            ' they are not NULL.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped under a transaction, so the caller keeps control of the
            ' connection.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    '''<summary>
    '''pr_a_getModules
    '''</summary>
    Public Shared Function pr_a_getModules(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards to the full overload above with no transaction and the default connection.
        Return pr_a_getModules(Nothing, return_value, p_userid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''pr_a_getModules
    '''</summary>
    Public Shared Function pr_a_getModules(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with a named connection and no transaction.
        Return pr_a_getModules(Nothing, return_value, p_userid, [error], debug, connectionStringName)
    End Function

    '''<summary>
    '''pr_a_getModules
    '''</summary>
    Public Shared Function pr_a_getModules(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards inside the caller's transaction with the default connection name.
        Return pr_a_getModules(transaction, return_value, p_userid, [error], debug, Nothing)
    End Function

#End Region

End Class
