' Wraps database stored procedures as shared functions. Each one returns the procedure's result
' sets as a DataSet and hands the procedure's return code and error message back through ByRef
' arguments. Each procedure can have several overloads: the shorter ones fill a missing
' transaction or connection string name with Nothing and forward to the six-argument form, which
' does the work. That full form picks a Database from the given connection string name or the
' configured default, and adds @RETURN_VALUE, any business inputs, @error and @Debug. It then runs
' the command inside or outside the given transaction and copies non-null output values back to
' the caller. The Finally block closes the command's connection only when no transaction was
' supplied, so a caller's transaction keeps its connection open across several calls.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function Pr_h_GetLeaveTypeList(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim sqlDatabase As Database
        ' String.IsNullOrEmpty treats both Nothing and "" as not given, so a caller passing ""
        ' gets ConfigManager.ConnectionStringName rather than a lookup of an empty name.
        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name alone; GetStoredProcCommand marks the command as
        ' a stored procedure call, so the parameters added below are passed to it rather than
        ' built into SQL text.
        Dim command As DbCommand = sqlDatabase.GetStoredProcCommand("Pr_h_GetLeaveTypeList")

        ' ADO.NET ignores the incoming value of a ReturnValue parameter, so whatever return_value
        ' holds on entry has no effect on the call; it is only overwritten afterwards if the
        ' procedure produced a non-null code.
        sqlDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @error is InputOutput, so whatever the caller holds in [error] is sent to the procedure,
        ' and the procedure's final value comes back through the same parameter.
        sqlDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The size is set afterwards by looking the parameter up by name, since the AddParameter
        ' call above passes no size. 4000 fixes how many characters of message can come back,
        ' whatever the length of the string the caller sent in.
        command.Parameters("@error").Size = 4000
        ' A Boolean? without a value is sent as DBNull.Value, an explicit SQL NULL, so the
        ' procedure sees NULL for @Debug; with a value, True or False is passed through unchanged.
        If debug.HasValue Then
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from ConfigManager.CommandTimeOut on every call, so changing
            ' that one setting changes the limit for every procedure in this class.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            ' With no transaction, the Database opens and manages its own connection. With one,
            ' the command runs on that transaction's connection, and the caller still owns the
            ' transaction and must commit or roll it back.
            If transaction Is Nothing Then
                retVal = sqlDatabase.ExecuteDataSet(command)
            Else
                retVal = sqlDatabase.ExecuteDataSet(command, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet returns, because return and output
            ' parameters are filled in once the results have been fully read. A NULL return code
            ' leaves return_value holding whatever the caller passed in.
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter unboxes straight into Integer?. For example,
                ' a procedure ending in RETURN 0 sets return_value to 0.
                return_value = CType(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If
            ' Same rule for @error: if the procedure leaves it NULL, [error] keeps its incoming
            ' value. A caller who passed "old message" still sees "old message" afterwards and
            ' cannot tell from [error] alone whether the procedure wrote it.
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(sqlDatabase.GetParameterValue(command, "@error"), String)
            End If


            ' The Return sits inside Try, yet the Finally block still runs before the caller gets
            ' the DataSet. The DataSet is already filled, so closing the connection first does not
            ' affect its contents.
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup is skipped when a transaction was supplied, because that connection belongs
            ' to the caller's transaction. Without a transaction, any connection still open on the
            ' command is closed whether the call succeeded or threw.
            If transaction Is Nothing Then
                ' The Nothing and State checks make cleanup a no-op when the command holds no
                ' connection or the connection is already closed.
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Simplest entry point for Pr_h_GetOrgElementDepartmentList: no transaction and the default
    ''' connection string, forwarded to the six-argument overload with Nothing for both.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementDepartmentList( _
        ByRef return_value As Int32?, _
        ByVal p_orgelementid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetOrgElementDepartmentList(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above but against a named connection string. A Nothing or empty name still ends up
    ''' on the configured default inside the full overload.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementDepartmentList( _
        ByRef return_value As Int32?, _
        ByVal p_orgelementid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet
        Return Pr_h_GetOrgElementDepartmentList(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. Ownership of the
    ''' transaction and its connection stays with the caller.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementDepartmentList( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_orgelementid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetOrgElementDepartmentList(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_h_GetOrgElementDepartmentList, whose only business input is the org
    ''' element id. Connection choice, output copying and cleanup follow the same steps as the
    ''' leave-type call.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementDepartmentList( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_orgelementid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet

        Dim sqlDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The name passed here must match the procedure in the database exactly, since it is the
        ' only link between this method and the procedure.
        Dim command As DbCommand = sqlDatabase.GetStoredProcCommand("Pr_h_GetOrgElementDepartmentList")

        sqlDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' An Integer? without a value becomes an explicit SQL NULL for @p_OrgElementId. How the
        ' procedure treats NULL is decided inside the procedure, not here.
        If p_orgelementid.HasValue Then
            sqlDatabase.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            sqlDatabase.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        sqlDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = sqlDatabase.ExecuteDataSet(command)
            Else
                retVal = sqlDatabase.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(sqlDatabase.GetParameterValue(command, "@error"), String)
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default-connection, no-transaction entry point for Pr_h_GetOrgElementList; it forwards with
    ''' Nothing for both the transaction and the connection string name.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementList( _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetOrgElementList(Nothing, return_value, p_criteria, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant without a transaction; an empty name behaves like Nothing.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementList( _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet
        Return Pr_h_GetOrgElementList(Nothing, return_value, p_criteria, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant on the default connection string.
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementList( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetOrgElementList(transaction, return_value, p_criteria, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_h_GetOrgElementList, whose single input is a criteria string sent as
    ''' non-Unicode text (DbType.AnsiString).
    ''' </summary>
    Public Shared Function Pr_h_GetOrgElementList( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet

        Dim sqlDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = sqlDatabase.GetStoredProcCommand("Pr_h_GetOrgElementList")

        sqlDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Unlike the Integer? inputs, a string is tested with IsNot Nothing. An empty string "" is
        ' therefore sent as an empty value, and only Nothing becomes SQL NULL.
        If p_criteria IsNot Nothing Then
            sqlDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            sqlDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The criteria parameter is declared at 1000 characters here. A 1200-character criteria
        ' string is longer than that declared size, so this value must stay in step with the
        ' procedure's own parameter definition when either changes.
        command.Parameters("@p_Criteria").Size = 1000

        sqlDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = sqlDatabase.ExecuteDataSet(command)
            Else
                retVal = sqlDatabase.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(sqlDatabase.GetParameterValue(command, "@error"), String)
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default-connection, no-transaction entry point for Pr_h_GetStepNumbers.
    ''' </summary>
    Public Shared Function Pr_h_GetStepNumbers( _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetStepNumbers(Nothing, return_value, p_criteria, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant without a transaction.
    ''' </summary>
    Public Shared Function Pr_h_GetStepNumbers( _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet
        Return Pr_h_GetStepNumbers(Nothing, return_value, p_criteria, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant on the default connection string.
    ''' </summary>
    Public Shared Function Pr_h_GetStepNumbers( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetStepNumbers(transaction, return_value, p_criteria, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_h_GetStepNumbers. It has the same shape as the org-element list call
    ''' but a much shorter criteria limit.
    ''' </summary>
    Public Shared Function Pr_h_GetStepNumbers( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet

        Dim sqlDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = sqlDatabase.GetStoredProcCommand("Pr_h_GetStepNumbers")

        sqlDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' As with the other criteria inputs, "" is sent as an empty string and only Nothing
        ' becomes SQL NULL.
        If p_criteria IsNot Nothing Then
            sqlDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            sqlDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Criteria here is declared at 100 characters, a tenth of the 1000 used by the org-element
        ' and transfer-order lists. A 150-character string therefore exceeds this limit, though it
        ' would fit the others.
        command.Parameters("@p_Criteria").Size = 100

        sqlDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = sqlDatabase.ExecuteDataSet(command)
            Else
                retVal = sqlDatabase.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(sqlDatabase.GetParameterValue(command, "@error"), String)
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default-connection, no-transaction entry point for Pr_h_GetTransferOrderDetails, keyed by a
    ''' transfer order id.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrderDetails( _
        ByRef return_value As Int32?, _
        ByVal p_transferorderid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetTransferOrderDetails(Nothing, return_value, p_transferorderid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant without a transaction.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrderDetails( _
        ByRef return_value As Int32?, _
        ByVal p_transferorderid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet
        Return Pr_h_GetTransferOrderDetails(Nothing, return_value, p_transferorderid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant on the default connection string. It lets details be read on the same
    ''' connection as other work in the caller's open transaction.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrderDetails( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_transferorderid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetTransferOrderDetails(transaction, return_value, p_transferorderid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_h_GetTransferOrderDetails, taking a single Integer? id and returning
    ''' whatever result sets the procedure produces for it.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrderDetails( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_transferorderid As Int32?, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet

        Dim sqlDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = sqlDatabase.GetStoredProcCommand("Pr_h_GetTransferOrderDetails")

        sqlDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' A missing id is sent as SQL NULL rather than 0, so the procedure can tell "no id given"
        ' apart from an id of 0.
        If p_transferorderid.HasValue Then
            sqlDatabase.AddParameter(command, "@p_TransferOrderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transferorderid)
        Else
            sqlDatabase.AddParameter(command, "@p_TransferOrderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        sqlDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = sqlDatabase.ExecuteDataSet(command)
            Else
                retVal = sqlDatabase.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(sqlDatabase.GetParameterValue(command, "@error"), String)
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default-connection, no-transaction entry point for Pr_h_GetTransferOrders.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrders( _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetTransferOrders(Nothing, return_value, p_criteria, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant without a transaction.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrders( _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet
        Return Pr_h_GetTransferOrders(Nothing, return_value, p_criteria, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant on the default connection string.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrders( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetTransferOrders(transaction, return_value, p_criteria, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_h_GetTransferOrders, filtered by a free-form criteria string like the
    ''' org-element list.
    ''' </summary>
    Public Shared Function Pr_h_GetTransferOrders( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByVal p_criteria As String, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet

        Dim sqlDatabase As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            sqlDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            sqlDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = sqlDatabase.GetStoredProcCommand("Pr_h_GetTransferOrders")

        sqlDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Nothing becomes SQL NULL, while "" goes through as an empty string.
        If p_criteria IsNot Nothing Then
            sqlDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            sqlDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Declared at 1000 characters, matching Pr_h_GetOrgElementList, not the 100 used by
        ' Pr_h_GetStepNumbers.
        command.Parameters("@p_Criteria").Size = 1000

        sqlDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            sqlDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = sqlDatabase.ExecuteDataSet(command)
            Else
                retVal = sqlDatabase.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(sqlDatabase.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If
            If Not IsDBNull(sqlDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(sqlDatabase.GetParameterValue(command, "@error"), String)
            End If


            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default-connection, no-transaction entry point for Pr_h_GetUnApprovedLeaveApplications,
    ''' which like Pr_h_GetLeaveTypeList takes no business inputs. It forwards with Nothing for both
    ''' the transaction and the connection string name.
    ''' </summary>
    Public Shared Function Pr_h_GetUnApprovedLeaveApplications( _
        ByRef return_value As Int32?, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetUnApprovedLeaveApplications(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant without a transaction. An empty name falls back to the configured
    ''' default once the call reaches the overload that builds the command.
    ''' </summary>
    Public Shared Function Pr_h_GetUnApprovedLeaveApplications( _
        ByRef return_value As Int32?, _
        ByRef [error] As String, _
        debug As Boolean?, _
        ByVal connectionStringName As String _
    ) As DataSet
        Return Pr_h_GetUnApprovedLeaveApplications(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant on the default connection string. It passes Nothing as the connection
    ''' string name, so the configured default is used while the caller's transaction supplies the
    ''' connection.
    ''' </summary>
    Public Shared Function Pr_h_GetUnApprovedLeaveApplications( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Int32?, _
        ByRef [error] As String, _
        debug As Boolean? _
    ) As DataSet
        Return Pr_h_GetUnApprovedLeaveApplications(transaction, return_value, [error], debug, Nothing)
    End Function


End Class
