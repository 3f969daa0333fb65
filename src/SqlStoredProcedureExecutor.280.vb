' Wraps a set of database stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. Every procedure has several overloads: the shorter ones fill in
' Nothing for the transaction and/or the connection string name and forward to the fullest
' overload. The full overload picks a Database through the Enterprise Library DatabaseFactory,
' builds a stored-procedure command, adds one parameter per argument with Nothing mapped to
' DBNull, and runs it with or without the caller's transaction. Afterwards it copies the return
' status and any output parameters back into the caller's ByRef arguments, and it closes the
' connection only when no transaction was supplied.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_x_getNoOfNonExecutedSchedule(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_standinginstructionid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' A Nothing or empty name falls back to the configured default, so passing Nothing selects
        ' ConfigManager.ConnectionStringName, while passing "Reporting" would create a Database
        ' for that configured entry instead.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text must match the procedure's name in the database exactly, because
        ' GetStoredProcCommand sends it as the command text with CommandType StoredProcedure.
        Dim sql_sp_name As String = "pr_x_getNoOfNonExecutedSchedule"

        Dim dbCmd As Common.DbCommand = db.GetStoredProcCommand(sql_sp_name)
        ' Registers the procedure's RETURN status under @RETURN_VALUE so it can be read back after
        ' execution; the caller's incoming value is not what the procedure uses as its status.
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' A Nullable without a value is sent as DBNull.Value, so a caller passing Nothing gives
        ' the procedure SQL NULL, while passing 7 sends the integer 7.
        If p_standinginstructionid.HasValue = True Then
            db.AddParameter(dbCmd, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionid)
        Else
            db.AddParameter(dbCmd, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need a Size for the provider to allocate space for the
        ' returned text, and 4000 is the most that can come back through @error.
        dbCmd.Parameters("@error").Size = 4000
        ' Same Nothing-to-DBNull rule as the id parameter; debug = True sends 1, debug = Nothing
        ' sends NULL and leaves the choice to the procedure's own handling.
        If debug.HasValue = True Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is taken from ConfigManager on every call, so changing that setting
            ' affects all of these wrappers at once.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet
            ' Without a transaction the Database manages its own connection; with one, the command
            ' is enlisted in the caller's transaction and runs on that transaction's connection.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCmd)
            Else
                retValue = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' Output values are only available after execution. If the procedure leaves the status
            ' NULL, the caller's return_value keeps whatever it held before the call.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")))) Then
                [return_value] = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' @error is copied back only when non-null, so a caller that passed Nothing still sees
            ' Nothing if the procedure sets no message.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If

            Return retValue

        Catch ex As Exception
            ' Any failure from execution or from reading parameters propagates to the caller, and
            ' the ByRef arguments are then left as they were before the call.
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it. A connection belonging
            ' to a caller's transaction is left open so that the caller can commit or roll back.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing Then
                If dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest overload: no transaction and the default connection string, forwarding to the full
    ''' version below.
    ''' </summary>
    Public Shared Function pr_x_getOtherReceivableAmount(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getOtherReceivableAmount(Nothing, [return_value], p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Lets the caller choose a connection string name while still running outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_getOtherReceivableAmount(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getOtherReceivableAmount(Nothing, [return_value], p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string; the transaction's
    ''' connection must already be open and stays open afterwards.
    ''' </summary>
    Public Shared Function pr_x_getOtherReceivableAmount(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getOtherReceivableAmount(transaction, [return_value], p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_getOtherReceivableAmount for one account and returns its result sets, following
    ''' the same parameter, execution and clean-up sequence as the schedule procedure above.
    ''' </summary>
    Public Shared Function pr_x_getOtherReceivableAmount(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_sp_name As String = "pr_x_getOtherReceivableAmount"

        Dim dbCmd As Common.DbCommand = db.GetStoredProcCommand(sql_sp_name)
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Nothing for the account id reaches the procedure as NULL rather than as zero, so callers
        ' must not rely on 0 meaning no account.
        If p_accountid.HasValue = True Then
            db.AddParameter(dbCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sized so that up to 4000 characters of error text can be returned into the caller's
        ' error variable.
        dbCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            ' The parameter is named @Debug here but @debug elsewhere; each name is kept exactly
            ' as this procedure declares it.
            db.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet
            ' Passing a transaction makes this read see that transaction's uncommitted work,
            ' because the command runs on the transaction's connection.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCmd)
            Else
                retValue = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' Same read-back rule as the other procedures: a NULL status leaves the caller's
            ' return_value unchanged.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")))) Then
                [return_value] = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If

            ' The DataSet is returned only after both output values have been copied, so the
            ' caller sees the DataSet and the refreshed ByRef values together.
            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' The close check is repeated in every full overload; any new overload must keep it so
            ' that non-transactional calls do not leave connections open.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing Then
                If dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_getOverdueAmountAndInstallmentAmount with no transaction and
    ''' the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getOverdueAmountAndInstallmentAmount(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getOverdueAmountAndInstallmentAmount(Nothing, [return_value], p_accountid, p_date, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above but with an explicit connection string name; Nothing or empty still falls back
    ''' to the default.
    ''' </summary>
    Public Shared Function pr_x_getOverdueAmountAndInstallmentAmount(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getOverdueAmountAndInstallmentAmount(Nothing, [return_value], p_accountid, p_date, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional overload on the default connection string, forwarding Nothing as the
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_getOverdueAmountAndInstallmentAmount(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getOverdueAmountAndInstallmentAmount(transaction, [return_value], p_accountid, p_date, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_getOverdueAmountAndInstallmentAmount for an account as of a date. It passes both
    ''' values, plus the error and debug parameters, in the same order as they are added below.
    ''' </summary>
    Public Shared Function pr_x_getOverdueAmountAndInstallmentAmount(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_sp_name As String = "pr_x_getOverdueAmountAndInstallmentAmount"

        Dim dbCmd As Common.DbCommand = db.GetStoredProcCommand(sql_sp_name)
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        If p_accountid.HasValue = True Then
            db.AddParameter(dbCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The date is sent as DbType.DateTime, including its time part. Nothing becomes NULL, so a
        ' caller passing Nothing lets the procedure decide which date applies.
        If p_date.HasValue = True Then
            db.AddParameter(dbCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Error text longer than this size cannot come back through the parameter.
        dbCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet
            ' This branch mirrors the other procedures: the Database's own connection handling is
            ' used only when no transaction is given.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCmd)
            Else
                retValue = db.ExecuteDataSet(dbCmd, transaction)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")))) Then
                [return_value] = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' Reading @error happens after @RETURN_VALUE, but neither depends on the other; each
            ' is copied independently when non-null.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing Then
                If dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overload for pr_x_getPeriodicFixedDepositAnalysis without a transaction or connection name.
    ''' Unlike most procedures here, it takes no error argument.
    ''' </summary>
    Public Shared Function pr_x_getPeriodicFixedDepositAnalysis(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getPeriodicFixedDepositAnalysis(Nothing, [return_value], p_orgelementid, p_uptodate, debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds only the connection string name to the shortest form.
    ''' </summary>
    Public Shared Function pr_x_getPeriodicFixedDepositAnalysis(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getPeriodicFixedDepositAnalysis(Nothing, [return_value], p_orgelementid, p_uptodate, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getPeriodicFixedDepositAnalysis(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getPeriodicFixedDepositAnalysis(transaction, [return_value], p_orgelementid, p_uptodate, debug, Nothing)
    End Function

    Public Shared Function pr_x_getPeriodicFixedDepositAnalysis(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_uptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_sp_name As String = "pr_x_getPeriodicFixedDepositAnalysis"

        Dim dbCmd As Common.DbCommand = db.GetStoredProcCommand(sql_sp_name)
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Nothing for the org element id is sent as NULL.
        If p_orgelementid.HasValue = True Then
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' A given date such as 31 March is passed as a DateTime at midnight unless the caller
        ' supplies a time part.
        If p_uptodate.HasValue = True Then
            db.AddParameter(dbCmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            db.AddParameter(dbCmd, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Only three caller parameters are added here, so the parameter list differs from the
        ' error-reporting procedures in this class.
        If debug.HasValue = True Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCmd)
            Else
                retValue = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' The status is the only output read back. A NULL status leaves the caller's
            ' return_value as it was.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")))) Then
                [return_value] = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing Then
                If dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overload for pr_x_getRDAccuInterest. The accumulated interest amount is returned through the
    ''' ByRef p_out_accuintamount argument as well as the DataSet.
    ''' </summary>
    Public Shared Function pr_x_getRDAccuInterest(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef p_out_accuintamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getRDAccuInterest(Nothing, [return_value], p_accountid, p_out_accuintamount, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds a connection string name and runs outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_getRDAccuInterest(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef p_out_accuintamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getRDAccuInterest(Nothing, [return_value], p_accountid, p_out_accuintamount, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getRDAccuInterest(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef p_out_accuintamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getRDAccuInterest(transaction, [return_value], p_accountid, p_out_accuintamount, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_getRDAccuInterest for one account. It returns the result sets and writes the
    ''' return status, accumulated interest and error text back into the caller's ByRef arguments.
    ''' </summary>
    Public Shared Function pr_x_getRDAccuInterest(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef p_out_accuintamount As System.Nullable(Of Decimal), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_sp_name As String = "pr_x_getRDAccuInterest"

        Dim dbCmd As Common.DbCommand = db.GetStoredProcCommand(sql_sp_name)
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' The parameter name here is lower-case @p_accountid, kept as this procedure declares it.
        If p_accountid.HasValue = True Then
            db.AddParameter(dbCmd, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCmd, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The amount parameter is InputOutput, so the caller's current value is sent in and may be
        ' replaced by the procedure. It is typed DbType.Currency, so the procedure returns it as a
        ' money value.
        db.AddParameter(dbCmd, "@p_out_accuIntAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_accuintamount)
        ' The error text is also InputOutput, with the same 4000 size set just after.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(dbCmd)
            Else
                retValue = db.ExecuteDataSet(dbCmd, transaction)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")))) Then
                [return_value] = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            ' The amount is copied back only when the procedure returns a non-null value. For
            ' example, a caller holding 0 keeps 0 if the procedure leaves the output NULL, and
            ' receives the procedure's amount, such as 125.50, when one is set.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@p_out_accuIntAmount")))) Then
                p_out_accuintamount = db.GetParameterValue(dbCmd, "@p_out_accuIntAmount")
            End If

            ' Read last; its handling is the same as in the other error-reporting procedures.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing Then
                If dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overload for pr_x_getRealisedLedgerEntries filtered by an entry type string, with no
    ''' transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getRealisedLedgerEntries(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_entrytype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getRealisedLedgerEntries(Nothing, [return_value], p_entrytype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds an explicit connection string name.
    ''' </summary>
    Public Shared Function pr_x_getRealisedLedgerEntries(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_entrytype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getRealisedLedgerEntries(Nothing, [return_value], p_entrytype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getRealisedLedgerEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_entrytype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getRealisedLedgerEntries(transaction, [return_value], p_entrytype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_getRealisedLedgerEntries for one entry type and returns its result sets,
    ''' refreshing the caller's return status and error text afterwards.
    ''' </summary>
    Public Shared Function pr_x_getRealisedLedgerEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef [return_value] As System.Nullable(Of Integer), ByVal p_entrytype As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_sp_name As String = "pr_x_getRealisedLedgerEntries"

        Dim dbCmd As Common.DbCommand = db.GetStoredProcCommand(sql_sp_name)
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Only Nothing is mapped to NULL; an empty string is not Nothing and is sent as a
        ' zero-length value, so callers wanting NULL must pass Nothing.
        If p_entrytype IsNot Nothing Then
            db.AddParameter(dbCmd, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_entrytype)
        Else
            db.AddParameter(dbCmd, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The length is set after both branches, so the 50-character declared size applies whether
        ' a value or NULL was sent.
        dbCmd.Parameters("@p_EntryType").Size = 50
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output buffer for the error text, as in the other procedures.
        dbCmd.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim retValue As DataSet
            If transaction Is Nothing Then
                ' Non-transactional execution: the Database supplies the connection for this call.
                retValue = db.ExecuteDataSet(dbCmd)
            Else
                retValue = db.ExecuteDataSet(dbCmd, transaction)
            End If

            ' A NULL status keeps the caller's previous return_value.
            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")))) Then
                [return_value] = db.GetParameterValue(dbCmd, "@RETURN_VALUE")
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If

            Return retValue

        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections created for this call are closed; a transaction's connection
            ' belongs to the caller.
            If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing Then
                If dbCmd.Connection.State = ConnectionState.Open Then
                    dbCmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overload for pr_x_getReceivableDetails over an account and a from/to date range. The
    ''' p_detailorconsolidate flag is forwarded unchanged, along with Nothing for the transaction
    ''' and the connection string name.
    ''' </summary>
    Public Shared Function pr_x_getReceivableDetails(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_detailorconsolidate As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getReceivableDetails(Nothing, [return_value], p_accountid, p_fromdate, p_todate, p_detailorconsolidate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same forwarding as above, but with a caller-chosen connection string name; a Nothing
    ''' transaction means the call runs outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_getReceivableDetails(ByRef [return_value] As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_detailorconsolidate As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getReceivableDetails(Nothing, [return_value], p_accountid, p_fromdate, p_todate, p_detailorconsolidate, [error], debug, connectionStringName)
    End Function

End Class
