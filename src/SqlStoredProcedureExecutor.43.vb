' Calls six stored procedures through the Enterprise Library data block and returns each one's
' result sets as a DataSet. Every procedure has a group of shorter overloads that forward to one
' full overload, passing Nothing for whichever of the transaction and connection string name they
' omit. The full overload picks the Database and builds the command. It maps every Nullable input
' to its value or DBNull, then runs the command inside the caller's transaction when one is given.
' Afterwards it copies the procedure's return status and the @error text back through the ByRef
' arguments, and it closes the connection only on the non-transactional path.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Runs outside any transaction on the named connection. There is no overload that omits both
    ''' the transaction and the connection string name, so callers wanting the configured default
    ''' pass Nothing or an empty string here.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityMenusList(ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_responsibilityid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_a_getResponsibilityMenusList(Nothing, return_value, p_moduleid, p_responsibilityid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. Passing Nothing as the connection string name makes
    ''' the full overload fall back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityMenusList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_responsibilityid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getResponsibilityMenusList(transaction, return_value, p_moduleid, p_responsibilityid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for the menus-list procedure, and the one the shorter overloads end in. A null
    ''' transaction means an independent call whose connection is closed in the Finally block. A
    ''' non-null transaction means the command joins it and the connection is left to the
    ''' transaction's owner. return_value and [error] are written back only when the procedure
    ''' yields non-null values, so on a NULL result they keep whatever the caller passed in.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityMenusList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_responsibilityid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' IsNullOrEmpty treats both Nothing and "" as "use the default". For example, the
        ' transaction-only overload forwards Nothing and always lands on the configured connection
        ' name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name itself. Parameters are added below by name, so
        ' each name must match one the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getResponsibilityMenusList")
        ' A ReturnValue-direction parameter receives the procedure's integer return status after
        ' execution. The value passed in here is only the initial parameter value, and the method
        ' reads the status back after the call.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty Nullable boxes to Nothing, and a parameter whose value is Nothing is treated by
        ' ADO.NET as not supplied. Sending DBNull.Value explicitly passes SQL NULL instead.
        ' Example: p_moduleid = Nothing gives @p_ModuleId = NULL, while p_moduleid = 5 gives
        ' @p_ModuleId = 5.
        If p_moduleid.HasValue Then
            db.AddParameter(dbCommand, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_responsibilityid.HasValue Then
            db.AddParameter(dbCommand, "@p_ResponsibilityId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_responsibilityid)
        Else
            db.AddParameter(dbCommand, "@p_ResponsibilityId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current string goes in and the procedure can
        ' overwrite it. A Nothing [error] boxes to Nothing, which is the unsupplied-parameter case
        ' rather than SQL NULL.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size so the provider can hold the
        ' value coming back. 4000 is the most @error text this method can return to the caller.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag follows the same Nullable-to-DBNull mapping as the other inputs, so an
        ' empty debug arrives at the procedure as NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager on every call and must be set before execution
            ' to take effect. No overload lets a caller pass a different value.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With a transaction, ExecuteDataSet runs the command on the transaction's connection
            ' so the read sees that transaction's uncommitted work. Without one, the Database
            ' manages the connection itself.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has filled the DataSet.
            ' A DBNull status is skipped, leaving return_value as the caller passed it rather than
            ' failing the conversion to Nullable(Of Int32).
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' If the procedure leaves @error as NULL, [error] keeps its incoming value. A caller
            ' that passed a stale message therefore still sees it even on success.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The DataSet holds one table per result set the procedure returned. The Finally block
            ' still runs before control reaches the caller.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is limited to the non-transactional path, because closing a connection that
            ' belongs to the caller's transaction would break that transaction. The Nothing and
            ' Open checks make this a no-op when the connection was never opened or is already
            ' closed.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form: no transaction and the default connection name, both forwarded as Nothing.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityUser(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getResponsibilityUser(Nothing, return_value, p_userid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Independent call on an explicitly named connection. An empty name behaves the same as the
    ''' overload without one.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityUser(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_a_getResponsibilityUser(Nothing, return_value, p_userid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default connection name. The connection stays open
    ''' afterwards for the caller to commit or roll back.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityUser(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getResponsibilityUser(transaction, return_value, p_userid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for the user-responsibility procedure, with the same flow as the menus-list
    ''' one but with a single user id input. Both return_value and [error] are updated only when the
    ''' procedure returns non-null values.
    ''' </summary>
    Public Shared Function pr_a_getResponsibilityUser(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameters are @RETURN_VALUE, @p_UserId, @error and @Debug. A missing user id is
        ' sent as SQL NULL, and the procedure decides what that means.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getResponsibilityUser")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' The flag is sent under the name @Debug here, while the menus-list and menu-populate
            ' methods use @debug. Each name is passed exactly as written to match its own
            ' procedure.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Same read-back rule as the other methods: return status first, then @error. Each is
            ' taken only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released only when this method owned it, that is, when no
            ' transaction was supplied.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Date-range query on the default connection outside any transaction. Either date may be
    ''' Nothing, which reaches the procedure as NULL.
    ''' </summary>
    Public Shared Function pr_a_getRightsAssignRevoke(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRightsAssignRevoke(Nothing, return_value, p_userid, p_fromdate, p_todate, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_getRightsAssignRevoke(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_a_getRightsAssignRevoke(Nothing, return_value, p_userid, p_fromdate, p_todate, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_a_getRightsAssignRevoke(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRightsAssignRevoke(transaction, return_value, p_userid, p_fromdate, p_todate, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_getRightsAssignRevoke(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameters are added in this order: return value, user id, from date, to date,
        ' error, debug.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getRightsAssignRevoke")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Dates are typed DbType.DateTime. Example: p_fromdate = Nothing with p_todate set sends
        ' @p_fromDate = NULL and @p_toDate = that value, leaving the open end to the procedure.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Nothing in this method checks that the from date precedes the to date. Both values are
        ' passed through as given.
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Role query by user and module on the default connection. It forwards Nothing for both the
    ''' transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_a_getRoleDataSetNotLevel(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRoleDataSetNotLevel(Nothing, return_value, p_userid, p_moduleid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_getRoleDataSetNotLevel(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_a_getRoleDataSetNotLevel(Nothing, return_value, p_userid, p_moduleid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_a_getRoleDataSetNotLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRoleDataSetNotLevel(transaction, return_value, p_userid, p_moduleid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for the role-dataset procedure, taking a user id and a module id. Each is sent
    ''' as SQL NULL when empty. Execution, read-back and connection closing follow the same pattern
    ''' as the other full overloads.
    ''' </summary>
    Public Shared Function pr_a_getRoleDataSetNotLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the parameter list distinguishes this command from the others: @p_userId and
        ' @p_moduleId alongside the shared return, error and debug parameters.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getRoleDataSetNotLevel")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_moduleid.HasValue Then
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Role list with no filter arguments, run outside a transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_a_getRoleList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRoleList(Nothing, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_getRoleList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_a_getRoleList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_a_getRoleList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRoleList(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_getRoleList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' With no inputs to map, the command carries just the return, error and debug parameters.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getRoleList")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Even with no other inputs, @error is still InputOutput, so the caller's [error] string
        ' is sent in and may be replaced.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Menu query by module and role on the default connection outside any transaction.
    ''' </summary>
    Public Shared Function pr_a_getRoleOnMenuPopulateMenus(ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_roleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRoleOnMenuPopulateMenus(Nothing, return_value, p_moduleid, p_roleid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_a_getRoleOnMenuPopulateMenus(ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_roleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_a_getRoleOnMenuPopulateMenus(Nothing, return_value, p_moduleid, p_roleid, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_a_getRoleOnMenuPopulateMenus(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_roleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getRoleOnMenuPopulateMenus(transaction, return_value, p_moduleid, p_roleid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for the menu-populate procedure, taking a module id and a role id. Each is
    ''' sent as SQL NULL when empty. It shares the read-back and closing rules of the other full
    ''' overloads.
    ''' </summary>
    Public Shared Function pr_a_getRoleOnMenuPopulateMenus(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_moduleid As Nullable(Of Int32), ByVal p_roleid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameters are @RETURN_VALUE, @p_moduleId, @p_roleId, @error and @debug, in that
        ' order.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getRoleOnMenuPopulateMenus")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_moduleid.HasValue Then
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_roleid.HasValue Then
            db.AddParameter(dbCommand, "@p_roleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_roleid)
        Else
            db.AddParameter(dbCommand, "@p_roleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' The flag is sent under the lowercase name @debug, matching the menus-list method and
            ' differing from the @Debug used by the user, rights, role-dataset and role-list
            ' methods.
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' When the call throws, the Catch rethrows before this point is reached, so
            ' return_value and [error] keep the caller's values.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs after either the return or the rethrow. On the transactional path the
            ' connection is deliberately left open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

End Class
