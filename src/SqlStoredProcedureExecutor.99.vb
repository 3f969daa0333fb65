' Runs database stored procedures for budget and depreciation reports and hands back their result
' sets as a DataSet. Each procedure has a group of overloads: the shorter ones pass Nothing for
' the transaction, the connection string name or both, and forward to the full overload, which
' does all the work. The full overload resolves an Enterprise Library Database, builds a
' stored-procedure command with one parameter per argument plus the return value, the @error text
' and the @debug flag, runs it inside or outside the caller's transaction, and then copies
' non-null output values back into the ByRef arguments before returning. No state is shared
' between calls; each call builds its own Database reference and command.
Imports System
Imports Microsoft.VisualBasic

Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common


Partial Public Class SqlStoredProcedureExecutor

#Region "Public Methods"

    ''' <summary>
    ''' Full overload for the note-wise budget report. Each optional filter is a Nullable, and a
    ''' missing value is sent as DBNull, so the procedure receives SQL NULL rather than zero. When
    ''' connectionStringName is null or empty the configured default connection is used. When
    ''' transaction is Nothing the call opens and closes its own connection. return_value and error
    ''' are written back only when the procedure yields a non-null value, so a caller that needs to
    ''' tell "not set" apart should give them a known value before the call.
    ''' </summary>
    Public Shared Function pr_i_NotewiseBudgetReport(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), financialyearid As System.Nullable(Of Int32), [month] As System.Nullable(Of Int32), parentbudgetcategoryid As System.Nullable(Of Int32), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' The Database is chosen on each call from the name picked below; the class keeps no
        ' instance of it.
        Dim db As Database
        ' IsNullOrEmpty treats both Nothing and an empty string as a request for the default name,
        ' so an empty string cannot select a named connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command calls the procedure named in this literal, and each parameter added below is
        ' matched to the procedure by its name, so the names must agree with the procedure's
        ' declared parameters.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_NotewiseBudgetReport")
        ' A ReturnValue parameter is not sent to the server, so the return_value passed in is
        ' ignored here; this slot only receives the procedure's RETURN code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each optional input has the same two-branch shape: with a value, the boxed Int32 is
        ' sent; without one, DBNull.Value is sent. For example, month = 3 and financialyearid =
        ' Nothing give @month = 3 and @FinancialYearId = NULL.
        If financialyearid.HasValue Then
            db.AddParameter(dbCommand, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)

        Else
            db.AddParameter(dbCommand, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If [month].HasValue Then
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [month])

        Else
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If parentbudgetcategoryid.HasValue Then
            db.AddParameter(dbCommand, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, parentbudgetcategoryid)

        Else
            db.AddParameter(dbCommand, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)

        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' @error is both input and output: the caller's current text goes in, and whatever the
        ' procedure assigns comes back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without an explicit size, the buffer for the returned text could be sized from the input
        ' value, so a short or empty error string would cut off the message. Setting it to 4000
        ' makes that the ceiling for the text the procedure can return.
        dbCommand.Parameters("@error").Size = 4000


        ' Nothing is sent as an explicit NULL rather than being left out. Any default the
        ' procedure declares for @debug, or for the other nullable inputs, therefore does not take
        ' effect through this path.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try
            ' The timeout is read from shared configuration rather than left at the provider
            ' default, so each call in this group waits the same configured number of seconds
            ' before the command is abandoned.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, the Database opens a connection for this call alone. With a
            ' transaction, the command runs on that transaction's connection, so its work commits
            ' or rolls back together with the caller's other statements.
            If transaction Is Nothing Then
                ' ExecuteDataSet reads every result set into the DataSet before returning. Output
                ' and return parameters are only populated once the results have been consumed,
                ' which is why they are read after this line and not before.
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand)
                ' Outputs are copied only when they are not DBNull. For example, if the procedure
                ' ends with RETURN 0 and leaves @error NULL, return_value becomes 0 while error
                ' keeps whatever the caller passed in.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    ' GetParameterValue returns Object; the assignment relies on implicit
                    ' conversion to the ByRef argument's type.
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            Else

                ' Same steps as the branch above, except that ExecuteDataSet runs the command
                ' under the caller's transaction and leaves its connection for the caller to use
                ' further.
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            End If
        Catch ex As Exception
            ' A failure during execution or output reading is rethrown to the caller. The Finally
            ' block still runs before the exception leaves the method, and ByRef arguments not yet
            ' assigned keep their input values.
            Throw ex
        Finally
            ' Closing is skipped under a transaction because the connection belongs to that
            ' transaction; closing it here would cut off the caller's remaining work on it.
            If transaction Is Nothing Then

                ' The check covers a command that never received a connection and a connection the
                ' Database already closed, so Close is reached only for a connection that is still
                ' open.
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload, with no transaction and the default connection. It forwards Nothing for
    ''' both and passes the ByRef arguments through, so the caller sees the values written back by
    ''' the full overload.
    ''' </summary>
    Public Shared Function pr_i_NotewiseTotalBudgetReport(ByRef return_value As System.Nullable(Of Int32), financialyearid As System.Nullable(Of Int32), [month] As System.Nullable(Of Int32), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_NotewiseTotalBudgetReport(Nothing, return_value, financialyearid, [month], orgelementid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with a caller-chosen connection string name but no transaction, so the full
    ''' overload manages its own connection.
    ''' </summary>
    Public Shared Function pr_i_NotewiseTotalBudgetReport(ByRef return_value As System.Nullable(Of Int32), financialyearid As System.Nullable(Of Int32), [month] As System.Nullable(Of Int32), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_i_NotewiseTotalBudgetReport(Nothing, return_value, financialyearid, [month], orgelementid, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and no connection name. The default name is used to
    ''' create the Database, while the command itself runs on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_i_NotewiseTotalBudgetReport(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), financialyearid As System.Nullable(Of Int32), [month] As System.Nullable(Of Int32), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_NotewiseTotalBudgetReport(transaction, return_value, financialyearid, [month], orgelementid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    Public Shared Function pr_i_NotewiseTotalBudgetReport(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), financialyearid As System.Nullable(Of Int32), [month] As System.Nullable(Of Int32), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This literal is the only link to the database object, so renaming the procedure means
        ' changing this string as well.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_NotewiseTotalBudgetReport")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If financialyearid.HasValue Then
            db.AddParameter(dbCommand, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)

        Else
            db.AddParameter(dbCommand, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If [month].HasValue Then
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [month])

        Else
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)

        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' As in the other full overloads, the size is set afterwards through the Parameters
        ' collection, because the AddParameter overload used here takes no size argument.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            Else

                ' Transaction path: the connection stays open afterwards because the Finally block
                ' only closes connections when no transaction was supplied.
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then

                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the zone-wise regular estimate report. amounttype is a reference
    ''' String rather than a Nullable, so when omitted it reaches the full overload as Nothing.
    ''' </summary>
    Public Shared Function pr_i_RegularBudgetEstimateReportZoneWise(ByRef return_value As System.Nullable(Of Int32), amounttype As [String], financialyearid As System.Nullable(Of Int32), parentbudgetcategoryid As System.Nullable(Of Int32), issupplementary As System.Nullable(Of Boolean), createddate As System.Nullable(Of DateTime), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_RegularBudgetEstimateReportZoneWise(Nothing, return_value, amounttype, financialyearid, parentbudgetcategoryid, issupplementary, createddate, orgelementid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with a chosen connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_i_RegularBudgetEstimateReportZoneWise(ByRef return_value As System.Nullable(Of Int32), amounttype As [String], financialyearid As System.Nullable(Of Int32), parentbudgetcategoryid As System.Nullable(Of Int32), issupplementary As System.Nullable(Of Boolean), createddate As System.Nullable(Of DateTime), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_i_RegularBudgetEstimateReportZoneWise(Nothing, return_value, amounttype, financialyearid, parentbudgetcategoryid, issupplementary, createddate, orgelementid, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_i_RegularBudgetEstimateReportZoneWise(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), amounttype As [String], financialyearid As System.Nullable(Of Int32), parentbudgetcategoryid As System.Nullable(Of Int32), issupplementary As System.Nullable(Of Boolean), createddate As System.Nullable(Of DateTime), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_RegularBudgetEstimateReportZoneWise(transaction, return_value, amounttype, financialyearid, parentbudgetcategoryid, issupplementary, createddate, orgelementid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Full overload for the zone-wise regular estimate report. It adds a string, a Boolean flag
    ''' and a date to the usual Int32 inputs. Each is still sent as NULL when absent, but for the
    ''' string that absence is detected by Nothing rather than HasValue.
    ''' </summary>
    Public Shared Function pr_i_RegularBudgetEstimateReportZoneWise(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), amounttype As [String], financialyearid As System.Nullable(Of Int32), parentbudgetcategoryid As System.Nullable(Of Int32), issupplementary As System.Nullable(Of Boolean), createddate As System.Nullable(Of DateTime), orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_RegularBudgetEstimateReportZoneWise")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Only Nothing maps to NULL here. An empty string is sent as an empty string, which the
        ' procedure receives as a value distinct from NULL.
        If amounttype IsNot Nothing Then
            db.AddParameter(dbCommand, "@amountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, amounttype)

        Else
            db.AddParameter(dbCommand, "@amountType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The size is set after either branch, so the limit applies whether or not a value was
        ' given. For a variable-length input the provider sends at most this many characters, so a
        ' longer amounttype arrives as its first 100.
        dbCommand.Parameters("@amountType").Size = 100

        If financialyearid.HasValue Then
            db.AddParameter(dbCommand, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)

        Else
            db.AddParameter(dbCommand, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If parentbudgetcategoryid.HasValue Then
            db.AddParameter(dbCommand, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, parentbudgetcategoryid)

        Else
            db.AddParameter(dbCommand, "@ParentbudgetCategoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' issupplementary = False is a real value and is sent as false; only Nothing becomes NULL,
        ' so true, false and unset remain three distinct cases for the procedure.
        If issupplementary.HasValue Then
            db.AddParameter(dbCommand, "@IsSupplementary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, issupplementary)

        Else
            db.AddParameter(dbCommand, "@IsSupplementary", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' DbType.DateTime carries the time of day as well as the date, so a createddate with a
        ' time part is sent with that time rather than as midnight.
        If createddate.HasValue Then
            db.AddParameter(dbCommand, "@CreatedDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, createddate)

        Else
            db.AddParameter(dbCommand, "@CreatedDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)

        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Both branches read the same two outputs in the same way, so any change to output
            ' handling has to be made in both.
            If transaction Is Nothing Then
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            Else

                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then

                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the category-wise depreciation report. It forwards Nothing for both
    ''' the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_i_r_categorywiseDepriciation(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_categorywiseDepriciation(Nothing, return_value, p_orgelementid, p_depriciationdate, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with a chosen connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_i_r_categorywiseDepriciation(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_categorywiseDepriciation(Nothing, return_value, p_orgelementid, p_depriciationdate, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_i_r_categorywiseDepriciation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_categorywiseDepriciation(transaction, return_value, p_orgelementid, p_depriciationdate, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Full overload for category-wise depreciation. An organisation element id and a depreciation
    ''' date are the only report inputs, and each is sent as NULL when its Nullable has no value.
    ''' </summary>
    Public Shared Function pr_i_r_categorywiseDepriciation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The literal must match the database object's name exactly, character for character, so
        ' it cannot change here unless the procedure is renamed too.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_r_categorywiseDepriciation")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' For example, p_depriciationdate = Nothing sends @p_depriciationDate as NULL. What a NULL
        ' date means for the report is decided inside the procedure, not here.
        If p_depriciationdate.HasValue Then
            db.AddParameter(dbCommand, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depriciationdate)

        Else
            db.AddParameter(dbCommand, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' The run and copy-back sequence is the same as in the budget reports: execute, then
            ' copy @RETURN_VALUE and @error into the ByRef arguments only when they are not
            ' DBNull.
            If transaction Is Nothing Then
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            Else

                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then

                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the head-wise depreciation report. It takes the same arguments as the
    ''' category-wise overloads and forwards Nothing for the transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_i_r_headwiseDepriciation(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_headwiseDepriciation(Nothing, return_value, p_orgelementid, p_depriciationdate, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with a chosen connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_i_r_headwiseDepriciation(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_headwiseDepriciation(Nothing, return_value, p_orgelementid, p_depriciationdate, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_i_r_headwiseDepriciation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_headwiseDepriciation(transaction, return_value, p_orgelementid, p_depriciationdate, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Full overload for head-wise depreciation. Its body differs from the category-wise full
    ''' overload only in the procedure name, so a change to one usually needs the same change in the
    ''' other.
    ''' </summary>
    Public Shared Function pr_i_r_headwiseDepriciation(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' As with the other procedures, the parameter names below must agree with this procedure's
        ' declared parameters, because the call matches them by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_i_r_headwiseDepriciation")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        If p_depriciationdate.HasValue Then
            db.AddParameter(dbCommand, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depriciationdate)

        Else
            db.AddParameter(dbCommand, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The timeout, execution and output copy-back follow the same order as the other full
        ' overloads; outputs are read only after ExecuteDataSet has consumed the results.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            Else

                Dim returnDataSet As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If
                Return returnDataSet
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in the other full overloads, a connection is closed here only when the call ran
            ' without a caller's transaction.
            If transaction Is Nothing Then

                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload for the item-wise depreciation report. It forwards Nothing for both the
    ''' transaction and the connection string name to the overload that takes them, passing the
    ''' ByRef arguments through so written-back values reach the caller.
    ''' </summary>
    Public Shared Function pr_i_r_itemwiseDepriciation(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), p_depriciationdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_i_r_itemwiseDepriciation(Nothing, return_value, p_orgelementid, p_depriciationdate, [error], debug, Nothing)
        Return returnDataSet
    End Function



#End Region

End Class
