' Exposes a set of reporting stored procedures as shared functions, each returning the procedure's
' result sets as a DataSet. For each procedure, one full overload picks a database from a
' connection-string name or the configured default. It then binds every argument as a named
' parameter, with Nothing sent as DBNull, and runs the command either on its own or inside a
' caller's transaction. Afterwards it copies the RETURN code and the @error output back through
' ByRef arguments. The shorter overloads only supply Nothing for the transaction, the
' connection-string name or both, and delegate to the full overload. The functions keep no state
' of their own between calls; ConfigManager settings are read fresh on each call.
Option Strict On
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Public Partial Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full wrapper for pr_x_r_profitAndLossDayBook and the only overload of that name in this
    ''' file, so callers pass transaction and connectionStringName explicitly; Nothing for both
    ''' gives a standalone call on the default database.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        ' Nothing and an empty string both fall back to ConfigManager.ConnectionStringName, so ""
        ' behaves exactly like Nothing; any other name has to exist in configuration, or
        ' CreateDatabase fails before a command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are added by name, so their order here need not follow the procedure's
        ' declaration, but every name must match a parameter the procedure defines.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_profitAndLossDayBook")
        ' A ReturnValue parameter ignores the value given to it, so the incoming return_value has
        ' no effect on the call; the parameter only receives the procedure's RETURN code after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Nothing is sent as DBNull.Value, which passes SQL NULL explicitly instead of leaving the
        ' parameter unsupplied; every optional input in this file follows the same pattern.
        If Not p_asondate Is Nothing Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so whatever text the caller holds in [error] is sent in and can
        ' be replaced by the procedure's output.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' A variable-length output string needs an explicit Size so the provider can allocate the
        ' returned value; output text longer than 4000 characters comes back cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager on each call and replaces the provider
            ' default for this command only.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As System.Data.DataSet

            ' Without a transaction the library runs the command on a connection it manages
            ' itself; with one, the command is enlisted in it and runs on that transaction's
            ' connection.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output parameters are read only after ExecuteDataSet returns, so a failed execution
            ' jumps to Catch and leaves return_value untouched. The IsDBNull test also keeps the
            ' caller's value when the output is NULL, because converting DBNull to Nullable(Of
            ' Integer) with CType would throw.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Same guard for @error: if the caller passed "x" and the procedure leaves @error
            ' NULL, [error] still reads "x" afterwards, so callers should not assume a stale
            ' message was cleared.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally

            ' Only standalone calls close the connection here; with a transaction the connection
            ' belongs to the caller, who still needs it open to commit or roll back. The Nothing
            ' and State checks avoid touching a connection that was never attached or is already
            ' closed.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Standalone call on the default database; identical to calling the full overload with Nothing
    ''' for transaction and connectionStringName.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossStatement(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isprovisional As System.Nullable(Of Boolean), ByVal p_showprofitlossonly As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_profitAndLossStatement(Nothing, return_value, p_asondate, p_orgelementid, p_isprovisional, p_showprofitlossonly, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call on a named database; Nothing or "" for connectionStringName still resolves
    ''' to the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossStatement(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isprovisional As System.Nullable(Of Boolean), ByVal p_showprofitlossonly As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_r_profitAndLossStatement(Nothing, return_value, p_asondate, p_orgelementid, p_isprovisional, p_showprofitlossonly, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database; committing, rolling back and
    ''' closing that connection stay with the caller.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossStatement(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isprovisional As System.Nullable(Of Boolean), ByVal p_showprofitlossonly As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_profitAndLossStatement(transaction, return_value, p_asondate, p_orgelementid, p_isprovisional, p_showprofitlossonly, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full wrapper for pr_x_r_profitAndLossStatement, following the same resolve, bind, execute,
    ''' read-outputs and clean-up sequence as the day-book wrapper, with three more optional inputs.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossStatement(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isprovisional As System.Nullable(Of Boolean), ByVal p_showprofitlossonly As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_profitAndLossStatement")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If Not p_asondate Is Nothing Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' An organisation element of Nothing is sent as NULL, not 0, so the procedure can tell "no
        ' value" apart from an id of zero.
        If Not p_orgelementid Is Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' Both Boolean flags are effectively three-state: True, False, or Nothing sent as NULL,
        ' leaving the procedure to decide how NULL is treated.
        If Not p_isprovisional Is Nothing Then
            db.AddParameter(dbCommand, "@p_isProvisional", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_isprovisional)
        Else
            db.AddParameter(dbCommand, "@p_isProvisional", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_showprofitlossonly Is Nothing Then
            db.AddParameter(dbCommand, "@p_showProfitLossOnly", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_showprofitlossonly)
        Else
            db.AddParameter(dbCommand, "@p_showProfitLossOnly", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' [error] is bound after all report inputs and before @debug; names, not positions, tie
        ' these to the procedure, so reordering these calls does not change the call.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Only the timeout, execution and output reads sit inside Try, so the Finally cleanup runs
        ' whether they succeed or throw; failures while building parameters above happen before
        ' any execution.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As System.Data.DataSet

            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            ' The exception is passed on to the caller after the Finally block has run, so
            ' standalone connections are already closed when the caller sees it.
            Throw ex
        Finally

            ' Same ownership rule as the other wrappers: close only when this method, not a
            ' caller's transaction, owns the connection.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Standalone call on the default database for pr_x_r_queryOnAmount; delegates with Nothing for
    ''' transaction and connectionStringName.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmount(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_queryOnAmount(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_amount, p_amount2, p_condition, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call on a named database; an empty name behaves like Nothing and selects the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmount(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_r_queryOnAmount(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_amount, p_amount2, p_condition, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database; the connection is left open
    ''' for the caller.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmount(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_queryOnAmount(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_amount, p_amount2, p_condition, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full wrapper for pr_x_r_queryOnAmount, binding an account head, a date range, two amounts
    ''' and a one-character condition before executing.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmount(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_queryOnAmount")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If Not p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' The two dates are independent: either can be Nothing and is then sent as NULL, and
        ' nothing here checks that p_fromdate is not after p_todate.
        If Not p_fromdate Is Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_todate Is Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_amount Is Nothing Then
            ' DbType.Currency maps to SQL Server's money type, so each amount is sent as money,
            ' which keeps four decimal places, rather than with the Decimal's own scale.
            db.AddParameter(dbCommand, "@p_amount", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_amount", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_amount2 Is Nothing Then
            db.AddParameter(dbCommand, "@p_amount2", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_amount2)
        Else
            db.AddParameter(dbCommand, "@p_amount2", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' p_condition is a String, so an empty string is not Nothing and is sent as an empty
        ' value; only Nothing becomes SQL NULL.
        If Not p_condition Is Nothing Then
            db.AddParameter(dbCommand, "@p_condition", DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_condition)
        Else
            db.AddParameter(dbCommand, "@p_condition", DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Size 1 fixes the parameter at one character, so SqlClient sends only the first character
        ' of a longer value; for "ab" the procedure receives "a".
        dbCommand.Parameters("@p_condition").Size = 1
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As System.Data.DataSet

            ' The choice between the two ExecuteDataSet overloads decides who owns the connection,
            ' which is why the Finally test repeats the same transaction check.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' The procedure's message replaces [error] only when it is not NULL; with a
            ' transaction, callers typically read it before deciding to commit.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally

            ' Standalone calls release their connection here; transactional calls leave it open
            ' for the caller.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Standalone call on the default database for pr_x_r_queryOnAmountBalance, with the same
    ''' argument list as pr_x_r_queryOnAmount.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmountBalance(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_queryOnAmountBalance(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_amount, p_amount2, p_condition, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call on a named database; Nothing or "" falls back to the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmountBalance(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_r_queryOnAmountBalance(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_amount, p_amount2, p_condition, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database; the caller closes the
    ''' connection.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmountBalance(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_queryOnAmountBalance(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_amount, p_amount2, p_condition, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full wrapper for pr_x_r_queryOnAmountBalance; only the procedure name differs from the
    ''' pr_x_r_queryOnAmount wrapper, so a change to either parameter list has to be matched in both
    ''' the procedure and this binding.
    ''' </summary>
    Public Shared Function pr_x_r_queryOnAmountBalance(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_amount As System.Nullable(Of Decimal), ByVal p_amount2 As System.Nullable(Of Decimal), ByVal p_condition As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is resolved on the server at execution, so a missing or renamed
        ' procedure surfaces as an exception from ExecuteDataSet, not here.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_queryOnAmountBalance")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If Not p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_fromdate Is Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_todate Is Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        ' Both amounts go as money; either may be Nothing and becomes NULL, so a single-amount
        ' query can pass Nothing for p_amount2.
        If Not p_amount Is Nothing Then
            db.AddParameter(dbCommand, "@p_amount", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_amount", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_amount2 Is Nothing Then
            db.AddParameter(dbCommand, "@p_amount2", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_amount2)
        Else
            db.AddParameter(dbCommand, "@p_amount2", DbType.Currency, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_condition Is Nothing Then
            db.AddParameter(dbCommand, "@p_condition", DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_condition)
        Else
            db.AddParameter(dbCommand, "@p_condition", DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' One character again: a multi-character condition is cut to its first character before it
        ' reaches the procedure.
        dbCommand.Parameters("@p_condition").Size = 1
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As System.Data.DataSet

            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Skipping NULL outputs keeps return_value as the caller passed it, so a caller that
            ' starts from Nothing can tell "no RETURN code read" from a real code such as 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally

            ' Closes only a connection this call opened and that is still open; a supplied
            ' transaction's connection is left alone.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Runs the dormant-account reactivation register for one account head. return_value and
    ''' error change only when the call completes.
    ''' </summary>
    Public Shared Function pr_x_r_reactivationDormantAccountRegister(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        ' Full overload for pr_x_r_reactivationDormantAccountRegister; the shorter overloads
        ' further down delegate to it.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Binds the RETURN code, a single optional account head, the @error text and the @debug
        ' flag, mirroring the other wrappers' parameter handling.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_reactivationDormantAccountRegister")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' An account head of Nothing is sent as NULL rather than skipped, so the procedure always
        ' receives @p_accountHeadId.
        If Not p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] text is sent in as the initial value of the InputOutput parameter
        ' before execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As System.Data.DataSet

            ' Same connection ownership split as elsewhere: standalone execution without a
            ' transaction, enlisted execution with one.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Beyond the completed-call rule, a NULL RETURN or @error output also leaves the
            ' corresponding ByRef argument as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally

            ' The caller's transaction keeps its connection open; only standalone calls close it
            ' here.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Standalone call on the default database; passes Nothing for both transaction and
    ''' connectionStringName.
    ''' </summary>
    Public Shared Function pr_x_r_reactivationDormantAccountRegister(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_reactivationDormantAccountRegister(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call on a named database; an empty or Nothing name uses the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_reactivationDormantAccountRegister(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_x_r_reactivationDormantAccountRegister(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default database; committing and closing remain
    ''' the caller's job.
    ''' </summary>
    Public Shared Function pr_x_r_reactivationDormantAccountRegister(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_r_reactivationDormantAccountRegister(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

End Class
