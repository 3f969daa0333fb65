
' Wraps several reporting and account stored procedures so that a caller gets back a DataSet, plus
' any return code, error text or output values through ByRef arguments. For each procedure, the
' shorter overloads fill in Nothing for the transaction and/or the connection name and forward to
' the fullest overload. That overload picks the database, builds a stored-procedure command, binds
' every argument (a missing Nullable becomes DBNull), runs the command and copies non-null outputs
' back to the caller. When a transaction is passed, the command joins it and the connection is
' left open for the caller. Otherwise any open connection on the command is closed at the end. A
' ByRef argument is overwritten only when the database returns something other than NULL, so each
' one acts as both an input and a result.
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    '''<summary>
    '''This is partial function for pr_x_getInterestPaidOnDepositAnalysis.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getInterestPaidOnDepositAnalysis(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Int32), p_uptodate As Nullable(Of DateTime), debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getInterestPaidOnDepositAnalysis(transaction, return_value, p_orgelementid, p_uptodate, debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getInterestPaidOnDepositAnalysis.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getInterestPaidOnDepositAnalysis(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Int32), p_uptodate As Nullable(Of DateTime), debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        'before call pre defined command
        Dim databaseClient As Database

        ' A connection name of Nothing or "" falls back to the configured default name. That is
        ' what the overloads without a connection argument pass. Any other value selects that
        ' named entry, so the same procedure can be pointed at another database without other
        ' changes.
        If String.IsNullOrEmpty(connectionStringName) Then
            databaseClient = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            databaseClient = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is built as a stored-procedure call. Its arguments are supplied through the
        ' named parameters added below, not through SQL text, so each name has to match what the
        ' procedure declares.
        Dim cmd As DbCommand = databaseClient.GetStoredProcCommand("pr_x_getInterestPaidOnDepositAnalysis")
        ' The return slot is registered with direction ReturnValue, so the value passed in is not
        ' sent to the procedure. return_value only matters afterwards, as the value kept when the
        ' result comes back NULL.
        databaseClient.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value, so the procedure receives an explicit
        ' SQL NULL. Passing the empty Nullable itself would leave the parameter without a value,
        ' which ADO.NET treats as not supplied. Example: p_orgelementid = Nothing binds NULL, and
        ' p_orgelementid = 12 binds 12.
        If Not p_orgelementid Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            databaseClient.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A Nothing cut-off date becomes NULL the same way. How a missing date is interpreted is
        ' therefore decided inside the procedure, not here.
        If Not p_uptodate Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            databaseClient.AddParameter(cmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' False and Nothing are different inputs here: False is sent as a false bit value, while
        ' Nothing is sent as NULL.
        If Not debug Is Nothing Then
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The configured timeout is set before execution, so it covers the whole call,
            ' including reading every result set into the DataSet.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' With no transaction, the library opens a connection for this call alone. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                returnDataSet = databaseClient.ExecuteDataSet(cmd)
            Else
                returnDataSet = databaseClient.ExecuteDataSet(cmd, transaction)
            End If

            ' Output and return values are only available once all result sets have been read,
            ' which ExecuteDataSet has done by this point. Example: a procedure returning 0 turns
            ' a caller's return_value of 5 into 0, but a NULL result leaves it at 5.
            If Not IsDBNull(databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            'after call pre defined command
            Return returnDataSet
        Catch ex As Exception
            ' Any failure while executing or reading outputs reaches the caller, and the Finally
            ' block runs before it does.
            Throw ex
        Finally
            ' Cleanup is skipped when a transaction was passed, because that connection belongs to
            ' the caller, who still needs it to commit or roll back. Closing it here would end the
            ' caller's transaction early.
            If transaction Is Nothing Then
                ' This guards the case where the command has no connection attached or it is
                ' already closed, so Close is only called on a connection that is actually open.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function


    '''<summary>
    '''This is partial function for pr_x_getInterestRateWiseFixedDepositAnalysis.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getInterestRateWiseFixedDepositAnalysis(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Int32), p_uptodate As Nullable(Of DateTime), debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getInterestRateWiseFixedDepositAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getInterestRateWiseFixedDepositAnalysis.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getInterestRateWiseFixedDepositAnalysis(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Int32), p_uptodate As Nullable(Of DateTime), debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getInterestRateWiseFixedDepositAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, connectionStringName)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getInterestRateWiseFixedDepositAnalysis.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getInterestRateWiseFixedDepositAnalysis(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Int32), p_uptodate As Nullable(Of DateTime), debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getInterestRateWiseFixedDepositAnalysis(transaction, return_value, p_orgelementid, p_uptodate, debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getInterestRateWiseFixedDepositAnalysis.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getInterestRateWiseFixedDepositAnalysis(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Int32), p_uptodate As Nullable(Of DateTime), debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        'before call pre defined command
        Dim databaseClient As Database

        ' Of this procedure's overloads, only the one taking connectionStringName forwards a
        ' non-empty name. The others pass Nothing and land on the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            databaseClient = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            databaseClient = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Apart from the procedure name, this method binds the same three inputs as the
        ' deposit-interest method above, so both accept identical arguments and return their
        ' results the same way.
        Dim cmd As DbCommand = databaseClient.GetStoredProcCommand("pr_x_getInterestRateWiseFixedDepositAnalysis")
        ' As above, return_value seeds the ReturnValue slot but is ignored on the way in. It
        ' survives unchanged only if the procedure's result reads back as NULL.
        databaseClient.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing p_orgelementid is sent as NULL rather than left out, so the same parameter
        ' names reach the procedure on every call whatever the caller supplies.
        If Not p_orgelementid Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            databaseClient.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A p_uptodate value is sent as a full DateTime, including its time part. A date-only
        ' value therefore arrives with midnight as its time.
        If Not p_uptodate Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            databaseClient.AddParameter(cmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The debug flag reaches the procedure in one of three states: true, false or NULL.
        If Not debug Is Nothing Then
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The configured value, in seconds, replaces the provider default. Under ADO.NET rules
            ' a value of 0 means the command may run without any time limit.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Choosing the execute overload by transaction keeps one code path for standalone and
            ' transactional callers. The returned DataSet holds one table per result set the
            ' procedure produces.
            If transaction Is Nothing Then
                returnDataSet = databaseClient.ExecuteDataSet(cmd)
            Else
                returnDataSet = databaseClient.ExecuteDataSet(cmd, transaction)
            End If

            ' GetParameterValue is read once for the NULL test and again for the assignment. The
            ' Object it returns is converted implicitly to Nullable(Of Integer) when stored in the
            ' ByRef argument.
            If Not IsDBNull(databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            'after call pre defined command
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Example: a call with transaction = Nothing closes a still-open connection here. A
            ' call inside a caller's transaction leaves the connection open, even when execution
            ' threw.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function


    '''<summary>
    '''This is partial function for pr_x_getJointDetails.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getJointDetails(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getJointDetails(Nothing, return_value, p_accountid, [error], debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getJointDetails.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getJointDetails(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getJointDetails(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getJointDetails.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getJointDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getJointDetails(transaction, return_value, p_accountid, [error], debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getJointDetails.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getJointDetails(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        'before call pre defined command
        Dim databaseClient As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            databaseClient = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            databaseClient = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Unlike the two analysis procedures, this one takes an account id and also exchanges
        ' error text with the caller, besides returning its result sets.
        Dim cmd As DbCommand = databaseClient.GetStoredProcCommand("pr_x_getJointDetails")
        databaseClient.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing p_accountid is sent as NULL. Any text the procedure then places in @error is
        ' copied back to [error] after execution.
        If Not p_accountid Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            databaseClient.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text is InputOutput, so the caller's string is sent as the starting value and
        ' may be replaced on return. It is bound as non-Unicode text, so characters outside the
        ' database code page may not survive the round trip.
        databaseClient.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size so the provider reserves room
        ' for the returned text. With 4000, a longer message is cut to 4000 characters. The size
        ' is set after AddParameter because only then does the parameter exist in cmd.Parameters.
        cmd.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = databaseClient.ExecuteDataSet(cmd)
            Else
                returnDataSet = databaseClient.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code follows the same copy-back rule as the analysis methods: it replaces
            ' return_value only when it is not NULL.
            If Not IsDBNull(databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL error leaves the caller's string untouched. So text left in a reused variable
            ' from an earlier call survives a later call whose procedure returns NULL in @error.
            If Not IsDBNull(databaseClient.GetParameterValue(cmd, "@error")) Then
                [error] = databaseClient.GetParameterValue(cmd, "@error")
            End If

            'after call pre defined command
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule as the other methods applies: only connections that this
            ' call used on its own are closed here.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLedgerDataForReconciliation.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLedgerDataForReconciliation(ByRef return_value As Nullable(Of Integer), p_reconciliationtype As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_accountid As Nullable(Of Int32), p_pendingtype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getLedgerDataForReconciliation(Nothing, return_value, p_reconciliationtype, p_accountheadid, p_fromdate, p_todate, p_accountid, p_pendingtype, [error], debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLedgerDataForReconciliation.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLedgerDataForReconciliation(ByRef return_value As Nullable(Of Integer), p_reconciliationtype As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_accountid As Nullable(Of Int32), p_pendingtype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getLedgerDataForReconciliation(Nothing, return_value, p_reconciliationtype, p_accountheadid, p_fromdate, p_todate, p_accountid, p_pendingtype, [error], debug, connectionStringName)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLedgerDataForReconciliation.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLedgerDataForReconciliation(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_reconciliationtype As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_accountid As Nullable(Of Int32), p_pendingtype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getLedgerDataForReconciliation(transaction, return_value, p_reconciliationtype, p_accountheadid, p_fromdate, p_todate, p_accountid, p_pendingtype, [error], debug, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLedgerDataForReconciliation.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLedgerDataForReconciliation(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_reconciliationtype As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32), p_fromdate As Nullable(Of DateTime), p_todate As Nullable(Of DateTime), p_accountid As Nullable(Of Int32), p_pendingtype As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        'before call pre defined command
        Dim databaseClient As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            databaseClient = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            databaseClient = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This procedure takes a type code, an account head, a date range, an account id and a
        ' pending-type code. Each one is nullable and is sent as NULL when missing.
        Dim cmd As DbCommand = databaseClient.GetStoredProcCommand("pr_x_getLedgerDataForReconciliation")
        databaseClient.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Example: p_reconciliationtype = 1 binds 1, and Nothing binds NULL. The meaning of each
        ' code lives in the procedure, not in this wrapper.
        If Not p_reconciliationtype Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_reconciliationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reconciliationtype)
        Else
            databaseClient.AddParameter(cmd, "@p_reconciliationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If Not p_accountheadid Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            databaseClient.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The two range bounds are bound independently, so either end may be NULL. The wrapper
        ' does not check that p_fromdate falls on or before p_todate, so any ordering rule is left
        ' to the procedure.
        If Not p_fromdate Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            databaseClient.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If Not p_todate Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            databaseClient.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If Not p_accountid Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            databaseClient.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Each parameter is added under the procedure's own parameter name. A name the procedure
        ' does not declare makes execution fail rather than being silently ignored.
        If Not p_pendingtype Is Nothing Then
            databaseClient.AddParameter(cmd, "@p_PendingType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pendingtype)
        Else
            databaseClient.AddParameter(cmd, "@p_PendingType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] is sent in and read back exactly as in pr_x_getJointDetails, with the same
        ' 4000-character size set on the next line.
        databaseClient.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If Not debug Is Nothing Then
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            databaseClient.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set inside the Try, so the Finally cleanup still runs if this step or
            ' the execution fails.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = databaseClient.ExecuteDataSet(cmd)
            Else
                returnDataSet = databaseClient.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code and the error text are read independently, so one can be updated
            ' while the other keeps the caller's value.
            If Not IsDBNull(databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = databaseClient.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' Example: a caller passes [error] = Nothing and the procedure sets @error to a
            ' message, so [error] becomes that message. If @error comes back NULL, [error] stays
            ' Nothing.
            If Not IsDBNull(databaseClient.GetParameterValue(cmd, "@error")) Then
                [error] = databaseClient.GetParameterValue(cmd, "@error")
            End If

            'after call pre defined command
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing happens in Finally so the connection is released even when the procedure
            ' raises an error, but only when this call owns the connection.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLoanAndAdvanceAccountDailyPosition.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLoanAndAdvanceAccountDailyPosition(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByRef p_out_overdueamount As Nullable(Of Decimal), ByRef p_out_noofinstallmentsoverdue As Nullable(Of Integer), ByRef p_out_expectedbalance As Nullable(Of Decimal), ByRef p_out_balance As Nullable(Of Decimal), ByRef p_out_defaultdate As Nullable(Of DateTime), ByRef p_out_interestoverdueamount As Nullable(Of Decimal), ByRef p_out_principleoverdueamount As Nullable(Of Decimal), ByRef p_out_npamasterid As Nullable(Of Integer), ByRef p_out_securedpercentage As Nullable(Of Decimal), ByRef p_out_unsecuredpercentage As Nullable(Of Decimal), ByRef p_out_securityamount As Nullable(Of Decimal), ByRef p_out_securedamount As Nullable(Of Decimal), ByRef p_out_unsecuredamount As Nullable(Of Decimal), ByRef p_out_securedprovision As Nullable(Of Decimal), ByRef p_out_unsecuredprovision As Nullable(Of Decimal), p_isshowrecord As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getLoanAndAdvanceAccountDailyPosition(Nothing, return_value, p_accountid, p_date, [error], debug, p_out_overdueamount, p_out_noofinstallmentsoverdue, p_out_expectedbalance, p_out_balance, p_out_defaultdate, p_out_interestoverdueamount, p_out_principleoverdueamount, p_out_npamasterid, p_out_securedpercentage, p_out_unsecuredpercentage, p_out_securityamount, p_out_securedamount, p_out_unsecuredamount, p_out_securedprovision, p_out_unsecuredprovision, p_isshowrecord, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLoanAndAdvanceAccountDailyPosition.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLoanAndAdvanceAccountDailyPosition(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByRef p_out_overdueamount As Nullable(Of Decimal), ByRef p_out_noofinstallmentsoverdue As Nullable(Of Integer), ByRef p_out_expectedbalance As Nullable(Of Decimal), ByRef p_out_balance As Nullable(Of Decimal), ByRef p_out_defaultdate As Nullable(Of DateTime), ByRef p_out_interestoverdueamount As Nullable(Of Decimal), ByRef p_out_principleoverdueamount As Nullable(Of Decimal), ByRef p_out_npamasterid As Nullable(Of Integer), ByRef p_out_securedpercentage As Nullable(Of Decimal), ByRef p_out_unsecuredpercentage As Nullable(Of Decimal), ByRef p_out_securityamount As Nullable(Of Decimal), ByRef p_out_securedamount As Nullable(Of Decimal), ByRef p_out_unsecuredamount As Nullable(Of Decimal), ByRef p_out_securedprovision As Nullable(Of Decimal), ByRef p_out_unsecuredprovision As Nullable(Of Decimal), p_isshowrecord As Nullable(Of Boolean), connectionStringName As String) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getLoanAndAdvanceAccountDailyPosition(Nothing, return_value, p_accountid, p_date, [error], debug, p_out_overdueamount, p_out_noofinstallmentsoverdue, p_out_expectedbalance, p_out_balance, p_out_defaultdate, p_out_interestoverdueamount, p_out_principleoverdueamount, p_out_npamasterid, p_out_securedpercentage, p_out_unsecuredpercentage, p_out_securityamount, p_out_securedamount, p_out_unsecuredamount, p_out_securedprovision, p_out_unsecuredprovision, p_isshowrecord, connectionStringName)
        'after call pre defined command
        Return returnDataSet
    End Function


    '''<summary>
    '''This is partial function for pr_x_getLoanAndAdvanceAccountDailyPosition.Any custome code for this functnality can be written here
    '''</summary>
    Public Shared Function pr_x_getLoanAndAdvanceAccountDailyPosition(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Int32), p_date As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), ByRef p_out_overdueamount As Nullable(Of Decimal), ByRef p_out_noofinstallmentsoverdue As Nullable(Of Integer), ByRef p_out_expectedbalance As Nullable(Of Decimal), ByRef p_out_balance As Nullable(Of Decimal), ByRef p_out_defaultdate As Nullable(Of DateTime), ByRef p_out_interestoverdueamount As Nullable(Of Decimal), ByRef p_out_principleoverdueamount As Nullable(Of Decimal), ByRef p_out_npamasterid As Nullable(Of Integer), ByRef p_out_securedpercentage As Nullable(Of Decimal), ByRef p_out_unsecuredpercentage As Nullable(Of Decimal), ByRef p_out_securityamount As Nullable(Of Decimal), ByRef p_out_securedamount As Nullable(Of Decimal), ByRef p_out_unsecuredamount As Nullable(Of Decimal), ByRef p_out_securedprovision As Nullable(Of Decimal), ByRef p_out_unsecuredprovision As Nullable(Of Decimal), p_isshowrecord As Nullable(Of Boolean)) As DataSet
        'before call pre defined command
        Dim returnDataSet As DataSet = pr_x_getLoanAndAdvanceAccountDailyPosition(transaction, return_value, p_accountid, p_date, [error], debug, p_out_overdueamount, p_out_noofinstallmentsoverdue, p_out_expectedbalance, p_out_balance, p_out_defaultdate, p_out_interestoverdueamount, p_out_principleoverdueamount, p_out_npamasterid, p_out_securedpercentage, p_out_unsecuredpercentage, p_out_securityamount, p_out_securedamount, p_out_unsecuredamount, p_out_securedprovision, p_out_unsecuredprovision, p_isshowrecord, Nothing)
        'after call pre defined command
        Return returnDataSet
    End Function


End Class
