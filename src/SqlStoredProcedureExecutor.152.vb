' Wraps SQL Server stored procedures as shared functions that return the DataSet each procedure
' produces, using Enterprise Library's Database abstraction. For each procedure, the shorter
' overloads fill in Nothing for a missing transaction or connection string name and forward to the
' full overload, which does all the work. The full overload picks a database from the given name
' or the configured default. It builds the stored procedure command with a return value parameter,
' any integer key input, two 4000-character in/out string parameters and a debug flag, then runs
' it. It copies the return status and out strings back into the caller's ByRef arguments. Without
' a transaction the command runs on a connection this code closes afterwards; with one it joins
' the caller's transaction and leaves that connection open.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_p_GetSQLoanNumberSelector"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanNumberSelector.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberSelector(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The database is resolved afresh on every call from the name below, so one call can
        ' target a different configured database than the next.
        Dim db As Database

        ' Nothing and an empty string both fall back to the default name held by ConfigManager.
        ' The forwarding overloads pass Nothing, so callers that omit the name get that default.
        ' Any other value must match a configured connection string name for DatabaseFactory to
        ' build a database from it.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand only creates the command with its type and text; no connection is
        ' attached here. One is supplied at execution time, either by the Database itself or from
        ' the caller's transaction.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanNumberSelector")

        ' Because the direction is ReturnValue, the incoming return_value is not sent to the
        ' server. The parameter only receives the procedure's RETURN status, which is copied back
        ' after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter is added in both branches, so the procedure always receives @loanCaseId.
        ' An empty Nullable is sent as SQL NULL rather than being left out. For example,
        ' loancaseid = 42 sends 42, while loancaseid = Nothing sends NULL.
        If loancaseid.HasValue = True Then
            db.AddParameter(command, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid.Value)
        Else
            db.AddParameter(command, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput lets the caller seed @Return_Query and read back whatever the procedure
        ' writes into it. DbType.AnsiString maps to a non-Unicode varchar on SQL Server.
        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Size is set after AddParameter because this AddParameter overload takes no size
        ' argument. SqlClient rejects an output-capable string parameter whose size is zero, so
        ' both in/out strings are declared as 4000 characters before execution.
        command.Parameters("@Return_Query").Size = 4000

        ' Uses the same in/out pattern and 4000 size as @Return_Query. The caller's [error] text
        ' is sent in and is replaced only by non-NULL text that comes back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        ' The nullable flag is sent as a bit when it has a value and as NULL when it is Nothing.
        ' What the procedure does with a NULL flag is left to the procedure.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager on every call, so one configured value governs
            ' how long each procedure here may run before the provider cancels it.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultDataSet As DataSet
            ' Without a transaction, ExecuteDataSet opens and manages a connection of its own.
            ' With one, the command runs on the transaction's connection, so its effects commit or
            ' roll back together with the caller's other statements.
            If transaction Is Nothing Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has filled the DataSet,
            ' because SQL Server sends them after all result sets have been consumed. Each ByRef
            ' argument is overwritten only when its value is not DBNull.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' For example, if the caller passes return_query = "x" and the procedure leaves
            ' @Return_Query NULL, the test fails, nothing is assigned, and the caller still holds
            ' "x" after the call.
            If Not (IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            ' The error text follows the same rule, so callers see the procedure's message only
            ' when it set one. Otherwise they keep the value they passed in.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The Finally block still runs after this Return, so the connection check below
            ' happens on success as well as when execution throws.
            Return resultDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup applies only when the call ran without a transaction. A transaction's
            ' connection belongs to the caller, who needs it open to commit, roll back or run
            ' further commands. The Nothing and State checks avoid touching a connection that was
            ' never attached or is already closed.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetSQLoanPurposeType"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeType(ByRef return_value As Nullable(Of Integer), ByVal loantypeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This is the simplest form: no transaction and the default connection string. Because
        ' return_value, return_query and [error] are passed on ByRef, the full overload's
        ' assignments reach the caller's own variables.
        Return pr_p_GetSQLoanPurposeType(Nothing, return_value, loantypeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeType(ByRef return_value As Nullable(Of Integer), ByVal loantypeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs outside any transaction against the named connection string. Nothing or an empty
        ' string here still selects the ConfigManager default.
        Return pr_p_GetSQLoanPurposeType(Nothing, return_value, loantypeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loantypeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction using the default connection string name. The Database
        ' built from that name prepares the command and reads its parameters, while execution uses
        ' the transaction's own connection.
        Return pr_p_GetSQLoanPurposeType(transaction, return_value, loantypeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loantypeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Follows the same sequence as pr_p_GetSQLoanNumberSelector. It resolves the database,
        ' builds the command, adds parameters, executes, copies outputs back, and closes any
        ' connection it owns.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name must match the server-side procedure exactly as written, since it
        ' becomes the command text of a StoredProcedure command.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanPurposeType")

        ' Return status parameter; the caller's incoming return_value is never sent, only
        ' overwritten by the status unless it comes back DBNull.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, loantypeid = 3 sends 3, while loantypeid = Nothing sends NULL. The
        ' parameter is never dropped, so the procedure always sees @LoanTypeId.
        If loantypeid.HasValue = True Then
            db.AddParameter(command, "@LoanTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loantypeid.Value)
        Else
            db.AddParameter(command, "@LoanTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The parameter is declared at 4000 characters so SqlClient can carry @Return_Query back
        ' out. Without a size, an InputOutput string parameter would be rejected at execution.
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' @error gets the same 4000-character declaration for the same reason.
        command.Parameters("@error").Size = 4000


        ' When debug has no value, NULL is passed rather than False, so the procedure can tell an
        ' unset flag from an explicit False.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultDataSet As DataSet
            ' The transaction argument alone chooses between a private connection and the caller's
            ' transaction; the connection string name plays no part in that choice.
            If transaction Is Nothing Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The DBNull guard also keeps CType from failing on a DBNull value that cannot convert
            ' to Nullable(Of Integer).
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' The query text comes back only after the DataSet is filled, and it replaces the
            ' caller's string only when it is not NULL.
            If Not (IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            ' The error text is copied back under the same non-NULL rule as the query text.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The returned DataSet holds one table per result set the procedure produced, in the
            ' order they were sent.
            Return resultDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' This only closes the connection when no transaction was given, leaving a
            ' transaction's connection open for the caller to finish with.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetSQLoanPurposeTypeName"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeTypeName.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeTypeName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This procedure takes no key input, so each overload carries only the return value, the
        ' two in/out strings and the debug flag. This form uses no transaction and the default
        ' connection string.
        Return pr_p_GetSQLoanPurposeTypeName(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeTypeName.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeTypeName(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection string without a transaction. Passing Nothing or an empty name
        ' is the same as calling the four-argument form.
        Return pr_p_GetSQLoanPurposeTypeName(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeTypeName.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeTypeName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default connection string name; the ByRef
        ' outputs are still written back through the full overload.
        Return pr_p_GetSQLoanPurposeTypeName(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanPurposeTypeName.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanPurposeTypeName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Has the same structure as the other full overloads, minus any integer input parameter,
        ' so the only values the caller can send are the two seed strings and the debug flag.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanPurposeTypeName")

        ' Return status slot; it is filled only after execution, so reading return_value before
        ' the call returns tells nothing about this run.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The 4000 size is what lets SqlClient return the procedure's text through this
        ' InputOutput string parameter.
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        ' Debug is sent as a bit when set and as NULL when Nothing; the parameter is present in
        ' both cases.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultDataSet As DataSet
            ' With no transaction the Database handles the connection for the duration of
            ' ExecuteDataSet. With one, the caller's open connection is reused.
            If transaction Is Nothing Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' ByRef outputs are assigned only for non-NULL values. A caller that needs to know
            ' whether the procedure set a value can pass Nothing in and check for Nothing
            ' afterwards.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return resultDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing here runs only for calls made without a transaction and only when the
            ' command still holds an open connection.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetSQLoanType"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanType(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This is the default form: no transaction and the ConfigManager connection string. Like
        ' pr_p_GetSQLoanPurposeTypeName, the procedure takes no key input.
        Return pr_p_GetSQLoanType(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanType(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Targets the named connection string outside any transaction; an empty name falls back to
        ' the default.
        Return pr_p_GetSQLoanType(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Enlists the call in the caller's transaction on the default connection string name.
        Return pr_p_GetSQLoanType(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanType.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The steps match the other full overloads, so a change to parameter handling here usually
        ' needs the same change in each of them to keep behaviour consistent.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanType")

        ' The status arrives in this ReturnValue parameter only after execution; the incoming
        ' return_value is ignored by the server.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The size must be set before execution. After ExecuteDataSet the parameter value is read
        ' back, not resized.
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        ' An unset debug flag becomes NULL on the server side rather than an omitted parameter.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultDataSet As DataSet
            ' A Nothing transaction sends execution down the branch that manages its own
            ' connection. This is also the condition the Finally block uses to decide whether to
            ' close it.
            If transaction Is Nothing Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return status is copied to the caller only when it is not DBNull; otherwise the
            ' caller's previous value stays.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' Output arguments are already written by this point, so the caller sees the DataSet
            ' and the ByRef values together.
            Return resultDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owned it.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetSQLoanTypeNew"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanTypeNew.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanTypeNew(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This is the no-transaction, default-connection form. Its parameter list matches
        ' pr_p_GetSQLoanType.
        Return pr_p_GetSQLoanTypeNew(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanTypeNew.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanTypeNew(ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes the connection string name through unchanged; the full overload treats Nothing
        ' and empty the same way.
        Return pr_p_GetSQLoanTypeNew(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanTypeNew.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanTypeNew(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs within the caller's transaction, using the default connection string name to build
        ' the Database.
        Return pr_p_GetSQLoanTypeNew(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanTypeNew.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanTypeNew(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Uses the same command-building steps as pr_p_GetSQLoanType, against the procedure named
        ' below.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanTypeNew")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Both in/out strings are declared at 4000, so any seed text the caller sends is declared
        ' at that length too.
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        ' The flag is passed as NULL when the caller supplies Nothing.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultDataSet As DataSet
            ' The transaction argument decides which connection runs the command.
            If transaction Is Nothing Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' For example, if the procedure returns status 0, return_value becomes 0 after the
            ' call even if the caller passed 5.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            ' The error text is copied back only when the procedure sets @error to a non-NULL
            ' value.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return resultDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection stays open; otherwise an open connection left on the
            ' command is closed here.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetSQLoanpurpose"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanpurpose.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanpurpose(ByRef return_value As Nullable(Of Integer), ByVal schemeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This is the no-transaction, default-connection form, passing schemeid through to the
        ' full overload.
        Return pr_p_GetSQLoanpurpose(Nothing, return_value, schemeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanpurpose.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanpurpose(ByRef return_value As Nullable(Of Integer), ByVal schemeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection string outside any transaction.
        Return pr_p_GetSQLoanpurpose(Nothing, return_value, schemeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanpurpose.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanpurpose(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Uses the caller's transaction with the default connection string name.
        Return pr_p_GetSQLoanpurpose(transaction, return_value, schemeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQLoanpurpose.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanpurpose(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Same steps as pr_p_GetSQLoanNumberSelector, with @schemeId as the key input.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanpurpose")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For example, schemeid = 7 sends 7, while Nothing sends NULL; @schemeId is always present
        ' on the command.
        If schemeid.HasValue = True Then
            db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid.Value)
        Else
            db.AddParameter(command, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The size declaration lets the InputOutput string come back from SqlClient.
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000


        ' The debug flag is sent as a bit or as NULL.
        If debug.HasValue = True Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultDataSet As DataSet
            ' Without a transaction ExecuteDataSet opens its own connection; with one, it runs on
            ' the caller's.
            If transaction Is Nothing Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The three output reads share one rule: DBNull leaves the caller's argument
            ' untouched, and any other value replaces it.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return resultDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method owns is closed, which keeps the caller's transaction
            ' usable after the call.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_GetSQSchemeDetails"

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQSchemeDetails.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemeDetails(ByRef return_value As Nullable(Of Integer), ByVal tabkey As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with Nothing for both the transaction and the connection string name, passing
        ' tabkey and all ByRef outputs straight through to the caller's variables.
        Return pr_p_GetSQSchemeDetails(Nothing, return_value, tabkey, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQSchemeDetails.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemeDetails(ByRef return_value As Nullable(Of Integer), ByVal tabkey As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards the connection string name with no transaction. The ByRef outputs stay bound to
        ' the caller's variables.
        Return pr_p_GetSQSchemeDetails(Nothing, return_value, tabkey, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses EnterpriseLibrary SqlDatabase.ExecuteDataSet() to 
    ''' call the stored procedure pr_p_GetSQSchemeDetails.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemeDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal tabkey As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards the caller's transaction with Nothing for the connection string name, keeping
        ' every ByRef output bound to the caller's variables.
        Return pr_p_GetSQSchemeDetails(transaction, return_value, tabkey, return_query, [error], debug, Nothing)
    End Function

#End Region

End Class
