' Wraps stored procedures on a SQL database so callers get each procedure's result sets as a
' DataSet and its output values through ByRef arguments. Each procedure has one full method that
' does the work; the shorter overloads only fill in Nothing for the transaction or the connection
' string name and call it. The full method picks a Database from the given connection string name
' or from ConfigManager.ConnectionStringName, then builds the command and adds its parameters. It
' runs the procedure inside the caller's transaction if one is given, copies the return and output
' values back, and closes any connection it opened itself.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_a_GetDisconnectUserAuthentication"

    ''' <summary>
    ''' Runs pr_a_GetDisconnectUserAuthentication and returns its result sets, writing the
    ''' procedure's return code, authentication flag and error text back into return_value,
    ''' p_out_isauthenticate and [error]. It is the only overload for this procedure, so callers
    ''' must pass transaction and connectionStringName explicitly, either as Nothing or as real
    ''' values. With a Nothing transaction it runs on its own connection; otherwise it runs inside
    ''' the caller's transaction and leaves that connection open.
    ''' </summary>
    Public Shared Function pr_a_GetDisconnectUserAuthentication(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_loginname As String, ByVal p_password As String, ByVal p_checkonlyadminuser As Boolean?, ByRef p_out_isauthenticate As Boolean?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Both Nothing and an empty string fall back to the configured default name, so passing ""
        ' behaves the same as passing Nothing; any other text must name a connection string the
        ' factory can resolve, or CreateDatabase fails before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name and every parameter name below must match the stored procedure's
        ' definition, because the command is sent as a stored procedure call with these names.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_a_GetDisconnectUserAuthentication")
        ' A ReturnValue parameter is filled by the server from the procedure's RETURN statement,
        ' so the value passed in here is not sent; the result is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Nothing from the caller is turned into DBNull.Value, so the procedure receives SQL NULL
        ' rather than an unset parameter; every nullable input below follows this same pattern.
        If (Not p_loginname Is Nothing) Then
            db.AddParameter(cmd, "@p_loginName", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_loginname)
        Else
            db.AddParameter(cmd, "@p_loginName", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after the parameter is added; an AnsiString input longer than 20
        ' characters is cut to 20 when sent, so a 25-character login name would reach the
        ' procedure as only its first 20 characters.
        cmd.Parameters("@p_loginName").Size = 20
        If (Not p_password Is Nothing) Then
            db.AddParameter(cmd, "@p_password", DbType.String, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_password)
        Else
            db.AddParameter(cmd, "@p_password", DbType.String, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        cmd.Parameters("@p_password").Size = 1000
        ' The Boolean? value is passed still boxed as a nullable, while a missing value is sent as
        ' SQL NULL.
        If (Not p_checkonlyadminuser Is Nothing) Then
            db.AddParameter(cmd, "@p_CheckOnlyAdminUser", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_checkonlyadminuser)
        Else
            db.AddParameter(cmd, "@p_CheckOnlyAdminUser", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the plain inputs above, this InputOutput parameter and @error take the caller's
        ' current value as is, with no Nothing-to-DBNull mapping, and their final values come back
        ' after the procedure runs.
        db.AddParameter(cmd, "@p_out_IsAuthenticate", DbType.Boolean, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_isauthenticate)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size to receive text; error text
        ' longer than 4000 characters comes back cut to 4000.
        cmd.Parameters("@error").Size = 4000
        If (Not [debug] Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager and is set on every call, so one setting
            ' governs how long each of these procedures may run.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, the Database opens its own connection for the call; with one,
            ' the command runs on the transaction's connection and takes part in its commit or
            ' rollback.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after execution has finished. A DBNull result leaves the
            ' ByRef argument holding whatever the caller passed in. For example, if return_value
            ' was 5 on entry and the procedure ends without a RETURN value, the caller still sees
            ' 5.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            ' The boxed output is cast straight to Boolean?, so a non-null value from the server
            ' becomes True or False for the caller.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@p_out_IsAuthenticate"))) Then
                p_out_isauthenticate = DirectCast(db.GetParameterValue(cmd, "@p_out_IsAuthenticate"), Boolean?)
            End If
            ' Error text is copied back only when the procedure set it; otherwise the caller's
            ' original [error] string is left unchanged.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return ds
        Catch e As Exception
            ' The exception goes back to the caller, and the Finally block still runs first, so a
            ' failed call does not leave its own connection open.
            Throw e
        Finally
            ' The connection is closed only when this method owns it, that is, when no transaction
            ' was passed and the connection is open. A connection belonging to a transaction must
            ' stay open so the caller can run further commands and then commit or roll back.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_a_GetFreeUsers"

    ''' <summary>
    ''' Convenience overload: no transaction and the default connection string name, by passing
    ''' Nothing to the full overload below.
    ''' </summary>
    Public Shared Function pr_a_GetFreeUsers(ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetFreeUsers(Nothing, return_value, p_orgelementid, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Same as above but with a chosen connection string name; Nothing or "" still selects the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_a_GetFreeUsers(ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_a_GetFreeUsers(Nothing, return_value, p_orgelementid, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string name; the
    ''' transaction's connection stays open afterwards.
    ''' </summary>
    Public Shared Function pr_a_GetFreeUsers(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetFreeUsers(transaction, return_value, p_orgelementid, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_a_GetFreeUsers filtered by an optional org element id and returns its result sets;
    ''' return_value and [error] are updated from the procedure's outputs when they are not NULL.
    ''' </summary>
    Public Shared Function pr_a_GetFreeUsers(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Same selection rule as every full overload here: an empty or Nothing name means the
        ' configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_a_GetFreeUsers")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' An unset p_orgelementid is sent as SQL NULL; how the procedure treats NULL is decided on
        ' the server side.
        If (Not p_orgelementid Is Nothing) Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] is InputOutput, so its current value goes in unchanged, Nothing included, and it
        ' is capped at 4000 characters on the way back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (Not [debug] Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction argument alone decides whether the Finally block below may close the
            ' connection.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when it is not DBNull, which keeps the caller's
            ' previous value otherwise.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' Same ownership rule as above: only a connection opened without a caller's
            ' transaction is closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_a_GetModuleWiseRoles"

    ''' <summary>
    ''' Default connection and no transaction; forwards to the full pr_a_GetModuleWiseRoles
    ''' overload.
    ''' </summary>
    Public Shared Function pr_a_GetModuleWiseRoles(ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetModuleWiseRoles(Nothing, return_value, p_moduleid, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Caller-chosen connection string name, no transaction.
    ''' </summary>
    Public Shared Function pr_a_GetModuleWiseRoles(ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_a_GetModuleWiseRoles(Nothing, return_value, p_moduleid, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Shared Function pr_a_GetModuleWiseRoles(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetModuleWiseRoles(transaction, return_value, p_moduleid, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_a_GetModuleWiseRoles for an optional module id and returns its result sets, copying
    ''' the return code and error text back through the ByRef arguments.
    ''' </summary>
    Public Shared Function pr_a_GetModuleWiseRoles(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_a_GetModuleWiseRoles")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A missing module id goes to the procedure as SQL NULL rather than being left out.
        If (Not p_moduleid Is Nothing) Then
            db.AddParameter(cmd, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(cmd, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (Not [debug] Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The command timeout is applied inside the Try so that a failure there still reaches
            ' the Finally block.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' return_value is overwritten only with a non-null return code from the server.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' Leaves a transaction's connection open for the caller and closes only a connection
            ' this method opened.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_a_GetModulesWiseRolesOnMenu"

    ''' <summary>
    ''' Default connection and no transaction; forwards to the full pr_a_GetModulesWiseRolesOnMenu
    ''' overload.
    ''' </summary>
    Public Shared Function pr_a_GetModulesWiseRolesOnMenu(ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByVal p_userid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetModulesWiseRolesOnMenu(Nothing, return_value, p_moduleid, p_userid, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Caller-chosen connection string name, no transaction.
    ''' </summary>
    Public Shared Function pr_a_GetModulesWiseRolesOnMenu(ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByVal p_userid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_a_GetModulesWiseRolesOnMenu(Nothing, return_value, p_moduleid, p_userid, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Shared Function pr_a_GetModulesWiseRolesOnMenu(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByVal p_userid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetModulesWiseRolesOnMenu(transaction, return_value, p_moduleid, p_userid, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_a_GetModulesWiseRolesOnMenu for an optional module id and user id, returning its
    ''' result sets and copying back the return code and error text.
    ''' </summary>
    Public Shared Function pr_a_GetModulesWiseRolesOnMenu(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_moduleid As Integer?, ByVal p_userid As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_a_GetModulesWiseRolesOnMenu")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Either id may be Nothing on its own; each is mapped to SQL NULL independently, so a call
        ' with a module id and no user id sends one value and one NULL.
        If (Not p_moduleid Is Nothing) Then
            db.AddParameter(cmd, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(cmd, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not p_userid Is Nothing) Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Error text travels both ways and is limited to 4000 characters.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (Not [debug] Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Outputs are read only after ExecuteDataSet returns; if execution throws, the ByRef
            ' arguments keep the caller's values.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' A connection that belongs to a transaction is never closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_a_GetUserList"

    ''' <summary>
    ''' Default connection and no transaction; forwards the org element id and the three level
    ''' values to the full pr_a_GetUserList overload.
    ''' </summary>
    Public Shared Function pr_a_GetUserList(ByRef return_value As Integer?, ByVal p_orgelemtid As Integer?, ByVal p_branchmanagerlevel As Integer?, ByVal p_administratorlevel As Integer?, ByVal p_systemadministratorlevel As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetUserList(Nothing, return_value, p_orgelemtid, p_branchmanagerlevel, p_administratorlevel, p_systemadministratorlevel, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Caller-chosen connection string name, no transaction.
    ''' </summary>
    Public Shared Function pr_a_GetUserList(ByRef return_value As Integer?, ByVal p_orgelemtid As Integer?, ByVal p_branchmanagerlevel As Integer?, ByVal p_administratorlevel As Integer?, ByVal p_systemadministratorlevel As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_a_GetUserList(Nothing, return_value, p_orgelemtid, p_branchmanagerlevel, p_administratorlevel, p_systemadministratorlevel, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Shared Function pr_a_GetUserList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_orgelemtid As Integer?, ByVal p_branchmanagerlevel As Integer?, ByVal p_administratorlevel As Integer?, ByVal p_systemadministratorlevel As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetUserList(transaction, return_value, p_orgelemtid, p_branchmanagerlevel, p_administratorlevel, p_systemadministratorlevel, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_a_GetUserList with an org element id and three level numbers, returning its result
    ''' sets and copying back the return code and error text.
    ''' </summary>
    Public Shared Function pr_a_GetUserList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_orgelemtid As Integer?, ByVal p_branchmanagerlevel As Integer?, ByVal p_administratorlevel As Integer?, ByVal p_systemadministratorlevel As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_a_GetUserList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Each of the four Integer? inputs is mapped to SQL NULL on its own when it is Nothing, so
        ' any mix of set and unset values reaches the procedure as given.
        If (Not p_orgelemtid Is Nothing) Then
            db.AddParameter(cmd, "@p_OrgelemtId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelemtid)
        Else
            db.AddParameter(cmd, "@p_OrgelemtId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not p_branchmanagerlevel Is Nothing) Then
            db.AddParameter(cmd, "@p_BranchManagerLevel", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_branchmanagerlevel)
        Else
            db.AddParameter(cmd, "@p_BranchManagerLevel", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not p_administratorlevel Is Nothing) Then
            db.AddParameter(cmd, "@p_AdministratorLevel", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_administratorlevel)
        Else
            db.AddParameter(cmd, "@p_AdministratorLevel", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not p_systemadministratorlevel Is Nothing) Then
            db.AddParameter(cmd, "@p_SystemAdministratorLevel", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_systemadministratorlevel)
        Else
            db.AddParameter(cmd, "@p_SystemAdministratorLevel", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' As in the other methods, [error] goes in as passed and is read back only if the
        ' procedure leaves it non-null.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (Not [debug] Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction decides both which connection runs the command and whether this
            ' method closes it.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when it is non-null, so a NULL result leaves the
            ' caller's prior value unchanged.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return ds
        Catch e As Exception
            Throw e
        Finally
            ' Only a connection this method opened itself is closed; a transaction's connection
            ' stays open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_a_GetUserListWithLevel"

    ''' <summary>
    ''' Default connection and no transaction: passes Nothing for both to the
    ''' pr_a_GetUserListWithLevel overload that takes a connection string name.
    ''' </summary>
    Public Shared Function pr_a_GetUserListWithLevel(ByRef return_value As Integer?, ByVal p_systemadministratorlevel As Integer?, ByVal p_criteria As String, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetUserListWithLevel(Nothing, return_value, p_systemadministratorlevel, p_criteria, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Caller-chosen connection string name and no transaction; the transaction argument is passed
    ''' as Nothing.
    ''' </summary>
    Public Shared Function pr_a_GetUserListWithLevel(ByRef return_value As Integer?, ByVal p_systemadministratorlevel As Integer?, ByVal p_criteria As String, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_a_GetUserListWithLevel(Nothing, return_value, p_systemadministratorlevel, p_criteria, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection string name, which is selected by passing
    ''' Nothing as the name.
    ''' </summary>
    Public Shared Function pr_a_GetUserListWithLevel(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Integer?, ByVal p_systemadministratorlevel As Integer?, ByVal p_criteria As String, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_a_GetUserListWithLevel(transaction, return_value, p_systemadministratorlevel, p_criteria, [error], [debug], Nothing)
    End Function

#End Region

End Class
