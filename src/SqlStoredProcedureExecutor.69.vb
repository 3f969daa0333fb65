' Runs three SQL Server stored procedures by name (pr_c_LoanInterestPosting,
' pr_c_LoanODDailyProductCal_V1 and pr_c_LoanRepayment) and returns each one's result sets as a
' DataSet, with the return status and any output values copied back through ByRef arguments. Each
' procedure has shorter overloads that fill in Nothing for the transaction, the connection string
' name or both, and then forward to one full overload. The full overload picks the Database from
' configuration, builds a stored-procedure command, binds every argument (a missing nullable
' becomes DBNull.Value), executes, copies back non-NULL outputs and closes the connection if it
' opened one. No state is shared between calls: each call creates its own Database and command.
#If Not DOTNET_V11 Then
#End If

Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data


#Region " SqlStoredProcedureExecutor "

Partial Public Class SqlStoredProcedureExecutor

    '*******************************************************************************
    'Function Name :	pr_c_LoanInterestPosting
    'Created On    :	DEC 28 2016 12:00PM
    Public Shared Function pr_c_LoanInterestPosting(ByRef return_value As Int32? _
                                                    , ByVal p_accountheadid As Int32? _
                                                    , ByVal p_orgelementid As Int32? _
                                                    , ByVal p_fromdate As DateTime? _
                                                    , ByVal p_todate As DateTime? _
                                                    , ByVal p_passofficer As Int32? _
                                                    , ByVal isnestedcalling As Boolean? _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Boolean? _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet

        ' Forwards with Nothing as the transaction, so the full overload runs the procedure on a
        ' connection of its own and closes it afterwards. The connection string name passed here
        ' still decides which configured database is used.
        Return pr_c_LoanInterestPosting(Nothing, return_value, p_accountheadid, p_orgelementid, p_fromdate, p_todate, p_passofficer, isnestedcalling, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload for callers already inside a transaction. The command joins that transaction, and
    ''' the connection stays open so the caller can commit or roll back.
    ''' </summary>
    Public Shared Function pr_c_LoanInterestPosting(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Int32? _
                                                    , ByVal p_accountheadid As Int32? _
                                                    , ByVal p_orgelementid As Int32? _
                                                    , ByVal p_fromdate As DateTime? _
                                                    , ByVal p_todate As DateTime? _
                                                    , ByVal p_passofficer As Int32? _
                                                    , ByVal isnestedcalling As Boolean? _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Boolean? _
                                                   ) As DataSet

        ' Passes Nothing for the connection string name, which the full overload resolves to the
        ' default configured database. The command itself runs on the transaction's connection, so
        ' that transaction is expected to be open against the same database.
        Return pr_c_LoanInterestPosting(transaction, return_value, p_accountheadid, p_orgelementid, p_fromdate, p_todate, p_passofficer, isnestedcalling, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Full overload that every shorter pr_c_LoanInterestPosting form ends in. return_value and
    ''' [error] are ByRef and are overwritten only after a successful execution and only when the
    ''' procedure hands back a non-NULL value. On failure, or when the value is NULL, they keep
    ''' whatever the caller passed in.
    ''' </summary>
    Public Shared Function pr_c_LoanInterestPosting(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Int32? _
                                                    , ByVal p_accountheadid As Int32? _
                                                    , ByVal p_orgelementid As Int32? _
                                                    , ByVal p_fromdate As DateTime? _
                                                    , ByVal p_todate As DateTime? _
                                                    , ByVal p_passofficer As Int32? _
                                                    , ByVal isnestedcalling As Boolean? _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Boolean? _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet

        Dim db As Database
        ' Both Nothing and an empty string fall back to the name held in configuration. Any other
        ' name must be defined in configuration, or CreateDatabase throws before a command is ever
        ' built.
        If String.IsNullOrEmpty(connectionStringName) Then
            'Get the default connection string name from config file
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName) 'DO NOT USE NEW CASTING SYNTAX HERE
        Else
            'Get the connection string name passed from Application
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' The command has the stored-procedure type, so only the parameters added below are sent.
        ' Each name must match a parameter declared by the procedure on the server.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_c_LoanInterestPosting")

        ' A ReturnValue parameter only receives the procedure's RETURN status after execution. The
        ' value given here just seeds the parameter and is not sent to the server.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input follows the same pattern: a present value is sent as it is, and
        ' Nothing becomes DBNull.Value so the procedure receives an explicit SQL NULL. For
        ' example, p_orgelementid = Nothing reaches the procedure as @p_orgElementId = NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_passofficer.HasValue Then
            db.AddParameter(cmd, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(cmd, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If isnestedcalling.HasValue Then
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is both sent and read back, so text already held in [error] goes to the procedure
        ' and may be replaced by whatever message the procedure sets.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The AddParameter call above sets no size, and a variable-length output parameter needs
        ' one to carry text back. The 4000 caps the returned message, so anything longer the
        ' procedure writes arrives cut to 4000 characters.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Everything that talks to the server sits inside Try, so the Finally block below runs
        ' after success and after failure alike.
        Try
            ' The timeout, in seconds, comes from a shared configuration value and applies to this
            ' command only. A run longer than that raises an exception that leaves through the
            ' Catch below.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim objReturnedValue As DataSet
            ' Without a transaction, ExecuteDataSet opens its own connection, fills the DataSet
            ' with every result set the procedure returns and closes the connection. With a
            ' transaction, it uses that transaction's connection and leaves it open.
            If (transaction Is Nothing) Then
                objReturnedValue = db.ExecuteDataSet(cmd)
            Else
                objReturnedValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet, because the server fills them once
            ' all result sets have been consumed. The IsDBNull check stops a NULL from replacing
            ' the caller's value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' The Object from GetParameterValue reaches Int32? through VB's implicit
                ' conversion. A procedure that ends with RETURN 0, or has no RETURN at all, sets
                ' return_value to 0.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            ' The DataSet holds one table for each result set, in the order the procedure produced
            ' them. A procedure that selects nothing yields a DataSet with no tables.
            Return objReturnedValue

        Catch ex As Exception

            ' Any failure reaches the caller here. Because the ByRef outputs are assigned only
            ' after a successful run, they still hold the caller's own values at this point.
            Throw ex
        Finally
            ' Only a connection this method owns is closed. A transaction's connection belongs to
            ' the caller, and closing it here would end the caller's transaction. The Nothing and
            ' state checks cover a command whose connection was never assigned or was already
            ' closed by ExecuteDataSet.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function 'pr_c_LoanInterestPosting

    '*******************************************************************************
    'Function Name :	pr_c_LoanODDailyProductCal_V1
    'Created On    :	March 10, 2022 02:57:30
    Public Shared Function pr_c_LoanODDailyProductCal_V1(ByRef return_value As Int32? _
                                                         , ByVal p_edate As DateTime? _
                                                         , ByVal p_accountheadid As Int32? _
                                                         , ByVal p_accounid As Int32? _
                                                        ) As DataSet

        ' Shortest form: no transaction and the default configured database. Only the return
        ' status comes back besides the DataSet.
        Return pr_c_LoanODDailyProductCal_V1(Nothing, return_value, p_edate, p_accountheadid, p_accounid, Nothing)

    End Function

    ''' <summary>
    ''' No transaction, but with a named connection string; an empty name still means the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_c_LoanODDailyProductCal_V1(ByRef return_value As Int32? _
                                                         , ByVal p_edate As DateTime? _
                                                         , ByVal p_accountheadid As Int32? _
                                                         , ByVal p_accounid As Int32? _
                                                         , ByVal connectionStringName As String _
                                                         ) As DataSet

        Return pr_c_LoanODDailyProductCal_V1(Nothing, return_value, p_edate, p_accountheadid, p_accounid, connectionStringName)

    End Function

    ''' <summary>
    ''' Transaction form using the default database; the command runs on the transaction's
    ''' connection, which is left open for the caller.
    ''' </summary>
    Public Shared Function pr_c_LoanODDailyProductCal_V1(ByVal transaction As DbTransaction _
                                                         , ByRef return_value As Int32? _
                                                         , ByVal p_edate As DateTime? _
                                                         , ByVal p_accountheadid As Int32? _
                                                         , ByVal p_accounid As Int32? _
                                                        ) As DataSet

        Return pr_c_LoanODDailyProductCal_V1(transaction, return_value, p_edate, p_accountheadid, p_accounid, Nothing)

    End Function


    Public Shared Function pr_c_LoanODDailyProductCal_V1(ByVal transaction As DbTransaction _
                                                         , ByRef return_value As Int32? _
                                                         , ByVal p_edate As DateTime? _
                                                         , ByVal p_accountheadid As Int32? _
                                                         , ByVal p_accounid As Int32? _
                                                         , ByVal connectionStringName As String _
                                                         ) As DataSet

        ' Database selection works exactly as in the other full overloads: Nothing or "" resolves
        ' to the configured default name.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'Get the default connection string name from config file
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName) 'DO NOT USE NEW CASTING SYNTAX HERE
        Else
            'Get the connection string name passed from Application
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_c_LoanODDailyProductCal_V1")

        ' return_value only seeds this parameter. The procedure's RETURN status replaces it after
        ' execution unless the status comes back NULL.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_edate = Nothing is sent as @p_EDate = NULL, leaving it to the procedure to decide what
        ' a missing date means.
        If p_edate.HasValue Then
            db.AddParameter(cmd, "@p_EDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_edate)
        Else
            db.AddParameter(cmd, "@p_EDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The parameter name is used exactly as written and must match the name the procedure
        ' declares, or the server rejects the call.
        If p_accounid.HasValue Then
            db.AddParameter(cmd, "@p_AccounId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounid)
        Else
            db.AddParameter(cmd, "@p_AccounId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim objReturnedValue As DataSet
            If (transaction Is Nothing) Then
                objReturnedValue = db.ExecuteDataSet(cmd)
            Else
                objReturnedValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' This is the only output read for this procedure. For example, a procedure ending
            ' with RETURN 1 leaves return_value = 1 for the caller.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            Return objReturnedValue

        Catch ex As Exception

            Throw ex
        Finally
            ' Closes the connection only when this call opened it, that is, when no transaction
            ' was supplied.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function 'pr_c_LoanODDailyProductCal_V1

    '*******************************************************************************
    'Function Name :	pr_c_LoanRepayment
    'Created On    :	JAN 12 2017 5:30PM
    Public Shared Function pr_c_LoanRepayment(ByRef return_value As Int32? _
                                              , ByVal p_emicalculationtype As Int32? _
                                              , ByVal p_accountheadid As Int32? _
                                              , ByVal p_accountid As Int32? _
                                              , ByVal p_expirydate As DateTime? _
                                              , ByVal p_installmentapplicationfrequency As Int16? _
                                              , ByVal p_interestcompoundingfrequency As Int16? _
                                              , ByVal p_firstinstallmentdate As DateTime? _
                                              , ByVal p_disbursedamount As Decimal? _
                                              , ByVal p_installmentamount As Decimal? _
                                              , ByVal p_interestrate As Decimal? _
                                              , ByVal p_disbursementdate As DateTime? _
                                              , ByVal p_periodinmonths As Decimal? _
                                              , ByVal p_userid As Int32? _
                                              , ByVal p_saverecord As Boolean? _
                                              , ByVal p_effectivedate As DateTime? _
                                              , ByRef p_out_emi As Decimal? _
                                              , ByRef p_out_principleinstallmentamount As Decimal? _
                                              , ByRef p_out_interestinstallmentamount As Decimal? _
                                              , ByRef [error] As String _
                                              , ByVal debug As Boolean? _
                                             ) As DataSet

        ' Forwards with no transaction and the default database. The three amount outputs and
        ' [error] are passed along ByRef, so values set by the full overload land in this caller's
        ' variables.
        Return pr_c_LoanRepayment(Nothing, return_value, p_emicalculationtype, p_accountheadid, p_accountid, p_expirydate, p_installmentapplicationfrequency, p_interestcompoundingfrequency, p_firstinstallmentdate, p_disbursedamount, p_installmentamount, p_interestrate, p_disbursementdate, p_periodinmonths, p_userid, p_saverecord, p_effectivedate, p_out_emi, p_out_principleinstallmentamount, p_out_interestinstallmentamount, [error], debug, Nothing)

    End Function

    Public Shared Function pr_c_LoanRepayment(ByRef return_value As Int32? _
                                              , ByVal p_emicalculationtype As Int32? _
                                              , ByVal p_accountheadid As Int32? _
                                              , ByVal p_accountid As Int32? _
                                              , ByVal p_expirydate As DateTime? _
                                              , ByVal p_installmentapplicationfrequency As Int16? _
                                              , ByVal p_interestcompoundingfrequency As Int16? _
                                              , ByVal p_firstinstallmentdate As DateTime? _
                                              , ByVal p_disbursedamount As Decimal? _
                                              , ByVal p_installmentamount As Decimal? _
                                              , ByVal p_interestrate As Decimal? _
                                              , ByVal p_disbursementdate As DateTime? _
                                              , ByVal p_periodinmonths As Decimal? _
                                              , ByVal p_userid As Int32? _
                                              , ByVal p_saverecord As Boolean? _
                                              , ByVal p_effectivedate As DateTime? _
                                              , ByRef p_out_emi As Decimal? _
                                              , ByRef p_out_principleinstallmentamount As Decimal? _
                                              , ByRef p_out_interestinstallmentamount As Decimal? _
                                              , ByRef [error] As String _
                                              , ByVal debug As Boolean? _
                                              , ByVal connectionStringName As String _
                                              ) As DataSet

        ' Same as the form above, but the named connection string chooses the configured database.
        Return pr_c_LoanRepayment(Nothing, return_value, p_emicalculationtype, p_accountheadid, p_accountid, p_expirydate, p_installmentapplicationfrequency, p_interestcompoundingfrequency, p_firstinstallmentdate, p_disbursedamount, p_installmentamount, p_interestrate, p_disbursementdate, p_periodinmonths, p_userid, p_saverecord, p_effectivedate, p_out_emi, p_out_principleinstallmentamount, p_out_interestinstallmentamount, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_c_LoanRepayment(ByVal transaction As DbTransaction _
                                              , ByRef return_value As Int32? _
                                              , ByVal p_emicalculationtype As Int32? _
                                              , ByVal p_accountheadid As Int32? _
                                              , ByVal p_accountid As Int32? _
                                              , ByVal p_expirydate As DateTime? _
                                              , ByVal p_installmentapplicationfrequency As Int16? _
                                              , ByVal p_interestcompoundingfrequency As Int16? _
                                              , ByVal p_firstinstallmentdate As DateTime? _
                                              , ByVal p_disbursedamount As Decimal? _
                                              , ByVal p_installmentamount As Decimal? _
                                              , ByVal p_interestrate As Decimal? _
                                              , ByVal p_disbursementdate As DateTime? _
                                              , ByVal p_periodinmonths As Decimal? _
                                              , ByVal p_userid As Int32? _
                                              , ByVal p_saverecord As Boolean? _
                                              , ByVal p_effectivedate As DateTime? _
                                              , ByRef p_out_emi As Decimal? _
                                              , ByRef p_out_principleinstallmentamount As Decimal? _
                                              , ByRef p_out_interestinstallmentamount As Decimal? _
                                              , ByRef [error] As String _
                                              , ByVal debug As Boolean? _
                                             ) As DataSet

        ' Transaction form using the default database; outputs still flow back ByRef through this
        ' call.
        Return pr_c_LoanRepayment(transaction, return_value, p_emicalculationtype, p_accountheadid, p_accountid, p_expirydate, p_installmentapplicationfrequency, p_interestcompoundingfrequency, p_firstinstallmentdate, p_disbursedamount, p_installmentamount, p_interestrate, p_disbursementdate, p_periodinmonths, p_userid, p_saverecord, p_effectivedate, p_out_emi, p_out_principleinstallmentamount, p_out_interestinstallmentamount, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Full overload for pr_c_LoanRepayment. It binds 21 parameters, and besides the DataSet five
    ''' values come back: the return status, three amounts and the error text. Each is copied to its
    ''' ByRef argument only when the server returns it non-NULL.
    ''' </summary>
    Public Shared Function pr_c_LoanRepayment(ByVal transaction As DbTransaction _
                                              , ByRef return_value As Int32? _
                                              , ByVal p_emicalculationtype As Int32? _
                                              , ByVal p_accountheadid As Int32? _
                                              , ByVal p_accountid As Int32? _
                                              , ByVal p_expirydate As DateTime? _
                                              , ByVal p_installmentapplicationfrequency As Int16? _
                                              , ByVal p_interestcompoundingfrequency As Int16? _
                                              , ByVal p_firstinstallmentdate As DateTime? _
                                              , ByVal p_disbursedamount As Decimal? _
                                              , ByVal p_installmentamount As Decimal? _
                                              , ByVal p_interestrate As Decimal? _
                                              , ByVal p_disbursementdate As DateTime? _
                                              , ByVal p_periodinmonths As Decimal? _
                                              , ByVal p_userid As Int32? _
                                              , ByVal p_saverecord As Boolean? _
                                              , ByVal p_effectivedate As DateTime? _
                                              , ByRef p_out_emi As Decimal? _
                                              , ByRef p_out_principleinstallmentamount As Decimal? _
                                              , ByRef p_out_interestinstallmentamount As Decimal? _
                                              , ByRef [error] As String _
                                              , ByVal debug As Boolean? _
                                              , ByVal connectionStringName As String _
                                             ) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'Get the default connection string name from config file
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName) 'DO NOT USE NEW CASTING SYNTAX HERE
        Else
            'Get the connection string name passed from Application
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' The command targets pr_c_LoanRepayment; every parameter below must match the names that
        ' procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_c_LoanRepayment")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_emicalculationtype.HasValue Then
            db.AddParameter(cmd, "@p_emiCalculationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_emicalculationtype)
        Else
            db.AddParameter(cmd, "@p_emiCalculationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_expirydate.HasValue Then
            db.AddParameter(cmd, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expirydate)
        Else
            db.AddParameter(cmd, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Both frequency parameters are sent as Int16, so their range is -32768 to 32767, which
        ' the Int16? argument type already enforces at the call site.
        If p_installmentapplicationfrequency.HasValue Then
            db.AddParameter(cmd, "@p_installmentApplicationFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentapplicationfrequency)
        Else
            db.AddParameter(cmd, "@p_installmentApplicationFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_interestcompoundingfrequency.HasValue Then
            db.AddParameter(cmd, "@p_interestCompoundingFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_interestcompoundingfrequency)
        Else
            db.AddParameter(cmd, "@p_interestCompoundingFrequency", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_firstinstallmentdate.HasValue Then
            db.AddParameter(cmd, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_firstinstallmentdate)
        Else
            db.AddParameter(cmd, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Currency maps these amounts to the SQL money type, which holds at most four decimal
        ' places, so finer fractions are not carried to the server.
        If p_disbursedamount.HasValue Then
            db.AddParameter(cmd, "@p_disbursedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_disbursedamount)
        Else
            db.AddParameter(cmd, "@p_disbursedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_installmentamount.HasValue Then
            db.AddParameter(cmd, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
        Else
            db.AddParameter(cmd, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The rate is sent as a plain Decimal rather than Currency; its scale is fixed just below.
        If p_interestrate.HasValue Then
            db.AddParameter(cmd, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(cmd, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Scale is set after both branches, so it applies whether a rate or NULL was added. It
        ' fixes the rate sent to two decimal places: a rate such as 10.75 passes whole, while any
        ' third or later decimal digit is not carried. The cast reaches Scale through the common
        ' IDbDataParameter interface.
        CType(cmd.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2
        If p_disbursementdate.HasValue Then
            db.AddParameter(cmd, "@p_disbursementDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_disbursementdate)
        Else
            db.AddParameter(cmd, "@p_disbursementDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' No scale is fixed for the period, unlike the rate above, so fractional values such as
        ' 1.5 months are passed with the scale the value itself has.
        If p_periodinmonths.HasValue Then
            db.AddParameter(cmd, "@p_periodInMonths", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_periodinmonths)
        Else
            db.AddParameter(cmd, "@p_periodInMonths", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_saverecord.HasValue Then
            db.AddParameter(cmd, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_saverecord)
        Else
            db.AddParameter(cmd, "@p_saveRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_effectivedate.HasValue Then
            db.AddParameter(cmd, "@p_EffectiveDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_effectivedate)
        Else
            db.AddParameter(cmd, "@p_EffectiveDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' These three amounts are InputOutput. Whatever the caller holds is sent in first, and the
        ' procedure's result replaces it afterwards. They are added as given rather than through
        ' the HasValue/DBNull pattern used for the inputs.
        db.AddParameter(cmd, "@p_out_EMI", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_emi)
        db.AddParameter(cmd, "@p_out_principleInstallmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_principleinstallmentamount)
        db.AddParameter(cmd, "@p_out_interestInstallmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestinstallmentamount)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The same 4000-character cap on the returned message applies as in
        ' pr_c_LoanInterestPosting.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim objReturnedValue As DataSet
            ' With a transaction, the procedure's writes become permanent only when the caller
            ' commits. Without one, they take effect when the procedure itself completes.
            If (transaction Is Nothing) Then
                objReturnedValue = db.ExecuteDataSet(cmd)
            Else
                objReturnedValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each output is guarded separately, so NULLs update nothing while other values still
            ' come through. For example, if the caller passes 0 for all three amounts and the
            ' procedure returns an EMI of 2500 with NULL for the principal and interest parts,
            ' then p_out_emi becomes 2500 and the other two stay 0.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_EMI")) Then
                p_out_emi = db.GetParameterValue(cmd, "@p_out_EMI")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_principleInstallmentAmount")) Then
                p_out_principleinstallmentamount = db.GetParameterValue(cmd, "@p_out_principleInstallmentAmount")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_interestInstallmentAmount")) Then
                p_out_interestinstallmentamount = db.GetParameterValue(cmd, "@p_out_interestInstallmentAmount")
            End If
            ' The error text is read last. A non-NULL message replaces [error] even when the
            ' amounts above were also set, so callers should check it alongside return_value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            ' The DataSet is returned only after every output has been copied, so a caller that
            ' receives it can also rely on the ByRef values being final.
            Return objReturnedValue

        Catch ex As Exception

            ' The Finally block still runs before the exception leaves this method, so a
            ' connection this method opened is closed even on failure.
            Throw ex
        Finally
            ' As in the other procedures, a connection supplied through a transaction is never
            ' closed here, and ownership stays with the caller.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Function 'pr_c_LoanRepayment


End Class 'SqlStoredProcedureExecutor
#End Region
