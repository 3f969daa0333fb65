' Exposes a set of stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. For each procedure, the shorter overloads forward to a full overload by
' passing Nothing for whichever of the transaction and the connection string name they omit. The
' full overload picks a database from the factory and builds a stored-procedure command. It binds
' a return-value parameter and one parameter per argument, sending SQL NULL for unset nullable
' values. It then executes the command and copies the return status and any output text back
' through ByRef arguments. ConfigManager supplies the default connection name and the command
' timeout, and a connection is closed afterwards only when the call ran outside a caller's
' transaction.
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "Generated Code"

    ''' <summary>
    ''' Runs inside the caller's transaction but passes no connection name, so the full overload
    ''' below falls back to the configured default connection string. Passing Nothing as the
    ''' transaction makes the call open and use a connection of its own instead.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexColFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32)) As DataSet
        ' Because the name is Nothing, the full overload takes its String.IsNullOrEmpty branch.
        ' Both Nothing and an empty string therefore mean "use
        ' ConfigManager.ConnectionStringName".
        Return SqlStoredProcedureExecutor.pr_p_AnnexColFormula(transaction, return_value, annexid, schemecontributorid, colheadingid, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexColFormula 
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexColFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet

        ' Create the database object 
        Dim currentDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' A null or empty name selects the configured default. Any other name is handed to the
        ' factory as-is, so a name with no matching connection string fails inside CreateDatabase
        ' before any command is built or executed.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure command, so every parameter added below must match the
        ' procedure's own parameter names. A renamed parameter in the database shows up as an
        ' execution error, not a compile error.
        Dim cmd As DbCommand = currentDatabase.GetStoredProcCommand("pr_p_AnnexColFormula")
        ' This parameter is filled by the database with the procedure's RETURN status after
        ' execution. Whatever the caller passed in return_value is not what the procedure sees;
        ' the result is read back once execution finishes.
        currentDatabase.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An unset nullable is sent as DBNull so the procedure receives SQL NULL rather than 0.
        ' For example, annexid = Nothing gives @AnnexId = NULL, while annexid = 12 gives @AnnexId
        ' = 12.
        If annexid.HasValue Then
            currentDatabase.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            currentDatabase.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Same NULL mapping for the contributor id; a procedure that treats NULL as "all
        ' contributors" would behave very differently from one given 0.
        If schemecontributorid.HasValue Then
            currentDatabase.AddParameter(cmd, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemecontributorid)
        Else
            currentDatabase.AddParameter(cmd, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Same NULL mapping for the column heading id; each input is added exactly once, whichever
        ' branch is taken.
        If colheadingid.HasValue Then
            currentDatabase.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, colheadingid)
        Else
            currentDatabase.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The timeout, execution and output reads share one Try so that the Finally block below
        ' runs whether execution succeeds or throws.
        Try
            ' Set the Command Timeout for executing a Stored Procedure. 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' With no transaction, the library obtains and opens a connection for this call. With
            ' a transaction, the command runs on that transaction's connection, and commit,
            ' rollback and closing stay with the caller.
            If (transaction Is Nothing) Then
                returnValue = currentDatabase.ExecuteDataSet(cmd)
            Else
                returnValue = currentDatabase.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are only available once the result sets have been fully
            ' read, which ExecuteDataSet does before returning. If the database reports DBNull,
            ' the caller's variable keeps whatever it held before the call.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                ' The value comes back boxed as Int32 and unboxes directly into Nullable(Of
                ' Int32).
                return_value = CType(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
            End If
            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Only closes a connection when no caller transaction was involved, so a transaction's
            ' connection stays open for the caller's later commands. Checking for Nothing and Open
            ' first means a connection the library has already released or closed is left alone.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Simplest form: no transaction and the default connection, so the call is self-contained and
    ''' commits on its own.
    ''' </summary>
    Public Shared Function pr_p_AnnexColumn(ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexColumn(Nothing, return_value, annexid, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexColumn 
    ''' </summary>
    Public Shared Function pr_p_AnnexColumn(ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet
        ' Runs outside any transaction on the named connection; an empty or Nothing name still
        ' falls back to the default.
        Return SqlStoredProcedureExecutor.pr_p_AnnexColumn(Nothing, return_value, annexid, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default connection, for use alongside other commands
    ''' already on that transaction.
    ''' </summary>
    Public Shared Function pr_p_AnnexColumn(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexColumn(transaction, return_value, annexid, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexColumn 
    ''' </summary>
    Public Shared Function pr_p_AnnexColumn(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet

        ' Create the database object 
        Dim currentDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Same connection choice as the other full overloads: a non-empty name wins, otherwise the
        ' configured default is used.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Command for pr_p_AnnexColumn, which takes only the annex id besides its return status.
        Dim cmd As DbCommand = currentDatabase.GetStoredProcCommand("pr_p_AnnexColumn")
        ' Return-status slot, read back after execution; its incoming value does not reach the
        ' procedure.
        currentDatabase.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Without an annex id the procedure receives NULL for @AnnexId; what it returns in that
        ' case is decided by the procedure, not here.
        If annexid.HasValue Then
            currentDatabase.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            currentDatabase.AddParameter(cmd, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing a Stored Procedure. 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Picks between a self-managed connection and the caller's transaction, the same as
            ' the other procedures in this class.
            If (transaction Is Nothing) Then
                returnValue = currentDatabase.ExecuteDataSet(cmd)
            Else
                returnValue = currentDatabase.ExecuteDataSet(cmd, transaction)
            End If
            ' A DBNull status leaves return_value as the caller set it, so callers should
            ' initialise it if they need to tell "no status" apart.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
            End If
            Return returnValue
        Catch ex As System.Exception
            ' Exceptions from execution or from reading parameters propagate unchanged in type to
            ' the caller.
            Throw ex
        Finally
            ' The caller's transaction connection is never closed here; only a connection opened
            ' for this call is.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Besides the return status, this procedure reports a text message through [error], which is
    ''' ByRef so the caller sees the procedure's output.
    ''' </summary>
    Public Shared Function pr_p_AnnexDesign(ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexDesign(Nothing, return_value, schemepurposeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexDesign 
    ''' </summary>
    Public Shared Function pr_p_AnnexDesign(ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction; the named connection is resolved in the full overload.
        Return SqlStoredProcedureExecutor.pr_p_AnnexDesign(Nothing, return_value, schemepurposeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form using the default connection; [error] and return_value are still written
    ''' back after execution.
    ''' </summary>
    Public Shared Function pr_p_AnnexDesign(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexDesign(transaction, return_value, schemepurposeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexDesign 
    ''' </summary>
    Public Shared Function pr_p_AnnexDesign(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet

        ' Create the database object 
        Dim currentDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Connection resolution is the same as in every other full overload in this class.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' pr_p_AnnexDesign takes a scheme purpose id, an input-output message and a debug flag.
        Dim cmd As DbCommand = currentDatabase.GetStoredProcCommand("pr_p_AnnexDesign")
        currentDatabase.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter name here is lower-case @schemepurposeid, unlike the Pascal-case names
        ' used by other procedures; it must match the procedure's declared name.
        If schemepurposeid.HasValue Then
            currentDatabase.AddParameter(cmd, "@schemepurposeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            currentDatabase.AddParameter(cmd, "@schemepurposeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Declared InputOutput and AnsiString, so the caller's current [error] text is sent in as
        ' varchar and may be replaced by the procedure's output.
        currentDatabase.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output string parameters need an explicit size. With 4000, a returned message longer
        ' than 4000 characters is cut to that length, and a shorter one comes back whole.
        cmd.Parameters("@error").Size = 4000
        ' A missing debug flag is sent as NULL, not False, so the procedure's own handling of NULL
        ' decides the mode.
        If debug.HasValue Then
            currentDatabase.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            currentDatabase.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing a Stored Procedure. 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' No transaction means the library manages the connection; with one, the procedure's
            ' work is committed or rolled back only by the caller.
            If (transaction Is Nothing) Then
                returnValue = currentDatabase.ExecuteDataSet(cmd)
            Else
                returnValue = currentDatabase.ExecuteDataSet(cmd, transaction)
            End If
            ' Return status is copied back first, then the message; both are available only after
            ' ExecuteDataSet has read every result set.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
            End If
            ' If the procedure leaves @error as NULL, [error] keeps its incoming value rather than
            ' being cleared.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(currentDatabase.GetParameterValue(cmd, "@error"), System.String)
            End If
            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Leaves a transaction's connection open for the caller; closes only a connection that
            ' is still open and belongs to this call.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' This procedure takes no inputs, so the only value carried back besides the DataSet is the
    ''' return status.
    ''' </summary>
    Public Shared Function pr_p_AnnexEntry(ByRef return_value As Nullable(Of System.Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexEntry(Nothing, return_value, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexEntry 
    ''' </summary>
    Public Shared Function pr_p_AnnexEntry(ByRef return_value As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet
        ' Named-connection form without a transaction.
        Return SqlStoredProcedureExecutor.pr_p_AnnexEntry(Nothing, return_value, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form on the default connection.
    ''' </summary>
    Public Shared Function pr_p_AnnexEntry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexEntry(transaction, return_value, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexEntry 
    ''' </summary>
    Public Shared Function pr_p_AnnexEntry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet

        ' Create the database object 
        Dim currentDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' A null or empty name falls back to ConfigManager.ConnectionStringName.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Only the return-value parameter is added, so the call sends no arguments to
        ' pr_p_AnnexEntry.
        Dim cmd As DbCommand = currentDatabase.GetStoredProcCommand("pr_p_AnnexEntry")
        ' Filled with the RETURN status after execution; the incoming return_value is not sent to
        ' the procedure.
        currentDatabase.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        Try
            ' Set the Command Timeout for executing a Stored Procedure. 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Chooses a self-managed connection or the caller's transaction, exactly as the other
            ' procedures do.
            If (transaction Is Nothing) Then
                returnValue = currentDatabase.ExecuteDataSet(cmd)
            Else
                returnValue = currentDatabase.ExecuteDataSet(cmd, transaction)
            End If
            ' The status is copied back only when it is not DBNull.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
            End If
            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened; a transaction's connection stays with its
            ' owner.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Default connection, no transaction; the scheme purpose id may be Nothing, which is sent as
    ''' NULL.
    ''' </summary>
    Public Shared Function pr_p_AnnexFormula(ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexFormula(Nothing, return_value, schemepurposeid, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexFormula 
    ''' </summary>
    Public Shared Function pr_p_AnnexFormula(ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet
        ' Named-connection form without a transaction.
        Return SqlStoredProcedureExecutor.pr_p_AnnexFormula(Nothing, return_value, schemepurposeid, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form on the default connection.
    ''' </summary>
    Public Shared Function pr_p_AnnexFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexFormula(transaction, return_value, schemepurposeid, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexFormula 
    ''' </summary>
    Public Shared Function pr_p_AnnexFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal schemepurposeid As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet

        ' Create the database object 
        Dim currentDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Same connection resolution as the other full overloads.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' pr_p_AnnexFormula takes the same lower-case @schemepurposeid parameter as
        ' pr_p_AnnexDesign, but has no message or debug parameters.
        Dim cmd As DbCommand = currentDatabase.GetStoredProcCommand("pr_p_AnnexFormula")
        currentDatabase.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, schemepurposeid = 3 sends 3, while Nothing sends SQL NULL.
        If schemepurposeid.HasValue Then
            currentDatabase.AddParameter(cmd, "@schemepurposeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            currentDatabase.AddParameter(cmd, "@schemepurposeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing a Stored Procedure. 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' A transaction makes the command use the transaction's connection instead of one
            ' opened for this call.
            If (transaction Is Nothing) Then
                returnValue = currentDatabase.ExecuteDataSet(cmd)
            Else
                returnValue = currentDatabase.ExecuteDataSet(cmd, transaction)
            End If
            ' A DBNull status leaves the caller's return_value untouched.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
            End If
            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Never closes a connection belonging to the caller's transaction.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Adds a coefficient item id to the contributor and column ids, and returns a message through
    ''' [error]; debug controls the procedure's own mode.
    ''' </summary>
    Public Shared Function pr_p_AnnexItemDataLink(ByRef return_value As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexItemDataLink(Nothing, return_value, coefficientitemid, schemecontributorid, colheadingid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexItemDataLink 
    ''' </summary>
    Public Shared Function pr_p_AnnexItemDataLink(ByRef return_value As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        ' Named-connection form without a transaction; all ByRef outputs are still written back.
        Return SqlStoredProcedureExecutor.pr_p_AnnexItemDataLink(Nothing, return_value, coefficientitemid, schemecontributorid, colheadingid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form on the default connection.
    ''' </summary>
    Public Shared Function pr_p_AnnexItemDataLink(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexItemDataLink(transaction, return_value, coefficientitemid, schemecontributorid, colheadingid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexItemDataLink 
    ''' </summary>
    Public Shared Function pr_p_AnnexItemDataLink(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet

        ' Create the database object 
        Dim currentDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' A non-empty name wins; otherwise the configured default is used.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            currentDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            currentDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters below are added in the procedure's order, but a stored-procedure command
        ' matches them by name.
        Dim cmd As DbCommand = currentDatabase.GetStoredProcCommand("pr_p_AnnexItemDataLink")
        currentDatabase.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An unset coefficient item id is sent as NULL.
        If coefficientitemid.HasValue Then
            currentDatabase.AddParameter(cmd, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientitemid)
        Else
            currentDatabase.AddParameter(cmd, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' An unset contributor id is sent as NULL.
        If schemecontributorid.HasValue Then
            currentDatabase.AddParameter(cmd, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemecontributorid)
        Else
            currentDatabase.AddParameter(cmd, "@SchemeContributorId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' An unset column heading id is sent as NULL.
        If colheadingid.HasValue Then
            currentDatabase.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, colheadingid)
        Else
            currentDatabase.AddParameter(cmd, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The incoming [error] text is sent as varchar and may be overwritten by the procedure.
        currentDatabase.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The explicit 4000 size lets the message come back; any text longer than that is cut to
        ' 4000 characters.
        cmd.Parameters("@error").Size = 4000
        ' A missing debug flag reaches the procedure as NULL rather than False.
        If debug.HasValue Then
            currentDatabase.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            currentDatabase.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing a Stored Procedure. 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' The same transaction-or-own-connection choice as every full overload in this class.
            If (transaction Is Nothing) Then
                returnValue = currentDatabase.ExecuteDataSet(cmd)
            Else
                returnValue = currentDatabase.ExecuteDataSet(cmd, transaction)
            End If
            ' Both outputs are read only after execution, and each is copied back only when it is
            ' not DBNull.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(currentDatabase.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
            End If
            ' If @error comes back as NULL, the caller's original text is kept.
            If (Not IsDBNull(currentDatabase.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(currentDatabase.GetParameterValue(cmd, "@error"), System.String)
            End If
            Return returnValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A connection belonging to a caller's transaction is never closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Self-contained call on the default connection, with no transaction; the outputs return
    ''' through return_value and [error].
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexItemFormula(ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexItemFormula(Nothing, return_value, annexid, coefficientitemid, schemecontributorid, colheadingid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Executes Stored Procedure pr_p_AnnexItemFormula 
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexItemFormula(ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction and the given connection name; a null or empty name still
        ' means the default.
        Return SqlStoredProcedureExecutor.pr_p_AnnexItemFormula(Nothing, return_value, annexid, coefficientitemid, schemecontributorid, colheadingid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form that passes no connection name, so the default connection string applies.
    ''' </summary>
    Public Overloads Shared Function pr_p_AnnexItemFormula(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal annexid As Nullable(Of System.Int32), ByVal coefficientitemid As Nullable(Of System.Int32), ByVal schemecontributorid As Nullable(Of System.Int32), ByVal colheadingid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_p_AnnexItemFormula(transaction, return_value, annexid, coefficientitemid, schemecontributorid, colheadingid, [error], debug, Nothing)
    End Function

#End Region

End Class
