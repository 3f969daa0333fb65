' Exposes SQL Server stored procedures for saving a cheque stop payment, closing a daily deposit
' account, passing that closure and reconciling DDPO transactions as shared functions that return
' the procedure's result sets as a DataSet. For the first three procedures, three convenience
' overloads fill in Nothing for the transaction, the connection string name or both, then forward
' to a full overload. The DDPO overloads forward the same way to a form taking both. The full
' overload picks a Database by connection string name, binds every argument by name, executes
' inside or outside the caller's transaction, then copies output parameters back into the ByRef
' arguments. Output values exist only once execution has finished, so they are read after
' ExecuteDataSet.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_ChequeStopPaymentSave"

    ''' <summary>
    ''' Runs Pr_x_ChequeStopPaymentSave on the configured default connection with no transaction by
    ''' passing Nothing for both. return_value, p_out_transactionnumber and [error] are ByRef and
    ''' handed straight to the full overload, so whatever it writes back reaches this caller.
    ''' </summary>
    Public Overloads Shared Function Pr_x_ChequeStopPaymentSave( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_chequestoppaymentid As Nullable(Of Int32), _
        ByVal p_chequebookdetailid As Nullable(Of Int32), _
        ByVal p_chequedate As Nullable(Of DateTime), _
        ByVal p_chequeamount As Nullable(Of Decimal), _
        ByVal p_remarks As String, _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_transactionnumber As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_ChequeStopPaymentSave( _
            nothing, _
            return_value, _
            p_chequestoppaymentid, _
            p_chequebookdetailid, _
            p_chequedate, _
            p_chequeamount, _
            p_remarks, _
            p_orgelementid, _
            p_userid, _
            p_out_transactionnumber, _
            [error], _
            debug, _
            nothing _
            )

    End Function

    ''' <summary>
    ''' Same as the default form but lets the caller pick a named connection string. Nothing or an
    ''' empty string behaves exactly like the first overload, because the full overload tests the
    ''' name with String.IsNullOrEmpty.
    ''' </summary>
    Public Overloads Shared Function Pr_x_ChequeStopPaymentSave( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_chequestoppaymentid As Nullable(Of Int32), _
        ByVal p_chequebookdetailid As Nullable(Of Int32), _
        ByVal p_chequedate As Nullable(Of DateTime), _
        ByVal p_chequeamount As Nullable(Of Decimal), _
        ByVal p_remarks As String, _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_transactionnumber As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_ChequeStopPaymentSave( _
            nothing, _
            return_value, _
            p_chequestoppaymentid, _
            p_chequebookdetailid, _
            p_chequedate, _
            p_chequeamount, _
            p_remarks, _
            p_orgelementid, _
            p_userid, _
            p_out_transactionnumber, _
            [error], _
            debug, _
            connectionStringName _
            )

    End Function

    ''' <summary>
    ''' Runs the procedure inside an open caller transaction, forwarding Nothing as the connection
    ''' string name. Commit, rollback and closing that connection stay with the caller, because the
    ''' full overload skips closing when a transaction is given.
    ''' </summary>
    Public Overloads Shared Function Pr_x_ChequeStopPaymentSave( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_chequestoppaymentid As Nullable(Of Int32), _
        ByVal p_chequebookdetailid As Nullable(Of Int32), _
        ByVal p_chequedate As Nullable(Of DateTime), _
        ByVal p_chequeamount As Nullable(Of Decimal), _
        ByVal p_remarks As String, _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_transactionnumber As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        ' Unlike the first two forms, the caller's transaction is forwarded here, so execution
        ' joins it and its connection is left open afterwards.
        Return SqlStoredProcedureExecutor.Pr_x_ChequeStopPaymentSave( _
        transaction, _
        return_value, _
            p_chequestoppaymentid, _
            p_chequebookdetailid, _
            p_chequedate, _
            p_chequeamount, _
            p_remarks, _
            p_orgelementid, _
            p_userid, _
            p_out_transactionnumber, _
            [error], _
            debug, _
        nothing _
            )

    End Function

    ''' <summary>
    ''' Builds the command, binds each argument, runs it and returns the DataSet holding any result
    ''' sets. The three ByRef outputs are overwritten only when the procedure hands back a non-NULL
    ''' value, so the caller still sees its own prior value wherever the procedure leaves one empty.
    ''' </summary>
    Public Overloads Shared Function Pr_x_ChequeStopPaymentSave( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_chequestoppaymentid As Nullable(Of Int32), _
        ByVal p_chequebookdetailid As Nullable(Of Int32), _
        ByVal p_chequedate As Nullable(Of DateTime), _
        ByVal p_chequeamount As Nullable(Of Decimal), _
        ByVal p_remarks As String, _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_transactionnumber As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Dim db As Database

        ' Nothing and an empty string both fall back to ConfigManager.ConnectionStringName. For
        ' example, passing "" here creates the same Database as calling the overload that has no
        ' name parameter.
        If ([String].IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand marks the command as a stored procedure call, so the parameters
        ' below are bound by name and each name must match a parameter the procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_ChequeStopPaymentSave")

        ' With the ReturnValue direction, the value passed in is not sent to the server. The slot
        ' only receives the procedure's integer RETURN after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each nullable input follows one rule: a present value is sent as is, while Nothing
        ' becomes DBNull.Value so the procedure receives an explicit SQL NULL instead of a null
        ' object reference.
        If (Not p_chequestoppaymentid Is Nothing) Then
            db.AddParameter(cmd, "@p_ChequeStopPaymentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequestoppaymentid)
        Else
            db.AddParameter(cmd, "@p_ChequeStopPaymentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_chequebookdetailid Is Nothing) Then
            db.AddParameter(cmd, "@p_ChequeBookDetailId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequebookdetailid)
        Else
            db.AddParameter(cmd, "@p_ChequeBookDetailId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_chequedate Is Nothing) Then
            db.AddParameter(cmd, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_chequedate)
        Else
            db.AddParameter(cmd, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_chequeamount Is Nothing) Then
            ' DbType.Currency binds the Decimal amount as a currency value (SQL Server money)
            ' rather than as a plain decimal.
            db.AddParameter(cmd, "@p_ChequeAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_chequeamount)
        Else
            db.AddParameter(cmd, "@p_ChequeAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Only Nothing is turned into NULL here. An empty string is sent as an empty value, and
        ' AnsiString means the text goes as non-Unicode characters.
        If (Not p_remarks Is Nothing) Then
            db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The size is set after the call because this AddParameter form takes no size. With a size
        ' of 400, remarks longer than 400 characters are cut to 400 when sent rather than raising
        ' an error.
        cmd.Parameters("@p_Remarks").Size = 400

        If (Not p_orgelementid Is Nothing) Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_userid Is Nothing) Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput sends the caller's current p_out_transactionnumber into the procedure as
        ' well as receiving the result. Unlike the inputs above, Nothing is passed through as is
        ' and is not mapped to DBNull.Value.
        db.AddParameter(cmd, "@p_Out_TransactionNumber", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_transactionnumber)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' A variable-length output needs an explicit Size so the provider has room for the
        ' returned text. The value 4000 caps the message that can come back, and the caller's
        ' incoming [error] is sent in as well.
        cmd.Parameters("@error").Size = 4000

        If (Not debug Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The timeout, execution and output reads sit inside Try so that Finally runs after any of
        ' them. Building the parameters above opens no connection, so nothing needs closing if
        ' that part fails.
        Try

            'CommandTimeout from ConfigManager 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet

            ' Without a transaction, ExecuteDataSet opens a connection for this call alone. With
            ' one, it runs on the transaction's connection, so the work commits or rolls back
            ' together with the caller's other statements.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each read is guarded by IsDBNull. A NULL from the procedure leaves the ByRef
            ' argument as the caller passed it, while any other value is converted from Object to
            ' the argument's type on assignment.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' Example: a caller passing 0 gets back 1234 if the procedure sets the output to 1234,
            ' but still holds 0 if the procedure leaves it NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_TransactionNumber")) Then
                p_out_transactionnumber = db.GetParameterValue(cmd, "@p_Out_TransactionNumber")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' The method does not inspect the returned text. A message in [error] raises no
                ' exception here, so checking it alongside return_value is left to the caller.
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception

            ' When ExecuteDataSet fails, control reaches here before any output is read, so
            ' return_value, p_out_transactionnumber and [error] keep the caller's values. The
            ' exception is passed on, and Finally still runs.
            Throw ex
        Finally
            ' The connection is closed only when this method owned it (no transaction) and it is
            ' still open. A transaction's connection is left open for the caller's remaining work
            ' and commit.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region
#Region "Pr_x_CloseDailyDepositAccount"

    ''' <summary>
    ''' Default-connection, no-transaction form of Pr_x_CloseDailyDepositAccount. The two output
    ''' transaction ids and [error] are ByRef and pass through to the full overload, so values it
    ''' writes back reach this caller.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccount( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_transactiondate As Nullable(Of DateTime), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_interestamount As Nullable(Of Decimal), _
        ByVal p_penaltyamount As Nullable(Of Decimal), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_cashamount As Nullable(Of Decimal), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_cashtransactionid As Nullable(Of Int32), _
        ByRef p_out_transfertransactionid As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_CloseDailyDepositAccount( _
            nothing, _
            return_value, _
            p_transactiondate, _
            p_agentclientid, _
            p_orgelementid, _
            p_interestamount, _
            p_penaltyamount, _
            p_accountidtrf, _
            p_cashamount, _
            p_userid, _
            p_out_cashtransactionid, _
            p_out_transfertransactionid, _
            [error], _
            debug, _
            nothing _
            )

    End Function

    ''' <summary>
    ''' Named-connection form. Nothing or an empty name selects the configured default, as in the
    ''' full overload.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccount( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_transactiondate As Nullable(Of DateTime), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_interestamount As Nullable(Of Decimal), _
        ByVal p_penaltyamount As Nullable(Of Decimal), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_cashamount As Nullable(Of Decimal), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_cashtransactionid As Nullable(Of Int32), _
        ByRef p_out_transfertransactionid As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_CloseDailyDepositAccount( _
            nothing, _
            return_value, _
            p_transactiondate, _
            p_agentclientid, _
            p_orgelementid, _
            p_interestamount, _
            p_penaltyamount, _
            p_accountidtrf, _
            p_cashamount, _
            p_userid, _
            p_out_cashtransactionid, _
            p_out_transfertransactionid, _
            [error], _
            debug, _
            connectionStringName _
            )

    End Function

    ''' <summary>
    ''' Transaction form. The procedure's work joins the caller's transaction, and that connection
    ''' is left for the caller to close.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccount( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_transactiondate As Nullable(Of DateTime), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_interestamount As Nullable(Of Decimal), _
        ByVal p_penaltyamount As Nullable(Of Decimal), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_cashamount As Nullable(Of Decimal), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_cashtransactionid As Nullable(Of Int32), _
        ByRef p_out_transfertransactionid As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_CloseDailyDepositAccount( _
        transaction, _
        return_value, _
            p_transactiondate, _
            p_agentclientid, _
            p_orgelementid, _
            p_interestamount, _
            p_penaltyamount, _
            p_accountidtrf, _
            p_cashamount, _
            p_userid, _
            p_out_cashtransactionid, _
            p_out_transfertransactionid, _
            [error], _
            debug, _
        nothing _
            )

    End Function

    ''' <summary>
    ''' Follows the same build, execute and read-back sequence as Pr_x_ChequeStopPaymentSave. It
    ''' binds three Currency amounts and a transfer account id, and has two InputOutput ids instead
    ''' of one.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccount( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_transactiondate As Nullable(Of DateTime), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_interestamount As Nullable(Of Decimal), _
        ByVal p_penaltyamount As Nullable(Of Decimal), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_cashamount As Nullable(Of Decimal), _
        ByVal p_userid As Nullable(Of Int32), _
        ByRef p_out_cashtransactionid As Nullable(Of Int32), _
        ByRef p_out_transfertransactionid As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Dim db As Database

        If ([String].IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_CloseDailyDepositAccount")

        ' Return slot only; it is filled from the procedure's RETURN once ExecuteDataSet has run.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (Not p_transactiondate Is Nothing) Then
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_agentclientid Is Nothing) Then
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_orgelementid Is Nothing) Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Interest, penalty and cash amounts are each mapped on their own, so any one may be NULL
        ' while the others carry values. For example, interest 50.00, penalty Nothing and cash
        ' 1000.00 are sent as 50.00, NULL and 1000.00.
        If (Not p_interestamount Is Nothing) Then
            db.AddParameter(cmd, "@p_InterestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_interestamount)
        Else
            db.AddParameter(cmd, "@p_InterestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_penaltyamount Is Nothing) Then
            db.AddParameter(cmd, "@p_PenaltyAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_penaltyamount)
        Else
            db.AddParameter(cmd, "@p_PenaltyAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_accountidtrf Is Nothing) Then
            db.AddParameter(cmd, "@p_AccountIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidtrf)
        Else
            db.AddParameter(cmd, "@p_AccountIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_cashamount Is Nothing) Then
            db.AddParameter(cmd, "@p_CashAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_cashamount)
        Else
            db.AddParameter(cmd, "@p_CashAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_userid Is Nothing) Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Both id outputs are InputOutput, so the caller's incoming ids are sent in too. Nothing
        ' is passed through as is rather than as DBNull.Value.
        db.AddParameter(cmd, "@p_Out_CashTransactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_cashtransactionid)

        db.AddParameter(cmd, "@p_Out_TransferTransactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_transfertransactionid)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' This must follow the AddParameter for @error, because looking up a name not yet in the
        ' parameter collection throws.
        cmd.Parameters("@error").Size = 4000

        If (Not debug Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            'CommandTimeout from ConfigManager 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet

            ' Same connection ownership as elsewhere: no transaction means a connection for this
            ' call only, otherwise the command runs on the caller's transaction connection.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' Each id is copied back separately, so one can be updated while the other keeps the
            ' caller's value. For example, a cash id of 77 with a NULL transfer id updates only
            ' p_out_cashtransactionid.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_CashTransactionId")) Then
                p_out_cashtransactionid = db.GetParameterValue(cmd, "@p_Out_CashTransactionId")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_TransferTransactionId")) Then
                p_out_transfertransactionid = db.GetParameterValue(cmd, "@p_Out_TransferTransactionId")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception

            ' If execution failed, the exception is rethrown before any output is read, and
            ' Finally below still runs.
            Throw ex
        Finally
            ' Closes only a connection that was used without a transaction and is still open.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region
#Region "Pr_x_CloseDailyDepositAccountPassing"

    ''' <summary>
    ''' Default form of Pr_x_CloseDailyDepositAccountPassing. Only return_value and [error] come
    ''' back to the caller.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccountPassing( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_passedby As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_CloseDailyDepositAccountPassing( _
            nothing, _
            return_value, _
            p_agentclientid, _
            p_passedby, _
            [error], _
            debug, _
            nothing _
            )

    End Function

    ''' <summary>
    ''' Named-connection form; an empty name falls back to the configured default.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccountPassing( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_passedby As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_CloseDailyDepositAccountPassing( _
            nothing, _
            return_value, _
            p_agentclientid, _
            p_passedby, _
            [error], _
            debug, _
            connectionStringName _
            )

    End Function

    ''' <summary>
    ''' Transaction form; the call runs on the caller's transaction connection and leaves it open.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccountPassing( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_passedby As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_CloseDailyDepositAccountPassing( _
        transaction, _
        return_value, _
            p_agentclientid, _
            p_passedby, _
            [error], _
            debug, _
        nothing _
            )

    End Function

    ''' <summary>
    ''' Takes two Int32 inputs, the error text and the debug flag. No id outputs are bound, so only
    ''' the return value and the error message are read back after execution.
    ''' </summary>
    Public Overloads Shared Function Pr_x_CloseDailyDepositAccountPassing( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_agentclientid As Nullable(Of Int32), _
        ByVal p_passedby As Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Dim db As Database

        If ([String].IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("Pr_x_CloseDailyDepositAccountPassing")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (Not p_agentclientid Is Nothing) Then
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_passedby Is Nothing) Then
            db.AddParameter(cmd, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
        Else
            db.AddParameter(cmd, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] is sent in and may be replaced by the procedure. It is not mapped
        ' to DBNull.Value when Nothing.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        cmd.Parameters("@error").Size = 4000

        If (Not debug Is Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            'CommandTimeout from ConfigManager 
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet

            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Read only after execution; a NULL leaves return_value as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception

            Throw ex
        Finally
            ' As in the other full overloads, only a connection used without a caller transaction
            ' is closed here.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region
#Region "Pr_x_DDPOReconcileTransaction"

    ''' <summary>
    ''' Default form of Pr_x_DDPOReconcileTransaction. All inputs are nullable, only return_value
    ''' and [error] are ByRef, and Nothing is forwarded for both the transaction and the connection
    ''' name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_DDPOReconcileTransaction( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_demanddraftpayorderid As Nullable(Of Int32), _
        ByVal p_demanddraftpayorderrealisationid As Nullable(Of Int32), _
        ByVal p_mode As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_accountheadidtrf As Nullable(Of Int32), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_bankid As Nullable(Of Int32), _
        ByVal p_branchid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByVal p_passedon As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        ' Arguments are forwarded in the fifteen-parameter order, with the transaction first and
        ' the connection string name last.
        Return SqlStoredProcedureExecutor.Pr_x_DDPOReconcileTransaction( _
            nothing, _
            return_value, _
            p_demanddraftpayorderid, _
            p_demanddraftpayorderrealisationid, _
            p_mode, _
            p_orgelementid, _
            p_accountheadidtrf, _
            p_accountidtrf, _
            p_bankid, _
            p_branchid, _
            p_userid, _
            p_passedon, _
            [error], _
            debug, _
            nothing _
            )

    End Function

    ''' <summary>
    ''' Named-connection form; it forwards Nothing as the transaction, so the call does not join any
    ''' caller transaction.
    ''' </summary>
    Public Overloads Shared Function Pr_x_DDPOReconcileTransaction( _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_demanddraftpayorderid As Nullable(Of Int32), _
        ByVal p_demanddraftpayorderrealisationid As Nullable(Of Int32), _
        ByVal p_mode As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_accountheadidtrf As Nullable(Of Int32), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_bankid As Nullable(Of Int32), _
        ByVal p_branchid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByVal p_passedon As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String _
    ) As DataSet


        Return SqlStoredProcedureExecutor.Pr_x_DDPOReconcileTransaction( _
            nothing, _
            return_value, _
            p_demanddraftpayorderid, _
            p_demanddraftpayorderrealisationid, _
            p_mode, _
            p_orgelementid, _
            p_accountheadidtrf, _
            p_accountidtrf, _
            p_bankid, _
            p_branchid, _
            p_userid, _
            p_passedon, _
            [error], _
            debug, _
            connectionStringName _
            )

    End Function

    ''' <summary>
    ''' Transaction form. It forwards the caller's transaction with Nothing as the connection string
    ''' name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_DDPOReconcileTransaction( _
        ByVal transaction As System.Data.Common.DbTransaction, _
        ByRef return_value As Nullable(Of Int32), _
        ByVal p_demanddraftpayorderid As Nullable(Of Int32), _
        ByVal p_demanddraftpayorderrealisationid As Nullable(Of Int32), _
        ByVal p_mode As Nullable(Of Int32), _
        ByVal p_orgelementid As Nullable(Of Int32), _
        ByVal p_accountheadidtrf As Nullable(Of Int32), _
        ByVal p_accountidtrf As Nullable(Of Int32), _
        ByVal p_bankid As Nullable(Of Int32), _
        ByVal p_branchid As Nullable(Of Int32), _
        ByVal p_userid As Nullable(Of Int32), _
        ByVal p_passedon As Nullable(Of DateTime), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean) _
    ) As DataSet


        ' Forwards the caller's transaction together with every argument in declared order, with
        ' Nothing in the final connection-name position.
        Return SqlStoredProcedureExecutor.Pr_x_DDPOReconcileTransaction( _
        transaction, _
        return_value, _
            p_demanddraftpayorderid, _
            p_demanddraftpayorderrealisationid, _
            p_mode, _
            p_orgelementid, _
            p_accountheadidtrf, _
            p_accountidtrf, _
            p_bankid, _
            p_branchid, _
            p_userid, _
            p_passedon, _
            [error], _
            debug, _
        nothing _
            )

    End Function

#End Region
End Class
