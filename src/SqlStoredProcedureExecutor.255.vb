' Runs three stored procedures through the Enterprise Library Database abstraction and hands back
' what they select as a DataSet, while copying the return code and output parameters back into the
' caller's ByRef arguments. Each full-signature function follows the same steps: pick a database
' from a connection string name, build a stored-procedure command, bind every argument as a typed
' parameter, execute inside or outside a caller's transaction, read back outputs, and close its
' own connection. The shorter Pr_x_SaveUpdateBackDatedEntry and pr_x_SavingDailyBalances overloads
' only fill in Nothing for the transaction and/or connection string name and forward to a fuller
' signature. Size and Scale adjustments look parameters up by name, so they must come after the
' matching AddParameter call.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
#Region "Store Procedure Methods"

    ''' <summary>
    ''' Saves one auto-transfer through pr_x_SaveFDAutoTransfer, passing a debit split between a
    ''' cash amount and a transfer amount plus three numbered credit groups (I, II, III), each made
    ''' of an account head id, an account id and an amount. The new transfer id comes back in
    ''' p_out_fdtransferid, the procedure's status in return_value and any message in [error]. When
    ''' transaction is Nothing the call runs on its own connection; otherwise it runs on the
    ''' caller's transaction and leaves that connection open.
    ''' </summary>
    Public Shared Function pr_x_SaveFDAutoTransfer(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_certificatenumber As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_fdaccountid As Nullable(Of Integer), ByVal p_fdaccountheadid As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_debitcashamount As Nullable(Of Decimal), ByVal p_cashtokennumber As Nullable(Of Integer), ByVal p_debittransferamount As Nullable(Of Decimal), ByVal p_creditaccountheadidi As Nullable(Of Integer), ByVal p_creditaccountidi As Nullable(Of Integer), ByVal p_creditamounti As Nullable(Of Decimal), ByVal p_creditaccountheadidii As Nullable(Of Integer), ByVal p_creditaccountidii As Nullable(Of Integer), ByVal p_creditamountii As Nullable(Of Decimal), ByVal p_creditaccountheadidiii As Nullable(Of Integer), ByVal p_creditaccountidiii As Nullable(Of Integer), ByVal p_creditamountiii As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_isbeforematurity As Nullable(Of Boolean), ByVal p_interestrate As Nullable(Of Decimal), ByRef p_out_fdtransferid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured
        ' default connection string name; any other value must name a configured connection
        ' string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_SaveFDAutoTransfer")
        ' A ReturnValue-direction parameter ignores the value it is created with, so the incoming
        ' return_value is not sent; the slot only exists so the procedure's RETURN result can be
        ' read after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Every nullable input follows this pattern: a value is bound as-is, and a missing value
        ' is bound as DBNull.Value. ADO.NET skips a parameter whose Value is Nothing, so DBNull is
        ' what makes the procedure receive an explicit NULL instead of its default or a
        ' missing-argument error.
        If p_certificatenumber.HasValue Then
            db.AddParameter(dbCommand, "@p_certificateNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_certificatenumber)
        Else
            db.AddParameter(dbCommand, "@p_certificateNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fdaccountid.HasValue Then
            db.AddParameter(dbCommand, "@p_FDAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fdaccountid)
        Else
            db.AddParameter(dbCommand, "@p_FDAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fdaccountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_FDAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fdaccountheadid)
        Else
            db.AddParameter(dbCommand, "@p_FDAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Money amounts in this procedure are bound as DbType.Currency, while the interest rate
        ' further down uses DbType.Decimal.
        If p_transactionamount.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(dbCommand, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_debitcashamount.HasValue Then
            db.AddParameter(dbCommand, "@p_debitCashAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_debitcashamount)
        Else
            db.AddParameter(dbCommand, "@p_debitCashAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_cashtokennumber.HasValue Then
            db.AddParameter(dbCommand, "@p_CashTokenNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashtokennumber)
        Else
            db.AddParameter(dbCommand, "@p_CashTokenNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_debittransferamount.HasValue Then
            db.AddParameter(dbCommand, "@p_debitTransferAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_debittransferamount)
        Else
            db.AddParameter(dbCommand, "@p_debitTransferAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The three credit groups are bound independently; a caller using fewer legs leaves the
        ' unused ids and amounts as Nothing, and they arrive as NULL.
        If p_creditaccountheadidi.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAccountHeadIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadidi)
        Else
            db.AddParameter(dbCommand, "@p_creditAccountHeadIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditaccountidi.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAccountIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountidi)
        Else
            db.AddParameter(dbCommand, "@p_creditAccountIdI", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditamounti.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAmountI", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_creditamounti)
        Else
            db.AddParameter(dbCommand, "@p_creditAmountI", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditaccountheadidii.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAccountHeadIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadidii)
        Else
            db.AddParameter(dbCommand, "@p_creditAccountHeadIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditaccountidii.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAccountIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountidii)
        Else
            db.AddParameter(dbCommand, "@p_creditAccountIdII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditamountii.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAmountII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_creditamountii)
        Else
            db.AddParameter(dbCommand, "@p_creditAmountII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditaccountheadidiii.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAccountHeadIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadidiii)
        Else
            db.AddParameter(dbCommand, "@p_creditAccountHeadIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditaccountidiii.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAccountIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountidiii)
        Else
            db.AddParameter(dbCommand, "@p_creditAccountIdIII", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditamountiii.HasValue Then
            db.AddParameter(dbCommand, "@p_creditAmountIII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_creditamountiii)
        Else
            db.AddParameter(dbCommand, "@p_creditAmountIII", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isbeforematurity.HasValue Then
            db.AddParameter(dbCommand, "@p_isBeforeMaturity", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isbeforematurity)
        Else
            db.AddParameter(dbCommand, "@p_isBeforeMaturity", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_interestrate.HasValue Then
            ' Bound as a general decimal rather than Currency, so the Scale set just below governs
            ' how many fractional digits are sent.
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Declares two digits after the decimal point for the rate. The lookup by name needs
        ' "@p_interestRate" to exist, which the If/Else above guarantees on both branches.
        CType(dbCommand.Parameters("@p_interestRate"), IDbDataParameter).Scale = CType(2, Byte)

        ' InputOutput rather than Output, so whatever p_out_fdtransferid holds on entry is sent to
        ' the procedure as well as replaced afterwards if the procedure sets it.
        db.AddParameter(dbCommand, "@p_out_FDTransferId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_fdtransferid)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output strings need an explicit Size; this caps the message read back at
        ' 2000 characters, while the back-dated entry call below allows 4000.
        dbCommand.Parameters("@error").Size = 2000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Applied to every execution, with or without a transaction, so long-running saves are
            ' bounded by the configured timeout.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction the Database object opens and closes its own connection; with
            ' one, the command runs on the transaction's connection so it commits or rolls back
            ' together with the caller's other work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Output and return values are only filled once the results have been fully consumed,
            ' which ExecuteDataSet has done by this point. A DBNull result leaves the ByRef
            ' argument holding whatever the caller passed in rather than resetting it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_FDTransferId")) Then
                ' The boxed Int32 from the parameter unboxes directly into Integer?, giving a
                ' populated nullable.
                p_out_fdtransferid = CType(db.GetParameterValue(dbCommand, "@p_out_FDTransferId"), Integer?)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                ' If the procedure leaves @error NULL, [error] keeps its incoming value; for
                ' example, a caller passing "" still sees "" afterwards.
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            ' On failure none of the ByRef assignments above have run, so return_value,
            ' p_out_fdtransferid and [error] still hold their incoming values; the Finally block
            ' still runs before the exception leaves.
            Throw ex
        Finally
            ' Only a connection this method opened for itself is closed; a transaction's
            ' connection stays open so the caller can keep using it and then commit or roll back.
            If (transaction Is Nothing) Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Shortest form: passes Nothing for both transaction and connection name, so the call runs
    ''' standalone against the default configured connection string.
    ''' </summary>
    Public Shared Function Pr_x_SaveUpdateBackDatedEntry(ByRef return_value As Nullable(Of Integer), ByVal p_backdatedentryid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_amount As Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = Pr_x_SaveUpdateBackDatedEntry(Nothing, return_value, p_backdatedentryid, p_accountheadid, p_transactiondate, p_transactiontype, p_amount, p_remarks, p_userid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Standalone execution against a named connection string; Nothing or "" here still selects the
    ''' default.
    ''' </summary>
    Public Shared Function Pr_x_SaveUpdateBackDatedEntry(ByRef return_value As Nullable(Of Integer), ByVal p_backdatedentryid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_amount As Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim ds As DataSet = Pr_x_SaveUpdateBackDatedEntry(Nothing, return_value, p_backdatedentryid, p_accountheadid, p_transactiondate, p_transactiontype, p_amount, p_remarks, p_userid, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function Pr_x_SaveUpdateBackDatedEntry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_backdatedentryid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_amount As Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = Pr_x_SaveUpdateBackDatedEntry(transaction, return_value, p_backdatedentryid, p_accountheadid, p_transactiondate, p_transactiontype, p_amount, p_remarks, p_userid, [error], debug, Nothing)
        Return ds
    End Function

    ''' <summary>
    ''' Saves or updates a back-dated entry through Pr_x_SaveUpdateBackDatedEntry, following the
    ''' same build, execute, read-back and close sequence as the auto-transfer call. Besides the
    ''' DataSet, only return_value and [error] are written back; there is no output id in this call.
    ''' </summary>
    Public Shared Function Pr_x_SaveUpdateBackDatedEntry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_backdatedentryid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_amount As Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Same fallback as above: Nothing or "" selects ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_SaveUpdateBackDatedEntry")
        ' As before, the incoming return_value is not sent; this parameter only receives the
        ' procedure's RETURN code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_backdatedentryid is sent as NULL when it has no value; how NULL versus an id is
        ' treated is decided inside the procedure.
        If p_backdatedentryid.HasValue Then
            db.AddParameter(dbCommand, "@p_BackDatedEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_backdatedentryid)
        Else
            db.AddParameter(dbCommand, "@p_BackDatedEntryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_amount.HasValue Then
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Remarks is a reference type, so the check is against Nothing rather than HasValue; an
        ' empty string is sent as an empty string, not as NULL.
        If p_remarks IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Caps the remarks parameter at 200 characters; it is applied after either branch because
        ' both add the parameter under the same name.
        dbCommand.Parameters("@p_Remarks").Size = 200
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Allows up to 4000 characters of message text to come back in [error].
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' The parameter name here is "@Debug", spelled differently from "@debug" in the
            ' auto-transfer call; each must match its own procedure's declaration.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Same transaction choice as the auto-transfer call: standalone connection when
            ' Nothing, otherwise the caller's transaction and its connection.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Read only after ExecuteDataSet has consumed every result set; a DBNull leaves
            ' return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Integer?)
            End If

            ' A NULL @error leaves [error] as passed in, so callers that test it should clear it
            ' before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' Skipped inside a transaction so the caller's connection is not closed before the
            ' transaction ends.
            If (transaction Is Nothing) Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_x_SavingDailyBalances for the date range p_sdate to p_edate and the given account
    ''' head and account, with no transaction and the default connection string; isnestedcalling is
    ''' passed through unchanged.
    ''' </summary>
    Public Shared Function pr_x_SavingDailyBalances(ByRef return_value As Nullable(Of Integer), ByVal p_sdate As Nullable(Of DateTime), ByVal p_edate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim ds As DataSet = pr_x_SavingDailyBalances(Nothing, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, isnestedcalling, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    ''' Same call standalone against a named connection string, forwarding Nothing as the
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_x_SavingDailyBalances(ByRef return_value As Nullable(Of Integer), ByVal p_sdate As Nullable(Of DateTime), ByVal p_edate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = pr_x_SavingDailyBalances(Nothing, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, isnestedcalling, [error], debug, connectionStringName)
        Return ds
    End Function
    ''' <summary>
    ''' Same call inside the caller's transaction, forwarding Nothing as the connection string name
    ''' so the default configured name is used.
    ''' </summary>
    Public Shared Function pr_x_SavingDailyBalances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_sdate As Nullable(Of DateTime), ByVal p_edate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim ds As DataSet = pr_x_SavingDailyBalances(transaction, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, isnestedcalling, [error], debug, Nothing)
        Return ds
    End Function

#End Region
End Class
