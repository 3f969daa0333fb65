' Runs named stored procedures through the Enterprise Library data block and returns each one's
' result sets as a DataSet, together with its integer return code and an error text. Each
' procedure has one full method that does the work: it picks a Database, builds the command, maps
' each Nullable argument to a value or DBNull, executes, then copies the output values back into
' the caller's ByRef variables. The shorter overloads forward to a fuller overload, supplying
' Nothing for the transaction, the connection string name, or both. Passing a transaction makes
' the call run inside it and leaves the connection open for the transaction's owner; without one,
' the method closes the connection when it finishes.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb

Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Runs pr_a_GetUserListWithLevel and returns every result set it yields. On return,
    ''' return_value and [error] hold whatever the procedure sent back, unless that came back as
    ''' DBNull; in that case each keeps the value the caller passed in.
    ''' </summary>
    Public Shared Function pr_a_GetUserListWithLevel(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_systemadministratorlevel As Nullable(Of Int32), p_criteria As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        ' A Nothing or empty name both fall back to the configured default, so "" behaves the same
        ' as Nothing.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is only built here; no connection is opened until one of the ExecuteDataSet
        ' calls runs.
        Dim cmd As System.Data.Common.DbCommand = db.[GetStoredProcCommand]("pr_a_GetUserListWithLevel")
        ' A ReturnValue parameter is filled by the server. The incoming return_value is attached
        ' to it but is not sent as input; it is replaced after execution, and only when the result
        ' is not DBNull.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value becomes DBNull so the procedure receives SQL NULL. For example,
        ' p_systemadministratorlevel = Nothing sends NULL, while 3 sends 3.
        If p_systemadministratorlevel.HasValue Then
            db.AddParameter(cmd, "@p_SystemAdministratorLevel", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_systemadministratorlevel)
        Else
            db.AddParameter(cmd, "@p_SystemAdministratorLevel", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only a Nothing string is turned into NULL; an empty string "" is sent as an empty value,
        ' not NULL.
        If Not (p_criteria Is Nothing) Then
            db.AddParameter(cmd, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(cmd, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Sets a fixed size of 1000 for the ANSI string parameter. The size is set after
        ' AddParameter because the command's Parameters collection can only be looked up by name
        ' once the parameter exists.
        cmd.Parameters("@p_Criteria").Size = 1000
        ' Because [error] is InputOutput, the caller's current text is sent in, and the
        ' procedure's text is read back after execution into a buffer sized at 4000 characters by
        ' the next line.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' Debug follows the same rule as the other inputs: Nothing is sent as SQL NULL, and True
        ' or False is sent as a bit.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only the timeout and the execution are inside the Try. The Finally block therefore
        ' covers every path that may have opened a connection, whether the call returns normally
        ' or throws.
        Try
            ' Reads the timeout from shared configuration on each call, so every procedure here
            ' uses the same limit in seconds.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' With no transaction, the Database object runs the command on a connection it gets by
            ' itself. With a transaction, the command joins that transaction's connection, so the
            ' work commits or rolls back together with the caller's other statements.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values can only be read after ExecuteDataSet has consumed all
            ' result sets, so these reads must stay after the execution. A DBNull check leaves the
            ' caller's variable untouched.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter unboxes directly into Nullable(Of Int32); a
                ' value of 0 is stored as 0, not treated as missing.
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' The parameter name here must match, character for character, the name used in
            ' AddParameter above, or the lookup will not find it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Closes the connection only when this method owns it, meaning no transaction was
            ' given. A transaction's connection must stay open so the caller can keep using it and
            ' commit or roll back.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' The simplest entry point: no transaction and the configured default connection. It forwards
    ''' to the full overload.
    ''' </summary>
    Public Shared Function pr_a_GetUserRghtIdAndUserID(ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), p_userrightswithrole As Nullable(Of Int32), p_userrightswithmenu As Nullable(Of Int32), p_roleid As Nullable(Of Int32), p_menuid As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetUserRghtIdAndUserID(Nothing, return_value, p_userid, p_userrightswithrole, p_userrightswithmenu, p_roleid, p_menuid, p_moduleid, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Lets the caller choose a named connection string while still running outside any
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_a_GetUserRghtIdAndUserID(ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), p_userrightswithrole As Nullable(Of Int32), p_userrightswithmenu As Nullable(Of Int32), p_roleid As Nullable(Of Int32), p_menuid As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_a_GetUserRghtIdAndUserID(Nothing, return_value, p_userid, p_userrightswithrole, p_userrightswithmenu, p_roleid, p_menuid, p_moduleid, [error], debug, connectionStringName)
        Return result
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. The transaction's
    ''' connection must belong to the same database that the default name resolves to.
    ''' </summary>
    Public Shared Function pr_a_GetUserRghtIdAndUserID(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), p_userrightswithrole As Nullable(Of Int32), p_userrightswithmenu As Nullable(Of Int32), p_roleid As Nullable(Of Int32), p_menuid As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetUserRghtIdAndUserID(transaction, return_value, p_userid, p_userrightswithrole, p_userrightswithmenu, p_roleid, p_menuid, p_moduleid, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Runs pr_a_GetUserRghtIdAndUserID with six optional integer filters. Each filter that is
    ''' Nothing is sent as SQL NULL, so the caller can give any mix of them, including none.
    ''' </summary>
    Public Shared Function pr_a_GetUserRghtIdAndUserID(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), p_userrightswithrole As Nullable(Of Int32), p_userrightswithmenu As Nullable(Of Int32), p_roleid As Nullable(Of Int32), p_menuid As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name is passed as a literal, and the parameter names added below must
        ' match the procedure's declared parameters.
        Dim cmd As System.Data.Common.DbCommand = db.[GetStoredProcCommand]("pr_a_GetUserRghtIdAndUserID")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each of the six filters follows the same pattern: HasValue sends the number, and no
        ' value sends DBNull. For example, p_roleid = 7 with everything else Nothing sends 7 and
        ' five NULLs.
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userrightswithrole.HasValue Then
            db.AddParameter(cmd, "@p_UserRightsWithRole", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userrightswithrole)
        Else
            db.AddParameter(cmd, "@p_UserRightsWithRole", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userrightswithmenu.HasValue Then
            db.AddParameter(cmd, "@p_UserRightsWithMenu", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userrightswithmenu)
        Else
            db.AddParameter(cmd, "@p_UserRightsWithMenu", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_roleid.HasValue Then
            db.AddParameter(cmd, "@p_RoleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_roleid)
        Else
            db.AddParameter(cmd, "@p_RoleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_menuid.HasValue Then
            db.AddParameter(cmd, "@p_MenuId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_menuid)
        Else
            db.AddParameter(cmd, "@p_MenuId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_moduleid.HasValue Then
            db.AddParameter(cmd, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(cmd, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure spells its error parameter "@Error"; the Size line and the read-back line
        ' below use that same spelling.
        db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size of 4000 caps how much error text the procedure can return through this
        ' parameter.
        cmd.Parameters("@Error").Size = 4000
        ' The debug parameter is also spelled "@Debug" here. Only its name differs from the other
        ' procedures; the NULL rule is the same.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' The branch on the transaction and the owner-only close in the Finally block work as
            ' a pair: when a transaction is given, neither one opens nor closes its connection.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A DBNull return code leaves return_value as the caller passed it, so callers should
            ' not read a stale value as the procedure's result.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' Read-back uses "@Error", matching the name given to AddParameter above.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@Error"))
            End If
            Return result
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The same ownership rule applies: the connection is closed here only when no
            ' transaction was supplied.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' No transaction and the default connection; this forwards to the full pr_a_GetloadMenus
    ''' overload.
    ''' </summary>
    Public Shared Function pr_a_GetloadMenus(ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetloadMenus(Nothing, return_value, p_moduleid, p_userid, [error], debug, Nothing)
        Return result
    End Function
    Public Shared Function pr_a_GetloadMenus(ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_a_GetloadMenus(Nothing, return_value, p_moduleid, p_userid, [error], debug, connectionStringName)
        Return result
    End Function
    Public Shared Function pr_a_GetloadMenus(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetloadMenus(transaction, return_value, p_moduleid, p_userid, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Runs pr_a_GetloadMenus with an optional module id and user id. Either or both may be
    ''' Nothing, and each missing one is sent as SQL NULL.
    ''' </summary>
    Public Shared Function pr_a_GetloadMenus(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Builds the command for pr_a_GetloadMenus. The parameters added below follow the same
        ' order and NULL mapping as the other wrappers.
        Dim cmd As System.Data.Common.DbCommand = db.[GetStoredProcCommand]("pr_a_GetloadMenus")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_moduleid.HasValue Then
            db.AddParameter(cmd, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(cmd, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Here the error parameter is "@error" in lower case, while debug is "@Debug". Each pair
        ' of AddParameter and lookup calls must keep its own spelling.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' pr_a_GetloadRoleDataset takes no filters, so only the return code, error and debug values
    ''' travel to the server.
    ''' </summary>
    Public Shared Function pr_a_GetloadRoleDataset(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetloadRoleDataset(Nothing, return_value, [error], debug, Nothing)
        Return result
    End Function
    Public Shared Function pr_a_GetloadRoleDataset(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_a_GetloadRoleDataset(Nothing, return_value, [error], debug, connectionStringName)
        Return result
    End Function
    Public Shared Function pr_a_GetloadRoleDataset(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetloadRoleDataset(transaction, return_value, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' The full overload for pr_a_GetloadRoleDataset: it chooses the database, builds the command
    ''' with the status parameters only, and runs it.
    ''' </summary>
    Public Shared Function pr_a_GetloadRoleDataset(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand = db.[GetStoredProcCommand]("pr_a_GetloadRoleDataset")
        ' Even with no inputs, the ReturnValue parameter comes first, as in every other procedure
        ' in this class.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The error text is the only InputOutput value. Whatever the caller passes in is also sent
        ' to the procedure.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
        Catch ex As System.Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' No transaction and the default connection; this forwards to the full pr_a_GetloadUser
    ''' overload.
    ''' </summary>
    Public Shared Function pr_a_GetloadUser(ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetloadUser(Nothing, return_value, p_moduleid, p_userid, [error], debug, Nothing)
        Return result
    End Function
    Public Shared Function pr_a_GetloadUser(ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_a_GetloadUser(Nothing, return_value, p_moduleid, p_userid, [error], debug, connectionStringName)
        Return result
    End Function
    Public Shared Function pr_a_GetloadUser(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_GetloadUser(transaction, return_value, p_moduleid, p_userid, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Runs pr_a_GetloadUser with optional module and user ids. Its parameter setup matches
    ''' pr_a_GetloadMenus, but it calls a different procedure.
    ''' </summary>
    Public Shared Function pr_a_GetloadUser(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_moduleid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the procedure name differs from the menu loader. The parameters that follow have
        ' the same names and order.
        Dim cmd As System.Data.Common.DbCommand = db.[GetStoredProcCommand]("pr_a_GetloadUser")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_moduleid.HasValue Then
            db.AddParameter(cmd, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(cmd, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A caller's [error] of Nothing is attached as the input value. On return, the variable is
        ' overwritten only if the procedure produced a non-DBNull error text.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The timeout is applied just before execution, inside the protected block, so the
        ' connection check in the Finally block still runs if execution fails.
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' As in the other wrappers, the return code is copied back only after the result sets
            ' have been fully read.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
        Catch ex As System.Exception
            Throw ex
        Finally
            ' When no transaction was supplied, this method closes the connection it caused to be
            ' opened. A caller-supplied transaction keeps its connection open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Forwards to the overload that takes a transaction and a connection string name, passing
    ''' Nothing for both, so the default connection is used outside any transaction.
    ''' </summary>
    Public Shared Function pr_a_RemoveResponsibilityRightsFromUserRights(ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_RemoveResponsibilityRightsFromUserRights(Nothing, return_value, p_userid, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Forwards with Nothing as the transaction and the caller's connection string name. A Nothing
    ''' or empty name still selects the default connection.
    ''' </summary>
    Public Shared Function pr_a_RemoveResponsibilityRightsFromUserRights(ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = pr_a_RemoveResponsibilityRightsFromUserRights(Nothing, return_value, p_userid, [error], debug, connectionStringName)
        Return result
    End Function
    ''' <summary>
    ''' Forwards the caller's transaction with Nothing as the connection string name, so the command
    ''' runs inside that transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_a_RemoveResponsibilityRightsFromUserRights(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = pr_a_RemoveResponsibilityRightsFromUserRights(transaction, return_value, p_userid, [error], debug, Nothing)
        Return result
    End Function
End Class
