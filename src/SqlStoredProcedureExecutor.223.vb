' Runs named stored procedures through the Enterprise Library Database API and returns their
' result sets as DataSets, copying each procedure's return code and @error text back into the
' caller's ByRef arguments. Each procedure has one full-form function that does the work, and the
' shorter overloads only fill the transaction and connection name with Nothing and forward to it.
' The full form picks a Database from the given or configured connection name, binds parameters
' with empty Nullables sent as DBNull, applies the configured timeout, executes inside the
' caller's transaction when one is given, then reads output values. A connection is closed
' afterwards only when no transaction was passed.
Option Strict Off
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''  pr_x_GetCheckLedgerAgentClientDataExistOrNot
    ''' </summary>
    ''' <param name="p_agentaccountid">p_agentaccountid</param>
    ''' <param name="p_transactiondate">p_transactiondate</param>
    ''' <param name="p_transactionnumber">p_transactionnumber</param>
     Public Shared Function pr_x_GetCheckLedgerAgentClientDataExistOrNot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentaccountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactionnumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' An empty or Nothing connection name falls back to ConfigManager.ConnectionStringName, so
        ' every overload that passes Nothing reaches the configured default database; any other
        ' string must name a connection known to the configuration.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand makes this a stored procedure call, so the values below are passed
        ' as parameters rather than spliced into SQL text; the procedure name string must match
        ' the database object.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetCheckLedgerAgentClientDataExistOrNot")

        ' @RETURN_VALUE has ReturnValue direction, so the procedure's RETURN code lands here after
        ' execution; the caller's incoming return_value is only a placeholder and is not sent to
        ' the procedure.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each empty Nullable is sent as DBNull.Value so the procedure sees NULL; for example
        ' p_agentaccountid = Nothing binds NULL, while p_agentaccountid = 42 binds the boxed 42 as
        ' Int32.
        If p_agentaccountid.HasValue Then
            db.AddParameter(command, "@p_agentAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentaccountid)
        Else
            db.AddParameter(command, "@p_agentAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The date travels as DbType.DateTime, and a Nothing date becomes NULL rather than any
        ' default date value.
        If p_transactiondate.HasValue Then
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_transactionnumber.HasValue Then
            db.AddParameter(command, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        Else
            db.AddParameter(command, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput: the caller's current text is sent in and can be replaced by
        ' whatever the procedure writes back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size so the provider can reserve
        ' room for the returned text; 4000 caps the message, and longer output is limited to that
        ' length.
        command.Parameters("@error").Size = 4000

        ' The debug flag is optional like the inputs: Nothing sends NULL and leaves the choice to
        ' the procedure.
        If debug.HasValue Then
            ' The name here is lower-case @debug, unlike @Debug in several neighbouring wrappers;
            ' it is sent exactly as written, so it must match the procedure's own parameter name
            ' under the server's name comparison rules.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            ' CommandTimeout comes from ConfigManager.CommandTimeOut in seconds; under ADO.NET
            ' rules 0 means wait without limit and a negative value throws, which then passes
            ' through the Catch and Finally below.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, ExecuteDataSet opens and closes its own connection; with one,
            ' the command runs on the transaction's connection so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Output parameters are read only after ExecuteDataSet has consumed every result set,
            ' which is when the provider fills them; a DBNull return code leaves the caller's
            ' return_value as it was.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            ' Likewise @error overwrites the caller's string only when the procedure left a
            ' non-NULL value, so NULL output keeps whatever text was passed in.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call made without a transaction closes the connection: the caller owns a
            ' transaction's connection, and closing it here would end that transaction before the
            ' caller commits.
            If transaction Is Nothing Then
                ' The Nothing and State checks let this run even when no connection is attached or
                ' it is already closed, so the Finally block does not throw on top of an earlier
                ' error.
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    '''  pr_x_GetChequeBookId
    ''' </summary>
    ''' <param name="p_chartofaccount">p_chartofaccount</param>
    ''' <param name="p_chequenumber">p_chequenumber</param>
     Public Shared Function pr_x_GetChequeBookId(ByRef return_value As Nullable(Of Integer), ByVal p_chartofaccount As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Shortest form: no transaction and Nothing as the connection name, so the call opens its
         ' own connection to the configured default database.
         Return pr_x_GetChequeBookId(Nothing, return_value, p_chartofaccount, p_chequenumber, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeBookId(ByRef return_value As Nullable(Of Integer), ByVal p_chartofaccount As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         ' Same as above but against a named connection; an empty string here behaves like Nothing
         ' and also selects the configured default.
         Return pr_x_GetChequeBookId(Nothing, return_value, p_chartofaccount, p_chequenumber, [error], debug, connectionStringName)
     End Function

     Public Shared Function pr_x_GetChequeBookId(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_chartofaccount As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Runs inside the caller's transaction; the command executes on the transaction's own
         ' connection, whatever database the default name points at.
         Return pr_x_GetChequeBookId(transaction, return_value, p_chartofaccount, p_chequenumber, [error], debug, Nothing)
     End Function

    ''' <summary>
    ''' Full form that the three overloads above forward to; it binds the chart-of-account and
    ''' cheque-number inputs and then runs the shared build, execute and copy-back sequence.
    ''' </summary>
    Public Shared Function pr_x_GetChequeBookId(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_chartofaccount As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetChequeBookId")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Example: p_chartofaccount = 7 with p_chequenumber = Nothing sends 7 and NULL, leaving
        ' the procedure to decide how a NULL cheque number is handled.
        If p_chartofaccount.HasValue Then
            db.AddParameter(command, "@p_chartOfAccount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chartofaccount)
        Else
            db.AddParameter(command, "@p_chartOfAccount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_chequenumber.HasValue Then
            db.AddParameter(command, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(command, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error must be added before its Size is set, because the next line looks the parameter
        ' up by name in command.Parameters and would fail if it were absent.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            ' Here the flag is spelled @Debug; keep the spelling in step with the procedure's
            ' declaration when editing.
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' A non-Nothing transaction must still be open, because ExecuteDataSet attaches the
            ' command to it rather than starting a new one.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Example: a procedure ending with RETURN 1 makes return_value 1 here, while a DBNull
            ' value leaves the caller's value untouched.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one DataTable per result set the procedure produced, in order; a
            ' procedure that returns no result set still yields a DataSet, with no tables.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Outside a transaction the connection belongs to this call, so it is closed here
            ' whether execution succeeded or threw.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    '''  pr_x_GetChequeBookList
    ''' </summary>
     Public Shared Function pr_x_GetChequeBookList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Forwards with no transaction and the default connection; this procedure takes no
         ' business inputs, only the return code, @error and the debug flag.
         Return pr_x_GetChequeBookList(Nothing, return_value, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeBookList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         ' Named-connection form of the same list call, with no transaction.
         Return pr_x_GetChequeBookList(Nothing, return_value, [error], debug, connectionStringName)
     End Function

     Public Shared Function pr_x_GetChequeBookList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Transaction form: the list is read on the caller's transaction connection, so it sees
         ' changes that transaction has already made but not yet committed.
         Return pr_x_GetChequeBookList(transaction, return_value, [error], debug, Nothing)
     End Function

    ''' <summary>
    ''' Full form: with no inputs to bind, only the three fixed parameters are added before
    ''' execution.
    ''' </summary>
    Public Shared Function pr_x_GetChequeBookList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetChequeBookList")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' With no other inputs, @error follows @RETURN_VALUE directly, and the same 4000 size
        ' applies to its output.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' return_value keeps its incoming value unless the procedure supplied a code, so a
            ' caller reusing one variable across calls should reset it first to tell the cases
            ' apart.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The returned DataSet is detached from the connection, so it stays usable after the
            ' Finally block closes that connection.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    '''  pr_x_GetChequeDetails
    ''' </summary>
    ''' <param name="p_accountid">p_accountid</param>
    ''' <param name="p_accountheadid">p_accountheadid</param>
    ''' <param name="p_chequenumber">p_chequenumber</param>
     Public Shared Function pr_x_GetChequeDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Three lookup keys are passed through unchanged; any of them may be Nothing and reaches
         ' the procedure as NULL.
         Return pr_x_GetChequeDetails(Nothing, return_value, p_accountid, p_accountheadid, p_chequenumber, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         ' Named-connection variant; Nothing for the transaction means the call manages its own
         ' connection.
         Return pr_x_GetChequeDetails(Nothing, return_value, p_accountid, p_accountheadid, p_chequenumber, [error], debug, connectionStringName)
     End Function

     Public Shared Function pr_x_GetChequeDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Transaction variant that uses the default connection name.
         Return pr_x_GetChequeDetails(transaction, return_value, p_accountid, p_accountheadid, p_chequenumber, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_chequenumber As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetChequeDetails")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Example: p_accountid = 15, p_accountheadid = Nothing, p_chequenumber = 100234 sends 15,
        ' NULL and 100234; which combination of keys is required is decided inside the procedure.
        If p_accountid.HasValue Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_chequenumber.HasValue Then
            db.AddParameter(command, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(command, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            ' Setting the timeout inside Try means a bad configured value goes through the same
            ' Catch and Finally path as a failed execution.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            ' CType to String succeeds for any non-NULL text, including an empty string, which
            ' then replaces the caller's message.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    '''  pr_x_GetChequeList
    ''' </summary>
     Public Shared Function pr_x_GetChequeList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Forwards with defaults; like the cheque-book list, only the fixed parameters are sent.
         Return pr_x_GetChequeList(Nothing, return_value, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         ' Named-connection form, no transaction.
         Return pr_x_GetChequeList(Nothing, return_value, [error], debug, connectionStringName)
     End Function

     Public Shared Function pr_x_GetChequeList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Transaction form, default connection name.
         Return pr_x_GetChequeList(transaction, return_value, [error], debug, Nothing)
     End Function

    Public Shared Function pr_x_GetChequeList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetChequeList")

        ' The parameter set matches pr_x_GetChequeBookList exactly; only the procedure name on the
        ' command differs.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The caller receives the filled DataSet only after both output values have been
            ' copied back.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    '''  pr_x_GetChequeReturnAcHolder
    ''' </summary>
    ''' <param name="p_accountheadid">p_accountheadid</param>
    ''' <param name="p_successflag">p_successflag</param>
     Public Shared Function pr_x_GetChequeReturnAcHolder(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_successflag As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Forwards with no transaction and the default connection; p_successflag is an Integer,
         ' not a Boolean, so any whole number passes through as given.
         Return pr_x_GetChequeReturnAcHolder(Nothing, return_value, p_accountheadid, p_successflag, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeReturnAcHolder(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_successflag As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         Return pr_x_GetChequeReturnAcHolder(Nothing, return_value, p_accountheadid, p_successflag, [error], debug, connectionStringName)
     End Function

     Public Shared Function pr_x_GetChequeReturnAcHolder(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_successflag As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Transaction form; the default connection name is used to create the Database, while the
         ' command itself runs on the transaction's connection.
         Return pr_x_GetChequeReturnAcHolder(transaction, return_value, p_accountheadid, p_successflag, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeReturnAcHolder(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_successflag As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetChequeReturnAcHolder")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            ' This wrapper spells the name @p_AccountHeadId while pr_x_GetChequeDetails uses
            ' @p_accountHeadId; each must match the declaration of its own procedure.
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Example: p_successflag = 1 binds Int32 1, and Nothing binds NULL; the meaning of each
        ' value is left to the procedure.
        If p_successflag.HasValue Then
            db.AddParameter(command, "@p_successFlag", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_successflag)
        Else
            db.AddParameter(command, "@p_successFlag", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As with the other wrappers, the 4000 size is set on the parameter already in the
        ' collection, before the command runs.
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                ' Executing on the caller's transaction keeps this read inside that unit of work;
                ' the transaction is neither committed nor rolled back here.
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction, the connection is left open for the caller to commit or roll
            ' back.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

     ''' <summary>
     ''' This is the full form every pr_x_GetChequeUsed overload forwards to. Any of the cheque
     ''' number, account head, account and transaction may be left empty to send NULL.
     ''' </summary>
     Public Shared Function pr_x_GetChequeUsed(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal chequenumber As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal transactionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Unlike the other wrappers, the inputs here carry no p_ prefix: both the arguments and
        ' the procedure parameters @chequeNumber, @AccountHeadId, @AccountId and @transactionId
        ' are named without it.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetChequeUsed")

        ' Parameters are added in the order return code, four inputs, @error, debug, which is the
        ' order they appear in command.Parameters.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If chequenumber.HasValue Then
            db.AddParameter(command, "@chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, chequenumber)
        Else
            db.AddParameter(command, "@chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If accountheadid.HasValue Then
            db.AddParameter(command, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(command, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If accountid.HasValue Then
            db.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Example: chequenumber = 100234 and transactionid = 88 with both account ids Nothing
        ' sends 100234, NULL, NULL and 88.
        If transactionid.HasValue Then
            db.AddParameter(command, "@transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactionid)
        Else
            db.AddParameter(command, "@transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            ' This wrapper uses lower-case @debug, matching
            ' pr_x_GetCheckLedgerAgentClientDataExistOrNot rather than the @Debug spelling of the
            ' cheque-book wrappers.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Dim dataSet As DataSet
        Try
            ' The configured timeout is applied before choosing the execution path, so both the
            ' transactional and the standalone call share it.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(command)
            Else
                dataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code and error text are read only on the success path; when
            ' ExecuteDataSet throws, neither ByRef argument is touched.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
            End If

            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped under a transaction for the same reason as in the other wrappers:
            ' the caller still needs that connection.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    '''  pr_x_GetChequeUsed
    ''' </summary>
    ''' <param name="chequenumber">chequenumber</param>
    ''' <param name="accountheadid">accountheadid</param>
    ''' <param name="accountid">accountid</param>
    ''' <param name="transactionid">transactionid</param>
     Public Shared Function pr_x_GetChequeUsed(ByRef return_value As Nullable(Of Integer), ByVal chequenumber As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal transactionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
         ' Shortest form, declared after the full form it calls; VB resolves overloads by
         ' signature, so declaration order does not matter.
         Return pr_x_GetChequeUsed(Nothing, return_value, chequenumber, accountheadid, accountid, transactionid, [error], debug, Nothing)
     End Function

     Public Shared Function pr_x_GetChequeUsed(ByRef return_value As Nullable(Of Integer), ByVal chequenumber As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal transactionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
         ' Named-connection form without a transaction; Nothing as the transaction makes the full
         ' form open and close its own connection.
         Return pr_x_GetChequeUsed(Nothing, return_value, chequenumber, accountheadid, accountid, transactionid, [error], debug, connectionStringName)
     End Function

End Class
