' Runs a handful of stored procedures that return result sets, through the Enterprise Library data
' block. Each procedure has overloads that only fill in a missing transaction or connection string
' name with Nothing and pass everything on to the fullest overload. The fullest overload picks a
' database by configured name, binds its inputs (sending DBNull for any Nullable without a value),
' runs the command, and returns a DataSet. It also copies the procedure's return status and @error
' text back into the caller's ByRef arguments. Each call builds its own Database and command, so
' the only state the methods share is what they read from ConfigManager.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_GetManytoManyTransactionDetails"


    ''' <summary>
    ''' Full form of this call. A Nothing transaction lets the data block run the command on its own
    ''' connection. A live transaction makes the command run on that transaction's connection, which
    ''' stays open afterwards for the caller to commit or roll back. On success, return_value and
    ''' [error] are overwritten only when the procedure hands back a non-DBNull value. Otherwise
    ''' they keep whatever the caller passed in.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetManytoManyTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal batchid As Nullable(Of Int32), ByVal ismanytomany As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Built on every call and never cached, so two calls with different names can reach
        ' different databases.
        Dim database As Database

        ' Both Nothing and "" fall back to the configured default name. Any other text must name a
        ' connection string the data block can find, or CreateDatabase fails before any command is
        ' built.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name must match the server's name exactly. The command carries no
        ' connection yet; execution supplies one.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetManytoManyTransactionDetails")

        ' A ReturnValue parameter is written by the procedure's RETURN status, and the value
        ' passed in is not sent to the server. Reading it afterwards is how return_value gets its
        ' result.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input becomes either its value or DBNull. For example, batchid = 5 sends
        ' 5, while batchid = Nothing sends NULL for @batchId. The parameter is still declared, so
        ' it is never left out of the call.
        If batchid.HasValue Then database.AddParameter(command, "@batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, batchid) Else database.AddParameter(command, "@batchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If ismanytomany.HasValue Then database.AddParameter(command, "@isManytoMany", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ismanytomany) Else database.AddParameter(command, "@isManytoMany", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If transactiontype.HasValue Then database.AddParameter(command, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype) Else database.AddParameter(command, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        ' InputOutput means the caller's current [error] text goes in, and the procedure may
        ' replace it.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This must run after the AddParameter above, because indexing by "@error" needs the
        ' parameter to exist under that exact spelling. A variable-length output needs an explicit
        ' Size. At 4000, any longer message from the procedure comes back cut to 4000 characters.
        command.Parameters("@error").Size = 4000
        ' A debug value of Nothing sends NULL rather than omitting @debug, so the procedure sees
        ' the parameter either way.
        If debug.HasValue Then database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Try
            ' The timeout comes from ConfigManager on every call, so every procedure in this class
            ' shares one configured limit.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _ds As DataSet

            ' The choice of overload decides who owns the connection. Without a transaction, the
            ' data block opens and releases one itself. With a transaction, it reuses the
            ' transaction's connection.
            If transaction Is Nothing Then _ds = database.ExecuteDataSet(command) Else _ds = database.ExecuteDataSet(command, transaction)

            ' Output values are read only after ExecuteDataSet has finished, since that is when
            ' they become available. A DBNull status leaves return_value unchanged instead of
            ' setting it to Nothing.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            ' A NULL @error from the procedure leaves the caller's [error] untouched, so stale
            ' text passed in can survive a call.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then [error] = CType(database.GetParameterValue(command, "@error"), String)

            Return _ds
        Catch ex As Exception
            ' The exception reaches the caller only after the Finally block below has run.
            Throw ex
        Finally

            ' Closes the connection only in the no-transaction case; a transaction's connection
            ' must stay open for it to be committed or rolled back. The checks skip the close when
            ' the command has no connection or it is already shut, which is the normal state once
            ' the data block has released it.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()

                End If

            End If
        End Try

    End Function


#End Region

#Region "pr_x_GetMaxActivityUptoDate"


    ''' <summary>
    ''' Shortest form: no transaction, default connection string. Both missing values reach the full
    ''' overload as Nothing, so the command runs on its own connection.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetMaxActivityUptoDate(ByRef return_value As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal transactioncode As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetMaxActivityUptoDate(Nothing, return_value, accountheadid, transactioncode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the shortest form, but with a caller-chosen connection string name. An empty or
    ''' Nothing name still means the configured default.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetMaxActivityUptoDate(ByRef return_value As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal transactioncode As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetMaxActivityUptoDate(Nothing, return_value, accountheadid, transactioncode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string name. The caller
    ''' keeps owning and must finish the transaction.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetMaxActivityUptoDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal transactioncode As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetMaxActivityUptoDate(transaction, return_value, accountheadid, transactioncode, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetMaxActivityUptoDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal transactioncode As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetMaxActivityUptoDate")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' With accountheadid = Nothing and transactioncode = 3, the procedure receives
        ' @accountheadid = NULL and @transactionCode = 3.
        If accountheadid.HasValue Then database.AddParameter(command, "@accountheadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid) Else database.AddParameter(command, "@accountheadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        If transactioncode.HasValue Then database.AddParameter(command, "@transactionCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactioncode) Else database.AddParameter(command, "@transactionCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _ds As DataSet

            ' When a transaction is given, it must belong to the database chosen above, because
            ' the command runs on the transaction's connection.
            If transaction Is Nothing Then _ds = database.ExecuteDataSet(command) Else _ds = database.ExecuteDataSet(command, transaction)

            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then [error] = CType(database.GetParameterValue(command, "@error"), String)

            Return _ds
        Catch ex As Exception
            Throw ex
        Finally

            ' Same ownership rule as before: only a connection the data block opened without a
            ' transaction is closed here.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()

                End If

            End If
        End Try

    End Function


#End Region

#Region "pr_x_GetMaxClient"


    ''' <summary>
    ''' Convenience form with no transaction and the default connection string. The ByRef arguments
    ''' still receive the outputs from the full overload.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetMaxClient(ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetMaxClient(Nothing, return_value, p_agentid, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetMaxClient(ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetMaxClient(Nothing, return_value, p_agentid, [error], debug, connectionStringName)
    End Function

    Public Shared Overloads Function pr_x_GetMaxClient(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetMaxClient(transaction, return_value, p_agentid, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetMaxClient(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_agentid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetMaxClient")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A p_agentid of Nothing is sent as NULL, and the procedure decides what a missing agent
        ' means.
        If p_agentid.HasValue Then database.AddParameter(command, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid) Else database.AddParameter(command, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _ds As DataSet

            If transaction Is Nothing Then _ds = database.ExecuteDataSet(command) Else _ds = database.ExecuteDataSet(command, transaction)

            ' return_value changes only when the procedure produced a non-DBNull status.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then [error] = CType(database.GetParameterValue(command, "@error"), String)

            Return _ds
        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()

                End If

            End If
        End Try

    End Function


#End Region

#Region "pr_x_GetMultipleAccountInfo"


    ''' <summary>
    ''' Forwards with Nothing for both the transaction and the connection string name, so it runs
    ''' outside any transaction on the default database.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetMultipleAccountInfo(ByRef return_value As Nullable(Of Int32), ByVal p_clientid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetMultipleAccountInfo(Nothing, return_value, p_clientid, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetMultipleAccountInfo(ByRef return_value As Nullable(Of Int32), ByVal p_clientid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetMultipleAccountInfo(Nothing, return_value, p_clientid, p_orgelementid, [error], debug, connectionStringName)
    End Function

    Public Shared Overloads Function pr_x_GetMultipleAccountInfo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_clientid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetMultipleAccountInfo(transaction, return_value, p_clientid, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetMultipleAccountInfo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_clientid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetMultipleAccountInfo")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_clientid.HasValue Then database.AddParameter(command, "@p_clientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clientid) Else database.AddParameter(command, "@p_clientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        ' For example, p_clientid = 7 and p_orgelementid = Nothing send 7 and NULL.
        If p_orgelementid.HasValue Then database.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid) Else database.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _ds As DataSet

            ' Outside a transaction, each call gets its own connection. Several calls meant to
            ' succeed or fail together need the transaction overloads.
            If transaction Is Nothing Then _ds = database.ExecuteDataSet(command) Else _ds = database.ExecuteDataSet(command, transaction)

            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then [error] = CType(database.GetParameterValue(command, "@error"), String)

            Return _ds
        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()

                End If

            End If
        End Try

    End Function


#End Region

#Region "pr_x_GetObjectParameters"


    ''' <summary>
    ''' Takes no business inputs, only the status, error and debug parameters, so every call with
    ''' the same debug value sends the same arguments.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetObjectParameters(ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetObjectParameters(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetObjectParameters(ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetObjectParameters(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    Public Shared Overloads Function pr_x_GetObjectParameters(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetObjectParameters(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetObjectParameters(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetObjectParameters")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The capitalised "@Error" here must match the spelling used for the Size lookup and the
        ' read-back below. A mismatch in either place would fail at run time rather than at
        ' compile time.
        database.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@Error").Size = 4000
        If debug.HasValue Then database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _ds As DataSet

            If transaction Is Nothing Then _ds = database.ExecuteDataSet(command) Else _ds = database.ExecuteDataSet(command, transaction)

            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            ' Reads "@Error" back with the same capital spelling used when it was added.
            If Not IsDBNull(database.GetParameterValue(command, "@Error")) Then [error] = CType(database.GetParameterValue(command, "@Error"), String)

            Return _ds
        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()

                End If

            End If
        End Try

    End Function


#End Region

#Region "pr_x_GetOrgEleTypeId"


    ''' <summary>
    ''' Default-database, no-transaction form. A single organisation element id goes to the
    ''' procedure, which returns a DataSet.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetOrgEleTypeId(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetOrgEleTypeId(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetOrgEleTypeId(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetOrgEleTypeId(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function

    Public Shared Overloads Function pr_x_GetOrgEleTypeId(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetOrgEleTypeId(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Overloads Function pr_x_GetOrgEleTypeId(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetOrgEleTypeId")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A p_orgelementid of Nothing is sent as NULL and is not rejected on the client side.
        If p_orgelementid.HasValue Then database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid) Else database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) Else database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _ds As DataSet

            ' The DataSet holds whatever result sets the procedure emits. The tables are not
            ' checked here, so callers must handle an empty set.
            If transaction Is Nothing Then _ds = database.ExecuteDataSet(command) Else _ds = database.ExecuteDataSet(command, transaction)

            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then [error] = CType(database.GetParameterValue(command, "@error"), String)

            Return _ds
        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()

                End If

            End If
        End Try

    End Function


#End Region

#Region "pr_x_GetPLR"


    ''' <summary>
    ''' Unlike the other procedures, this one carries a ByRef return_query string alongside the
    ''' status and error text. The argument is passed on unchanged to the overload that takes a
    ''' transaction and a connection string name, and that overload determines what ends up in it.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetPLR(ByRef return_value As Nullable(Of Int32), ByRef return_query As [String], ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetPLR(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds a connection string name. An empty or Nothing name is forwarded as given, so the
    ''' default-name fallback is left to the overload it calls.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetPLR(ByRef return_value As Nullable(Of Int32), ByRef return_query As [String], ByRef [error] As [String], ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetPLR(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction, passing Nothing as the connection string name. The
    ''' transaction's connection stays under the caller's control.
    ''' </summary>
    Public Shared Overloads Function pr_x_GetPLR(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef return_query As [String], ByRef [error] As [String], ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetPLR(transaction, return_value, return_query, [error], debug, Nothing)
    End Function


#End Region

End Class
