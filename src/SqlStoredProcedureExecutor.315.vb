' Wraps report stored procedures so each one is run and its result sets come back as a DataSet,
' with one region per procedure and four overloads in each. The short overloads pass Nothing for
' the transaction, the connection string name, or both, and forward to the full overload, which
' does all the work. That overload picks a database from the named connection string or the
' configured default, and binds each nullable argument as its value or as SQL NULL. It then runs
' the procedure with the configured command timeout and copies the return code and the @error text
' back into the caller's ByRef variables. Who closes the connection depends on the transaction:
' without one, the method closes the connection it used; with one, the caller's connection stays
' open.
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

#Region "Stored Procedure : pr_x_r_getClosingAdjustmentCashBook"


    ''' <summary>
    ''' Runs the procedure on the default configured connection outside any transaction. After the
    ''' call, the ByRef return_value and [error] hold what the procedure reported, or keep their
    ''' earlier values where it reported NULL.
    ''' </summary>
    Public Shared Function pr_x_r_getClosingAdjustmentCashBook(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_cashbooktype As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Nothing for both the transaction and the connection name makes the full overload open
        ' and close its own connection to the default database.
        Dim returnDataSet As DataSet = pr_x_r_getClosingAdjustmentCashBook(Nothing, return_value, p_asondate, p_cashbooktype, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Same as the overload above but against a named connection string. A Nothing or empty name
    ''' still reaches the default connection, because the full overload tests the name with
    ''' String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_x_r_getClosingAdjustmentCashBook(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_cashbooktype As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getClosingAdjustmentCashBook(Nothing, return_value, p_asondate, p_cashbooktype, [error], debug, connectionStringName)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection. The caller keeps ownership
    ''' of that transaction and its connection, and the full overload never closes either.
    ''' </summary>
    Public Shared Function pr_x_r_getClosingAdjustmentCashBook(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_cashbooktype As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getClosingAdjustmentCashBook(transaction, return_value, p_asondate, p_cashbooktype, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Every other overload of this procedure forwards here. Parameters are built first, then the
    ''' command runs, and only after execution has finished are the return and output values read
    ''' back, since ADO.NET fills them in only once the results have been consumed.
    ''' </summary>
    Public Shared Function pr_x_r_getClosingAdjustmentCashBook(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_cashbooktype As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' A null or empty connectionStringName falls back to the connection string name held by
        ' the shared configuration manager, so Nothing and an empty name behave the same.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is a stored-procedure command, so the parameters added below travel to the
        ' procedure by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getClosingAdjustmentCashBook")

        ' Because the direction is ReturnValue, the incoming value of return_value is not sent to
        ' the server. The slot only receives the procedure's integer return code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A nullable argument is sent as its value when it has one and as DBNull.Value otherwise.
        ' Passing Nothing for p_asondate makes the procedure see a SQL NULL for @p_AsOnDate, not
        ' some default date.
        If (p_asondate.HasValue) Then
            db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same value-or-NULL rule for the cash book type: Nothing reaches the procedure as NULL,
        ' and any integer, including 0, is sent as given.
        If (p_cashbooktype.HasValue) Then
            db.AddParameter(dbCommand, "@p_CashBookType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashbooktype)
        Else
            db.AddParameter(dbCommand, "@p_CashBookType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is input-output. The caller's current text goes in, and whatever the procedure
        ' leaves in it comes back; if the procedure never assigns it, the same text returns.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit size so the provider can hold the text
        ' coming back. Here the returned message is limited to 4000 characters of this ANSI string
        ' type.
        dbCommand.Parameters("@error").Size = 4000
        ' An unset debug flag goes to the procedure as NULL rather than False, which leaves its
        ' meaning to the procedure.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from shared configuration rather than the provider's default. It
            ' is set before either execution branch, so both branches use it.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' With no transaction, the library supplies a connection for this call alone. With
            ' one, the command runs on the transaction's connection and becomes part of that
            ' transaction's unit of work.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The DBNull guard means a NULL return code never overwrites return_value; the
            ' caller's variable keeps whatever it held before the call.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' Same guard for @error. For example, a caller that passed "old" and got NULL back
            ' still holds "old" afterwards.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If

            ' ExecuteDataSet fills one table for each result set the procedure produced, in the
            ' order they were produced.
            Return returnDataSet

        Catch ex As Exception
            ' Exceptions reach the caller after the Finally block runs. If execution itself fails,
            ' neither ByRef argument has been assigned yet.
            Throw ex
        Finally
            ' Closes the connection only when this method owns it, meaning no transaction was
            ' given. A transaction's connection must stay open so the caller can run more commands
            ' and then commit or roll back. The Nothing and Open checks turn this into a no-op
            ' when there is no connection or it is already closed.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region "Stored Procedure : pr_x_r_getConsolidatedAverageDeposit"


    Public Shared Function pr_x_r_getConsolidatedAverageDeposit(ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Forwards with Nothing for both the transaction and the connection name, so the full
        ' overload picks the default database and manages its own connection.
        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedAverageDeposit(Nothing, return_value, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Same call against a named connection string; a Nothing or empty name still means the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedAverageDeposit(ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedAverageDeposit(Nothing, return_value, [error], debug, connectionStringName)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The full overload leaves that transaction's connection
    ''' open.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedAverageDeposit(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedAverageDeposit(transaction, return_value, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Follows the same build, execute, read-back and close sequence as the closing-adjustment
    ''' procedure above, with no date or type inputs to bind.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedAverageDeposit(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getConsolidatedAverageDeposit")

        ' As in every region, the caller's return_value is not sent; this slot only receives the
        ' code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000-character size must be set after the parameter is added, because the parameter
        ' is looked up by name in the command's collection.
        dbCommand.Parameters("@error").Size = 4000
        ' Here the debug flag is bound as @Debug with a capital D, as in the loan analysis region,
        ' while the regions that take dates use @debug. Each spelling stays as written for its
        ' procedure.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' The transaction decides whose connection is used: the caller's when given, otherwise
            ' one that belongs to this call.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has returned, and a DBNull return
            ' code leaves return_value untouched.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' A NULL @error leaves the caller's text as it was; any other value replaces it.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied; a transaction's
            ' connection is never closed here.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region "Stored Procedure : pr_x_r_getConsolidatedLoanAnalysis"


    Public Shared Function pr_x_r_getConsolidatedLoanAnalysis(ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedLoanAnalysis(Nothing, return_value, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' A named connection string selects a different configured database; a Nothing or empty name
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedLoanAnalysis(ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedLoanAnalysis(Nothing, return_value, [error], debug, connectionStringName)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Joins the caller's transaction. The connection stays open after the call, so the caller can
    ''' keep using it.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedLoanAnalysis(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedLoanAnalysis(transaction, return_value, [error], debug, Nothing)

        Return returnDataSet

    End Function

    Public Shared Function pr_x_r_getConsolidatedLoanAnalysis(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name passed to the command must match the database procedure exactly; the
        ' rest of the method does not depend on which procedure runs.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getConsolidatedLoanAnalysis")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag is bound as @Debug again, and Nothing is sent as NULL.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, the DataSet is filled over a connection this call owns. With
            ' one, the fill happens inside the caller's transaction.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Reading both output values after the fill is safe, because ExecuteDataSet has
            ' already consumed every result set.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule: close only a connection that is open and not tied to a caller's
            ' transaction.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region "Stored Procedure : pr_x_r_getConsolidatedTrialBalance"


    ''' <summary>
    ''' Runs the trial balance procedure for a date, an org element id and a report type, on the
    ''' default connection and without a transaction. Any of the three inputs may be Nothing, and
    ''' each then reaches the procedure as NULL.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedTrialBalance(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_orgelementid As System.Nullable(Of Int32),
                ByVal p_reporttype As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' The argument order given to the full overload puts the transaction first and the
        ' connection name last; the report inputs in between keep the order of this signature.
        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedTrialBalance(Nothing, return_value, p_asondate, p_orgelementid, p_reporttype, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Same inputs against a named connection string, which falls back to the default when Nothing
    ''' or empty.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedTrialBalance(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_orgelementid As System.Nullable(Of Int32),
                ByVal p_reporttype As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedTrialBalance(Nothing, return_value, p_asondate, p_orgelementid, p_reporttype, [error], debug, connectionStringName)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default connection, leaving that connection open
    ''' afterwards.
    ''' </summary>
    Public Shared Function pr_x_r_getConsolidatedTrialBalance(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_orgelementid As System.Nullable(Of Int32),
                ByVal p_reporttype As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getConsolidatedTrialBalance(transaction, return_value, p_asondate, p_orgelementid, p_reporttype, [error], debug, Nothing)

        Return returnDataSet

    End Function

    Public Shared Function pr_x_r_getConsolidatedTrialBalance(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_orgelementid As System.Nullable(Of Int32),
                ByVal p_reporttype As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getConsolidatedTrialBalance")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing date is sent as NULL for @p_asOnDate; note the lower-case "as" in this
        ' procedure's parameter name, unlike @p_AsOnDate in the cash book region.
        If (p_asondate.HasValue) Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A missing org element id goes as NULL, and 0 goes as a real value 0, so callers must
        ' pass Nothing, not 0, to mean "no element".
        If (p_orgelementid.HasValue) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_reporttype is a nullable Boolean with three states. True and False are sent as bit
        ' values, and Nothing is sent as NULL, which the procedure sees as distinct from False.
        If (p_reporttype.HasValue) Then
            db.AddParameter(dbCommand, "@p_reportType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_reporttype)
        Else
            db.AddParameter(dbCommand, "@p_reportType", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is bound after the report inputs, with the same input-output behaviour and
        ' 4000-character limit as in the other regions.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout applies to the whole fill, however many result sets the
            ' procedure returns.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied only when it is not DBNull.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The @error text is copied only when it is not DBNull; otherwise the caller's text
            ' stays.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes a connection this call opened and never one that belongs to the caller's
            ' transaction.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region "Stored Procedure : pr_x_r_getCrossTabReportTemplet"


    ''' <summary>
    ''' Runs the cross-tab template procedure for a template report id, a date and a formula flag,
    ''' on the default connection without a transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getCrossTabReportTemplet(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_templetreportid As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_formula As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Nothing for the transaction and connection name hands connection management to the full
        ' overload.
        Dim returnDataSet As DataSet = pr_x_r_getCrossTabReportTemplet(Nothing, return_value, p_templetreportid, p_asondate, p_formula, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Same inputs against a named connection string; a Nothing or empty name means the default.
    ''' </summary>
    Public Shared Function pr_x_r_getCrossTabReportTemplet(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_templetreportid As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_formula As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getCrossTabReportTemplet(Nothing, return_value, p_templetreportid, p_asondate, p_formula, [error], debug, connectionStringName)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Runs within the caller's transaction, whose connection is left open for the caller.
    ''' </summary>
    Public Shared Function pr_x_r_getCrossTabReportTemplet(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_templetreportid As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_formula As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getCrossTabReportTemplet(transaction, return_value, p_templetreportid, p_asondate, p_formula, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Full overload that binds three report inputs, then follows the shared execute, read-back and
    ''' close sequence.
    ''' </summary>
    Public Shared Function pr_x_r_getCrossTabReportTemplet(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_templetreportid As System.Nullable(Of Int32),
                ByVal p_asondate As System.Nullable(Of DateTime),
                ByVal p_formula As System.Nullable(Of Boolean),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Global.Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getCrossTabReportTemplet")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing template report id is sent as NULL; any integer, including 0 or a negative
        ' one, is sent unchanged.
        If (p_templetreportid.HasValue) Then
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
        Else
            db.AddParameter(dbCommand, "@p_templetReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The date binds to @p_asOnDate with the same NULL rule as the trial balance region.
        If (p_asondate.HasValue) Then
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_formula is a nullable Boolean: True and False are sent as bit values, and Nothing as
        ' NULL.
        If (p_formula.HasValue) Then
            db.AddParameter(dbCommand, "@p_formula", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_formula)
        Else
            db.AddParameter(dbCommand, "@p_formula", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set on the parameter just added, so the returned @error text can be up to
        ' 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag binds as lower-case @debug here.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' The transaction, when given, decides the connection the command runs on; otherwise
            ' the library supplies one for this call only.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A DBNull return code keeps the caller's return_value.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' A NULL @error keeps the caller's earlier text.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it and it is still open.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region "Stored Procedure : pr_x_r_getCustomerNameByChartOfAccount"


    ''' <summary>
    ''' Runs the customer-name lookup for one account head id on the default connection without a
    ''' transaction. A Nothing account head id reaches the procedure as NULL, by the same
    ''' value-or-NULL rule as the other regions.
    ''' </summary>
    Public Shared Function pr_x_r_getCustomerNameByChartOfAccount(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_accountheadid As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Forwards with Nothing for both the transaction and the connection name, so the default
        ' database is used.
        Dim returnDataSet As DataSet = pr_x_r_getCustomerNameByChartOfAccount(Nothing, return_value, p_accountheadid, [error], debug, Nothing)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Same lookup against a named connection string; a Nothing or empty name still means the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_r_getCustomerNameByChartOfAccount(ByRef return_value As System.Nullable(Of Int32),
                ByVal p_accountheadid As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean),
                ByVal connectionStringName As System.String) As System.Data.DataSet

        Dim returnDataSet As DataSet = pr_x_r_getCustomerNameByChartOfAccount(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)

        Return returnDataSet

    End Function

    ''' <summary>
    ''' Runs the lookup inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getCustomerNameByChartOfAccount(ByVal transaction As System.Data.Common.DbTransaction,
                ByRef return_value As System.Nullable(Of Int32),
                ByVal p_accountheadid As System.Nullable(Of Int32),
                ByRef [error] As System.String,
                ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        ' Passes Nothing for connectionStringName, so the default configured connection is used
        ' while the command runs on the given transaction.
        Dim returnDataSet As DataSet = pr_x_r_getCustomerNameByChartOfAccount(transaction, return_value, p_accountheadid, [error], debug, Nothing)

        Return returnDataSet

    End Function

#End Region


End Class
