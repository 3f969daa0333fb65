' Runs a set of stored procedures through shared functions of SqlStoredProcedureExecutor, each
' returning the procedure's result sets as a DataSet and copying output and return values back
' through ByRef arguments. Where a procedure has shorter overloads, they fill in Nothing for the
' transaction and/or the connection string name and forward to the fullest overload, which does
' the work. That overload picks a Database from the named or configured connection string and
' builds a stored-procedure command with one parameter per argument, mapping absent values to
' DBNull. It runs the command alone or inside the caller's transaction with the configured
' timeout, then reads back the output values that are not NULL. A connection is closed here only
' when no transaction was given; with a transaction the connection stays open for the caller.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_getFdInterestRateForDoubleBenifit"
''' <summary>
''' Runs pr_x_getFdInterestRateForDoubleBenifit and returns its result sets, with the computed rate
''' coming back through p_out_interestrate and the procedure's status through return_value. Pass
''' Nothing for transaction to run on a connection of its own, or an open transaction to run inside
''' it. Pass Nothing or an empty string for connectionStringName to use the configured default. Both
''' ByRef values keep their entry values when the procedure returns NULL for them or when execution
''' throws.
''' </summary>
Public Shared Function pr_x_getFdInterestRateForDoubleBenifit( _
                                                            ByVal transaction As DbTransaction, _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_period As System.Nullable(Of Int32), _
                                                                ByVal p_periodunit As System.Nullable(Of Int32), _
                                                                ByVal p_compoundingfrequency As System.Nullable(Of Int32), _
                                                                ByRef p_out_interestrate As System.Nullable(Of Decimal), _
                                                                ByVal debug As System.Nullable(Of Boolean), _
                                                                ByVal connectionStringName As String) As DataSet

        ' The Database object supplies the provider, the connection string and the parameter
        ' helpers used for the rest of the call.
        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured name. Any
        ' other string must name a connection string the factory can resolve, or CreateDatabase
        ' throws before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets CommandType to StoredProcedure, so only the procedure name
        ' goes in CommandText and the arguments travel solely as the parameters added below.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getFdInterestRateForDoubleBenifit")

        ' A ReturnValue parameter receives the integer from the procedure's RETURN statement and
        ' is not sent to the server, so the incoming return_value has no effect on the call. The
        ' parameter names must match the names the procedure declares, because stored-procedure
        ' parameters are bound by name.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is mapped the same way: a present value is sent as is, and an absent
        ' one is sent as DBNull.Value so the procedure receives SQL NULL. A parameter whose Value
        ' is Nothing would instead count as not supplied and take the procedure's default.
        If p_period.HasValue Then
            db.AddParameter(command, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_period)
        Else
            db.AddParameter(command, "@p_period", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_periodunit.HasValue Then
            db.AddParameter(command, "@p_periodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
        Else
            db.AddParameter(command, "@p_periodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_compoundingfrequency.HasValue Then
            db.AddParameter(command, "@p_compoundingFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_compoundingfrequency)
        Else
            db.AddParameter(command, "@p_compoundingFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The rate is InputOutput, so whatever p_out_interestrate holds on entry is also sent in,
        ' and the procedure may read or overwrite it.
        db.AddParameter(command, "@p_out_interestRate", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestrate)
        ' Scale is reached through the IDbDataParameter interface and declares two decimal places
        ' for the rate. It can only be set after AddParameter, because the parameter has to be in
        ' the collection before it can be looked up by name.
        DirectCast(command.Parameters("@p_out_interestRate"), IDbDataParameter).Scale = CByte(2)
        ' A Nothing debug flag becomes SQL NULL, which leaves the procedure to decide how a NULL
        ' flag behaves.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            ' The timeout is read from configuration on every call, so one setting governs every
            ' procedure run through these methods.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, ExecuteDataSet opens a connection, fills the DataSet and
            ' releases the connection itself. With a transaction, the command runs on the
            ' transaction's connection, so its work commits or rolls back together with the
            ' caller's other statements.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Output values are read only after the DataSet has been filled, because output and
            ' return parameters are set once the results have been consumed. GetParameterValue is
            ' called twice, once for the DBNull test and once for the value.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' DirectCast of a boxed Int32 to Nullable(Of Int32) unboxes directly, but a DBNull
                ' would fail the cast, which is why the test above guards it. Example: a procedure
                ' ending in RETURN 0 sets return_value to 0.
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' When the procedure leaves the rate NULL, p_out_interestrate keeps the value it had
            ' on entry. A caller that needs to detect that case should pass Nothing in.
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_interestRate")) Then
                p_out_interestrate = DirectCast(db.GetParameterValue(command, "@p_out_interestRate"), System.Nullable(Of Decimal))
            End If

            Return ds

        Catch e As Exception

            ' The exception reaches the caller with its original type. No ByRef argument has been
            ' written yet if the failure came from execution.
            Throw e
        Finally
            ' The connection is closed only when this method owns it. With a supplied transaction
            ' the connection belongs to the caller and must stay open for the later commit or
            ' rollback.
            If transaction Is Nothing Then
                ' Connection may be Nothing or already closed at this point, for example when
                ' execution failed before a connection was assigned, so both conditions are
                ' checked before Close.
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_x_getGlBalanceByAccountHeadId"
''' <summary>
''' This is the shortest overload: it uses no transaction and the configured connection string.
''' </summary>
Public Shared Function pr_x_getGlBalanceByAccountHeadId( _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_accountheadid As System.Nullable(Of Int32), _
                                                                ByVal p_date As System.Nullable(Of DateTime), _
                                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                ByRef p_out_glbalance As System.Nullable(Of Decimal), _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Nine arguments select the full overload. The leading Nothing means no transaction, and
        ' the trailing Nothing means the default connection string.
        Return pr_x_getGlBalanceByAccountHeadId(Nothing, return_value, p_accountheadid, p_date, p_orgelementid, p_out_glbalance, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call against a named connection string. Nothing or an empty name still falls back to
    ''' the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_getGlBalanceByAccountHeadId( _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_accountheadid As System.Nullable(Of Int32), _
                                                                ByVal p_date As System.Nullable(Of DateTime), _
                                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                ByRef p_out_glbalance As System.Nullable(Of Decimal), _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean), _
                                                                ByVal connectionStringName As String) As DataSet

        Return pr_x_getGlBalanceByAccountHeadId(Nothing, return_value, p_accountheadid, p_date, p_orgelementid, p_out_glbalance, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, using the configured connection string.
    ''' </summary>
    Public Shared Function pr_x_getGlBalanceByAccountHeadId( _
                                                                ByVal transaction As DbTransaction, _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_accountheadid As System.Nullable(Of Int32), _
                                                                ByVal p_date As System.Nullable(Of DateTime), _
                                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                ByRef p_out_glbalance As System.Nullable(Of Decimal), _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_getGlBalanceByAccountHeadId(transaction, return_value, p_accountheadid, p_date, p_orgelementid, p_out_glbalance, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload for pr_x_getGlBalanceByAccountHeadId. It sends the account head, date and org
    ''' element as inputs and reads back a balance, an error text and the return status through the
    ''' ByRef arguments. Each ByRef value is overwritten only if the procedure returns a non-NULL
    ''' value for it.
    ''' </summary>
    Public Shared Function pr_x_getGlBalanceByAccountHeadId( _
                                                                ByVal transaction As DbTransaction, _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_accountheadid As System.Nullable(Of Int32), _
                                                                    ByVal p_date As System.Nullable(Of DateTime), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByRef p_out_glbalance As System.Nullable(Of Decimal), _
                                                                    ByRef [error] As String, _
                                                                    ByVal debug As System.Nullable(Of Boolean), _
                                                                    ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getGlBalanceByAccountHeadId")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_date.HasValue Then
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' DbType.Currency maps to the SQL money type, which holds four decimal places. The value
        ' read back is a Decimal, matching p_out_glbalance.
        db.AddParameter(command, "@p_out_GlBalance", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_glbalance)
        ' The error text is InputOutput as well, so a non-empty [error] on entry is sent to the
        ' procedure. A Nothing [error] leaves the parameter's Value as Nothing rather than DBNull.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit Size, and SqlClient rejects a variable-length output
        ' parameter with size 0. The value 4000 caps the returned text, so a longer message comes
        ' back cut to 4000 characters.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The balance is copied back only when it is not NULL. For example, a returned money
            ' value of 1520.50 arrives as a Decimal and is assigned unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_GlBalance")) Then
                p_out_glbalance = DirectCast(db.GetParameterValue(command, "@p_out_GlBalance"), System.Nullable(Of Decimal))
            End If

            ' A NULL error text leaves [error] as the caller set it, so an error string from an
            ' earlier call survives unless the caller clears it first.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            ' The DataSet holds one DataTable per result set the procedure selected, in order. A
            ' procedure that selects nothing yields a DataSet with no tables.
            Return ds

        Catch e As Exception

            Throw e
        Finally
            ' Same ownership rule as the other procedures: only a connection opened without a
            ' caller transaction is closed here.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_x_getIbtMapped"
''' <summary>
''' Convenience overload for pr_x_getIbtMapped that uses no transaction and the default connection
''' string.
''' </summary>
Public Shared Function pr_x_getIbtMapped( _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByRef p_outheadnamewithac As String, _
                                                                    ByRef [error] As String, _
                                                                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_getIbtMapped(Nothing, return_value, p_orgelementid, p_outheadnamewithac, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses a named connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_x_getIbtMapped( _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByRef p_outheadnamewithac As String, _
                                                                    ByRef [error] As String, _
                                                                    ByVal debug As System.Nullable(Of Boolean), _
                                                                    ByVal connectionStringName As String) As DataSet

        Return pr_x_getIbtMapped(Nothing, return_value, p_orgelementid, p_outheadnamewithac, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses the caller's transaction and the default connection string. Execution runs on the
    ''' transaction's connection, whichever connection string the Database was created from.
    ''' </summary>
    Public Shared Function pr_x_getIbtMapped( _
                                                                ByVal transaction As DbTransaction, _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByRef p_outheadnamewithac As String, _
                                                                    ByRef [error] As String, _
                                                                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_getIbtMapped(transaction, return_value, p_orgelementid, p_outheadnamewithac, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload for pr_x_getIbtMapped. It takes an org element id and, besides the result
    ''' sets, returns a head name text and an error text through ByRef strings.
    ''' </summary>
    Public Shared Function pr_x_getIbtMapped( _
                                                                ByVal transaction As DbTransaction, _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByRef p_outheadnamewithac As String, _
                                                                    ByRef [error] As String, _
                                                                    ByVal debug As System.Nullable(Of Boolean), _
                                                                    ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getIbtMapped")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The head name is an InputOutput string, so like the error text it needs a Size. Values
        ' longer than 4000 characters are cut to that length on the way back.
        db.AddParameter(command, "@p_outHeadNameWithAc", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outheadnamewithac)
        command.Parameters("@p_outHeadNameWithAc").Size = 4000
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The DBNull check has to come first, because CStr cannot convert DBNull and would
            ' throw an InvalidCastException.
            If Not IsDBNull(db.GetParameterValue(command, "@p_outHeadNameWithAc")) Then
                p_outheadnamewithac = CStr(db.GetParameterValue(command, "@p_outHeadNameWithAc"))
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            ' Returning from inside Try still runs Finally, so the connection check happens after
            ' the DataSet is handed back.
            Return ds

        Catch e As Exception

            Throw e
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_x_getIncomeExpenseLedger"
''' <summary>
''' Convenience overload for pr_x_getIncomeExpenseLedger that uses no transaction and the default
''' connection string.
''' </summary>
Public Shared Function pr_x_getIncomeExpenseLedger( _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_fromdate As System.Nullable(Of DateTime), _
                                                                ByVal p_todate As System.Nullable(Of DateTime), _
                                                                ByVal p_incomeexpenseflag As String, _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_getIncomeExpenseLedger(Nothing, return_value, p_fromdate, p_todate, p_incomeexpenseflag, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getIncomeExpenseLedger( _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_fromdate As System.Nullable(Of DateTime), _
                                                                ByVal p_todate As System.Nullable(Of DateTime), _
                                                                ByVal p_incomeexpenseflag As String, _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean), _
                                                                ByVal connectionStringName As String) As DataSet

        Return pr_x_getIncomeExpenseLedger(Nothing, return_value, p_fromdate, p_todate, p_incomeexpenseflag, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction overload; the dates and the flag are passed through untouched.
    ''' </summary>
    Public Shared Function pr_x_getIncomeExpenseLedger( _
                                                            ByVal transaction As DbTransaction, _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_fromdate As System.Nullable(Of DateTime), _
                                                                ByVal p_todate As System.Nullable(Of DateTime), _
                                                                ByVal p_incomeexpenseflag As String, _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_getIncomeExpenseLedger(transaction, return_value, p_fromdate, p_todate, p_incomeexpenseflag, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload for pr_x_getIncomeExpenseLedger. It sends a date range and a one-character
    ''' flag, returns the ledger rows as result sets, and copies back the return status and error
    ''' text. Nothing here checks that p_fromdate comes before p_todate; the procedure receives the
    ''' dates as given.
    ''' </summary>
    Public Shared Function pr_x_getIncomeExpenseLedger( _
                                                            ByVal transaction As DbTransaction, _
                                                            ByRef return_value As System.Nullable(Of Int32), _
                                                                ByVal p_fromdate As System.Nullable(Of DateTime), _
                                                                ByVal p_todate As System.Nullable(Of DateTime), _
                                                                ByVal p_incomeexpenseflag As String, _
                                                                ByRef [error] As String, _
                                                                ByVal debug As System.Nullable(Of Boolean), _
                                                                ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getIncomeExpenseLedger")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Either date may be absent. An absent date is sent as SQL NULL, and the procedure decides
        ' how an open-ended range is treated.
        If p_fromdate.HasValue Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Strings are tested with IsNot Nothing rather than HasValue. Nothing becomes SQL NULL,
        ' but an empty string is sent as an empty value, not as NULL.
        If p_incomeexpenseflag IsNot Nothing Then
            db.AddParameter(command, "@p_IncomeExpenseFlag", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_incomeexpenseflag)
        Else
            db.AddParameter(command, "@p_IncomeExpenseFlag", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size 1 matches a single-character fixed-length parameter, and a longer input is trimmed
        ' to Size, so a flag such as "IE" reaches the procedure as "I". Size is set after the If
        ' so it applies on both branches.
        command.Parameters("@p_IncomeExpenseFlag").Size = 1
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' This procedure has no other outputs, so the error text and the return status are the
            ' only values copied back.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return ds

        Catch e As Exception

            Throw e
        Finally
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_x_getInterestDependOnPeriod"
''' <summary>
''' Convenience overload for pr_x_getInterestDependOnPeriod that uses no transaction and the default
''' connection string.
''' </summary>
Public Shared Function pr_x_getInterestDependOnPeriod( _
                                                        ByRef return_value As System.Nullable(Of Int32), _
                                                            ByVal periodunit As String, _
                                                            ByVal fromdate As System.Nullable(Of DateTime), _
                                                            ByVal todate As System.Nullable(Of DateTime), _
                                                            ByRef [error] As String, _
                                                            ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_getInterestDependOnPeriod(Nothing, return_value, periodunit, fromdate, todate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getInterestDependOnPeriod( _
                                                        ByRef return_value As System.Nullable(Of Int32), _
                                                            ByVal periodunit As String, _
                                                            ByVal fromdate As System.Nullable(Of DateTime), _
                                                            ByVal todate As System.Nullable(Of DateTime), _
                                                            ByRef [error] As String, _
                                                            ByVal debug As System.Nullable(Of Boolean), _
                                                            ByVal connectionStringName As String) As DataSet

        Return pr_x_getInterestDependOnPeriod(Nothing, return_value, periodunit, fromdate, todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction overload that uses the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getInterestDependOnPeriod( _
                                                        ByVal transaction As DbTransaction, _
                                                        ByRef return_value As System.Nullable(Of Int32), _
                                                            ByVal periodunit As String, _
                                                            ByVal fromdate As System.Nullable(Of DateTime), _
                                                            ByVal todate As System.Nullable(Of DateTime), _
                                                            ByRef [error] As String, _
                                                            ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_getInterestDependOnPeriod(transaction, return_value, periodunit, fromdate, todate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full overload for pr_x_getInterestDependOnPeriod. It sends a one-character period unit and a
    ''' date range, returns the procedure's result sets, and copies back the return status and error
    ''' text.
    ''' </summary>
    Public Shared Function pr_x_getInterestDependOnPeriod( _
                                                        ByVal transaction As DbTransaction, _
                                                        ByRef return_value As System.Nullable(Of Int32), _
                                                            ByVal periodunit As String, _
                                                            ByVal fromdate As System.Nullable(Of DateTime), _
                                                            ByVal todate As System.Nullable(Of DateTime), _
                                                            ByRef [error] As String, _
                                                            ByVal debug As System.Nullable(Of Boolean), _
                                                            ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Unlike the other procedures here, these parameter names have no p_ prefix, and they are
        ' bound by name, so they must match the procedure exactly.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getInterestDependOnPeriod")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If periodunit IsNot Nothing Then
            db.AddParameter(command, "@PeriodUnit", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, periodunit)
        Else
            db.AddParameter(command, "@PeriodUnit", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' As with the income/expense flag, Size 1 trims longer input, so "MY" would be sent as
        ' "M".
        command.Parameters("@PeriodUnit").Size = 1
        If fromdate.HasValue Then
            db.AddParameter(command, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(command, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If todate.HasValue Then
            db.AddParameter(command, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            db.AddParameter(command, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim ds As DataSet

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' The return status and error text are read back under the same non-NULL rule as in
            ' the other procedures.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return ds

        Catch e As Exception

            Throw e
        Finally
            ' Cleanup runs whether execution succeeded or threw, so a failed call made without a
            ' transaction does not leave an open connection on the command.
            If transaction Is Nothing Then
                If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "pr_x_getInterestPaidOnDepositAnalysis"
''' <summary>
''' Shortest overload for pr_x_getInterestPaidOnDepositAnalysis. The procedure takes an org element
''' id and an up-to date, and returns only a status besides its result sets.
''' </summary>
Public Shared Function pr_x_getInterestPaidOnDepositAnalysis( _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByVal p_uptodate As System.Nullable(Of DateTime), _
                                                                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards with Nothing for the transaction and for the connection string name. This
        ' follows the pattern the other procedures use to mean no caller transaction and the
        ' configured default.
        Return pr_x_getInterestPaidOnDepositAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call against a named connection string; the name is passed through unchanged.
    ''' </summary>
    Public Shared Function pr_x_getInterestPaidOnDepositAnalysis( _
                                                                ByRef return_value As System.Nullable(Of Int32), _
                                                                    ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                                    ByVal p_uptodate As System.Nullable(Of DateTime), _
                                                                    ByVal debug As System.Nullable(Of Boolean), _
                                                                    ByVal connectionStringName As String) As DataSet

        Return pr_x_getInterestPaidOnDepositAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, connectionStringName)
    End Function

#End Region

End Class
