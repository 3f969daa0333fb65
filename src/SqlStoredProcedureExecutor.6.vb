' Wraps six stored procedures, each behind a set of shared overloads that all pass their arguments
' on to one full overload taking a transaction and a connection string name. The full overload
' chooses a configured database and builds a stored-procedure command in which Nothing inputs
' become DBNull. It runs the command into a DataSet, either on its own connection or inside the
' caller's transaction, then copies the return value, any other output and the error text back
' through ByRef arguments. ConfigManager supplies the default connection name and the command
' timeout for every call. Without a transaction the method closes the command's connection itself;
' with one, the connection is left to the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Transaction overload: it passes Nothing as the connection string name, so the full overload
    ''' falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function Pr_cl_GetBranchesByLotNumber(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_clearinglotid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' return_value and [error] are forwarded ByRef, so whatever the full overload writes into
        ' them reaches this method's caller unchanged.
        Dim ds As DataSet = Pr_cl_GetBranchesByLotNumber(transaction, return_value, p_clearinglotid, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' 	This method uses the enterprise library to call the Pr_cl_GetBranchesByLotNumber stored procedure.
    ''' </summary>
    ''' <param name="return_value"> Database parameter with mode "ReturnValue". </param>
    ''' <param name="p_clearinglotid"> Database parameter with mode "Input". </param>
    ''' <param name="error"> Database parameter with mode "InputOutput". </param>
    ''' <param name="debug"> Database parameter with mode "Input". </param>
    ''' <param name="connectionStringName"> connection string name </param>
    ''' <returns> DataSet </returns>
    Public Shared Function Pr_cl_GetBranchesByLotNumber(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_clearinglotid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Every parameter and the execution below go through this Database object, so the
        ' connection chosen here decides where the procedure runs.
        Dim db As Database
        ' Nothing and "" both count as not given and select the configured default. Any other
        ' value must be a connection string name known to the configuration, or DatabaseFactory
        ' fails before a command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase([connectionStringName])
        End If

        ' GetStoredProcCommand sets CommandType to StoredProcedure, so parameters are bound by
        ' name, and each name added below has to match the procedure's declared parameter.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_cl_GetBranchesByLotNumber")
        ' For a ReturnValue parameter the value supplied is not sent to the server. return_value
        ' only fills the slot here; the real result is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing input is replaced by DBNull.Value so the procedure receives SQL NULL instead
        ' of a parameter with no value. For example, p_clearinglotid = Nothing runs with
        ' @p_ClearingLotId NULL, while 42 is sent as the integer 42.
        If p_clearinglotid Is Nothing Then
            db.AddParameter(dbCommand, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clearinglotid)
        End If
        ' Because the direction is InputOutput, the caller's current [error] text is sent in and
        ' comes back either unchanged or overwritten by the procedure. AnsiString makes it a
        ' non-Unicode string.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size to receive data; 4000 is the longest error text
        ' that can come back, and longer text is cut to that length.
        dbCommand.Parameters("@Error").Size = 4000

        ' Same Nothing-to-DBNull rule as the lot id: Nothing sends NULL, while True or False sends
        ' the bit value.
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' Everything from execution onward sits inside Try, so the Finally block below runs
        ' whether execution, reading outputs or a cast fails.
        Try
            ' The timeout comes from one shared setting, so changing ConfigManager.CommandTimeOut
            ' changes it for every procedure called through these methods.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' With no transaction, Enterprise Library supplies a connection for this call alone.
            ' With one, the command runs on the transaction's connection, so its work commits or
            ' rolls back with the rest of that transaction.
            If transaction Is Nothing Then
                ' ExecuteDataSet reads every result set into the DataSet before returning, which
                ' is why the output parameters read below already hold their final values.
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' An output is copied only when it is not DBNull; otherwise the ByRef argument keeps
            ' what the caller passed in. If execution throws, these assignments are never reached,
            ' so the ByRef arguments also keep their incoming values.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter is converted to Int32?. For example, a
                ' procedure ending in RETURN 1 leaves return_value = 1.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If

            ' Unless the procedure assigns @Error, the caller gets back the text it sent in, and a
            ' NULL result leaves [error] as it was. Stale text therefore survives a call when it
            ' is not cleared beforehand.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
            End If

            ' The DataSet is returned from inside Try, but the Finally block still runs before
            ' control reaches the caller.
            Return dataSetValue
        Catch ex As Exception
            ' Any failure reaches the caller as an exception. No ByRef output has been updated on
            ' this path, and the Finally block below still runs.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction needs
            ' its connection left open for later commands and for commit or rollback.
            If transaction Is Nothing Then
                ' These two checks keep the Finally block from failing when no connection was ever
                ' attached to the command or it is already closed.
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest form: no transaction and no connection string name, so the call runs on the default
    ''' configured connection, which the full overload opens and closes itself.
    ''' </summary>
    Public Shared Function Pr_cl_GetBranchesToMap(ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Nothing for the transaction selects the path in which the full overload closes the
        ' connection after the call.
        Dim ds As DataSet = Pr_cl_GetBranchesToMap(Nothing, return_value, p_cpccorgelementid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Named connection without a transaction; an empty or Nothing name still falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function Pr_cl_GetBranchesToMap(ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = Pr_cl_GetBranchesToMap(Nothing, return_value, p_cpccorgelementid, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Transaction form: the Database is still created from the default name, while execution uses
    ''' the transaction's own connection and leaves it open.
    ''' </summary>
    Public Shared Function Pr_cl_GetBranchesToMap(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_cl_GetBranchesToMap(transaction, return_value, p_cpccorgelementid, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' 	This method uses the enterprise library to call the Pr_cl_GetBranchesToMap stored procedure.
    ''' </summary>
    ''' <param name="return_value"> Database parameter with mode "ReturnValue". </param>
    ''' <param name="p_cpccorgelementid"> Database parameter with mode "Input". </param>
    ''' <param name="error"> Database parameter with mode "InputOutput". </param>
    ''' <param name="debug"> Database parameter with mode "Input". </param>
    ''' <param name="connectionStringName"> connection string name </param>
    ''' <returns> DataSet </returns>
    Public Shared Function Pr_cl_GetBranchesToMap(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Same connection choice as in Pr_cl_GetBranchesByLotNumber: Nothing or "" selects
        ' ConfigManager.ConnectionStringName.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase([connectionStringName])
        End If

        ' The procedure name is bound by this string alone, so it must match the stored procedure
        ' on the chosen database exactly.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_cl_GetBranchesToMap")
        ' Placeholder for the procedure's RETURN value; the incoming return_value is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing org element id is sent as SQL NULL; any other value is sent as that integer.
        If p_cpccorgelementid Is Nothing Then
            db.AddParameter(dbCommand, "@p_CpccOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_CpccOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cpccorgelementid)
        End If
        ' The caller's [error] is sent in as the starting value of @Error and may be replaced by
        ' the procedure.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size caps the returned error text at 4000 characters; the procedure cannot hand back
        ' more through this parameter.
        dbCommand.Parameters("@Error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' Execution and output reading share one Try so the Finally below handles the connection
        ' on success and on failure alike.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' No transaction means a connection that lasts only for this call; otherwise the
            ' command joins the caller's transaction.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value changes only when the procedure's result is not DBNull; otherwise the
            ' caller's value remains.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If

            ' A NULL @Error leaves the caller's [error] as it was before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
            End If

            Return dataSetValue
        Catch ex As Exception
            ' The exception goes on to the caller; the ByRef outputs above were not written on
            ' this path.
            Throw ex
        Finally
            ' Closing is skipped under a transaction because the caller still owns and needs that
            ' connection.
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
    ''' Default connection, no transaction; the full overload manages the connection's lifetime.
    ''' </summary>
    Public Shared Function Pr_cl_GetMappedBranches(ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_cl_GetMappedBranches(Nothing, return_value, p_cpccorgelementid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Named connection without a transaction; Nothing or "" means the configured default.
    ''' </summary>
    Public Shared Function Pr_cl_GetMappedBranches(ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = Pr_cl_GetMappedBranches(Nothing, return_value, p_cpccorgelementid, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Transaction form; the command runs on the transaction's connection, and that connection is
    ''' left open.
    ''' </summary>
    Public Shared Function Pr_cl_GetMappedBranches(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_cl_GetMappedBranches(transaction, return_value, p_cpccorgelementid, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' 	This method uses the enterprise library to call the Pr_cl_GetMappedBranches stored procedure.
    ''' </summary>
    ''' <param name="return_value"> Database parameter with mode "ReturnValue". </param>
    ''' <param name="p_cpccorgelementid"> Database parameter with mode "Input". </param>
    ''' <param name="error"> Database parameter with mode "InputOutput". </param>
    ''' <param name="debug"> Database parameter with mode "Input". </param>
    ''' <param name="connectionStringName"> connection string name </param>
    ''' <returns> DataSet </returns>
    Public Shared Function Pr_cl_GetMappedBranches(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_cpccorgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase([connectionStringName])
        End If

        ' Takes the same inputs as Pr_cl_GetBranchesToMap; only the procedure name on this line
        ' differs, so each parameter name must match this procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_cl_GetMappedBranches")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing becomes SQL NULL; any other id is sent as that integer.
        If p_cpccorgelementid Is Nothing Then
            db.AddParameter(dbCommand, "@p_CpccOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_CpccOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cpccorgelementid)
        End If
        ' InputOutput: the caller's text goes in as the starting value, and the procedure's value
        ' comes back after execution.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Error text coming back is limited to 4000 characters.
        dbCommand.Parameters("@Error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' Every step that can fail after the command is built sits inside this Try, so cleanup in
        ' Finally always runs.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' The transaction decides both which connection runs the command and who closes it
            ' afterwards.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet has consumed all results; a DBNull value
            ' leaves the ByRef argument untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
            End If

            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method opened is closed here.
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
    ''' Shortest form for Pr_g_GetHeadAcMap: default connection, no transaction.
    ''' </summary>
    Public Shared Function Pr_g_GetHeadAcMap(ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_g_GetHeadAcMap(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Named connection without a transaction; Nothing or "" still selects the default.
    ''' </summary>
    Public Shared Function Pr_g_GetHeadAcMap(ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = Pr_g_GetHeadAcMap(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Transaction form; the caller keeps ownership of the connection and must commit or roll back.
    ''' </summary>
    Public Shared Function Pr_g_GetHeadAcMap(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_g_GetHeadAcMap(transaction, return_value, p_orgelementid, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' 	This method uses the enterprise library to call the Pr_g_GetHeadAcMap stored procedure.
    ''' </summary>
    ''' <param name="return_value"> Database parameter with mode "ReturnValue". </param>
    ''' <param name="p_orgelementid"> Database parameter with mode "Input". </param>
    ''' <param name="error"> Database parameter with mode "InputOutput". </param>
    ''' <param name="debug"> Database parameter with mode "Input". </param>
    ''' <param name="connectionStringName"> connection string name </param>
    ''' <returns> DataSet </returns>
    Public Shared Function Pr_g_GetHeadAcMap(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase([connectionStringName])
        End If

        ' Binding is by name, so the parameter names below, including the lowercase "@error", must
        ' match this procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_g_GetHeadAcMap")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing org element id is sent as SQL NULL instead of a parameter with no value.
        If p_orgelementid Is Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        End If
        ' This procedure's error parameter is spelled "@error", and the Size setting and the
        ' GetParameterValue calls below use the same spelling, so a rename has to change all of
        ' them together.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Returned error text is cut to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' Execution and reading outputs both run inside Try, so any failure still reaches the
        ' Finally cleanup.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction, the connection lasts for this call only; with one, the
            ' command takes part in the caller's unit of work.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A DBNull return value leaves the caller's return_value as passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If

            ' Read with the same lowercase name used when the parameter was added.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given, because a transaction's
            ' connection must stay open until the caller ends it.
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
    ''' Shortest form for Pr_g_GetHeadMapByAccount: default connection, no transaction.
    ''' </summary>
    Public Shared Function Pr_g_GetHeadMapByAccount(ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_g_GetHeadMapByAccount(Nothing, return_value, p_accountid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Named connection without a transaction; Nothing or "" means the configured default.
    ''' </summary>
    Public Shared Function Pr_g_GetHeadMapByAccount(ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = Pr_g_GetHeadMapByAccount(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Transaction form; the command runs on the transaction's connection, which stays open
    ''' afterwards.
    ''' </summary>
    Public Shared Function Pr_g_GetHeadMapByAccount(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_g_GetHeadMapByAccount(transaction, return_value, p_accountid, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' 	This method uses the enterprise library to call the Pr_g_GetHeadMapByAccount stored procedure.
    ''' </summary>
    ''' <param name="return_value"> Database parameter with mode "ReturnValue". </param>
    ''' <param name="p_accountid"> Database parameter with mode "Input". </param>
    ''' <param name="error"> Database parameter with mode "InputOutput". </param>
    ''' <param name="debug"> Database parameter with mode "Input". </param>
    ''' <param name="connectionStringName"> connection string name </param>
    ''' <returns> DataSet </returns>
    Public Shared Function Pr_g_GetHeadMapByAccount(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase([connectionStringName])
        End If

        ' Parameter names below are bound by name, so "@p_AccountId" and "@error" must match this
        ' procedure's declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_g_GetHeadMapByAccount")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing account id becomes SQL NULL; any other value is sent as that integer.
        If p_accountid Is Nothing Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        ' The caller's [error] is sent in as the starting value and may be overwritten by the
        ' procedure.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' Failures after the command is built still pass through the Finally cleanup below.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value is updated only when the procedure's result is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If

            ' A NULL error output leaves the caller's [error] untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection is closed here only when this method supplied it.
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
    ''' Shortest form for Pr_g_SB_GetOSSFormulae: default connection, no transaction.
    ''' p_out_totalrowcount and [error] come back ByRef along with return_value.
    ''' </summary>
    Public Shared Function Pr_g_SB_GetOSSFormulae(ByRef return_value As Int32?, ByVal p_formulaname As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_g_SB_GetOSSFormulae(Nothing, return_value, p_formulaname, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Named connection without a transaction; an empty or Nothing name still selects the default.
    ''' </summary>
    Public Shared Function Pr_g_SB_GetOSSFormulae(ByRef return_value As Int32?, ByVal p_formulaname As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = Pr_g_SB_GetOSSFormulae(Nothing, return_value, p_formulaname, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Transaction form; the caller keeps the connection and its commit or rollback.
    ''' </summary>
    Public Shared Function Pr_g_SB_GetOSSFormulae(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_formulaname As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = Pr_g_SB_GetOSSFormulae(transaction, return_value, p_formulaname, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' 	This method uses the enterprise library to call the Pr_g_SB_GetOSSFormulae stored procedure.
    ''' </summary>
    ''' <param name="return_value"> Database parameter with mode "ReturnValue". </param>
    ''' <param name="p_formulaname"> Database parameter with mode "Input". </param>
    ''' <param name="p_rowcount"> Database parameter with mode "Input". </param>
    ''' <param name="p_out_totalrowcount"> Database parameter with mode "InputOutput". </param>
    ''' <param name="p_criteria"> Database parameter with mode "Input". </param>
    ''' <param name="error"> Database parameter with mode "InputOutput". </param>
    ''' <param name="debug"> Database parameter with mode "Input". </param>
    ''' <param name="connectionStringName"> connection string name </param>
    ''' <returns> DataSet </returns>
    Public Shared Function Pr_g_SB_GetOSSFormulae(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_formulaname As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase([connectionStringName])
        End If

        ' This procedure takes more parameters than the others shown here. All are bound by name,
        ' so each name below must match its declaration.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_g_SB_GetOSSFormulae")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing formula name is sent as SQL NULL; any other string, including "", is sent as
        ' given.
        If p_formulaname Is Nothing Then
            db.AddParameter(dbCommand, "@p_FormulaName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_FormulaName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_formulaname)
        End If
        ' An input string longer than 500 characters is cut to 500 before it reaches the
        ' procedure.
        dbCommand.Parameters("@p_FormulaName").Size = 500

        ' Nothing becomes SQL NULL; any other row count is sent as that integer.
        If p_rowcount Is Nothing Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        End If
        ' InputOutput: the caller's current p_out_totalrowcount is sent as the starting value, and
        ' the procedure's value is read back after execution.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        ' A Nothing criteria string is sent as SQL NULL.
        If p_criteria Is Nothing Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        End If
        ' Criteria text longer than 1000 characters is cut to 1000 before it is sent.
        dbCommand.Parameters("@p_criteria").Size = 1000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The procedure can return at most 4000 characters of error text.
        dbCommand.Parameters("@error").Size = 4000

        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' Reading all three outputs happens inside Try, so a failed cast still reaches the Finally
        ' cleanup.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' The transaction decides which connection runs the command and who closes it
            ' afterwards.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value is updated only when the procedure's result is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Int32?)
            End If

            ' If the procedure sets @p_out_totalRowCount to 250, the caller's variable becomes
            ' 250; if NULL comes back, the caller keeps the value it passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"), Int32?)
            End If

            ' A NULL error output leaves [error] as it was before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Under a caller's transaction the connection stays open; otherwise this method closes
            ' the connection it used.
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
