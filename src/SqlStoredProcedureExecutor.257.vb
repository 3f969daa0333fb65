' Wraps four stored procedures as shared functions that build an Enterprise Library command, send
' the caller's arguments as typed parameters, run the procedure with ExecuteDataSet, and return
' both the result sets and the procedure's output values. Each full overload picks a Database from
' the given or configured connection string name and adds the parameters. Unset nullable inputs
' become DBNull. The command then runs inside or outside the caller's transaction, and only
' non-null output parameters are copied back into the ByRef arguments. The shorter overloads pass
' Nothing for the transaction, the connection string name, or both, and forward to a fuller form.
' A connection used without a transaction is closed in Finally, while a transaction's connection
' is left open for the caller to commit or roll back.
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "Public Methods"



    ''' <summary>
    ''' The caller passes Nothing for transaction to run on its own, and Nothing or an empty string
    ''' for connectionStringName to use the configured default. return_value, p_outscrollnumber,
    ''' p_out_trancashid and error are ByRef. p_outscrollnumber, p_out_trancashid and error are sent
    ''' to the procedure with their current values, and all four are overwritten only when the
    ''' procedure returns a non-null value for them.
    ''' </summary>
    Public Shared Function pr_x_SbCaRdAccClosingSave(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_workingdate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_interestrate As System.Nullable(Of Decimal), ByVal p_interestamount As System.Nullable(Of Decimal), ByVal p_lastintchargeon As System.Nullable(Of Date), ByVal p_closingcharges As System.Nullable(Of Decimal), ByVal p_servicetax As System.Nullable(Of Decimal), ByVal p_totalclosingchages As System.Nullable(Of Decimal), ByVal p_isinclusive As System.Nullable(Of Boolean), ByVal p_activityeventstring As String, ByVal p_modeoftrancode As System.Nullable(Of Integer), ByVal p_transactionamount As System.Nullable(Of Decimal), ByVal p_trfaccountheadid As System.Nullable(Of Integer), ByVal p_trfaccountid As System.Nullable(Of Integer), ByVal p_tokenno As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal p_isinterest As System.Nullable(Of Boolean), ByRef p_outscrollnumber As System.Nullable(Of Integer), ByRef p_out_trancashid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' String.IsNullOrEmpty treats an empty string like Nothing, so passing "" also falls back
        ' to ConfigManager.ConnectionStringName rather than asking the factory for a database with
        ' an empty name.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is built only from the procedure name; every parameter below is added by
        ' name, so each name must match a parameter the procedure declares.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_SbCaRdAccClosingSave")
        ' With the ReturnValue direction, the value supplied here is not sent to the procedure.
        ' The slot only receives the procedure's RETURN status, which is read back into
        ' return_value after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Every nullable input follows this pattern. A set value is sent as it is, and Nothing is
        ' replaced by DBNull.Value so the procedure gets SQL NULL for that argument.
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_workingdate.HasValue Then
            db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_interestrate.HasValue Then
            db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Scale is set after both branches, so it applies even when NULL is sent. It declares the
        ' interest rate with two decimal places. The lookup by name needs the parameter to have
        ' been added just above under exactly this name.
        CType(command.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2
        If p_interestamount.HasValue Then
            ' The amount parameters here and below use DbType.Currency, while the interest rate
            ' above is the only one sent as Decimal with an explicit scale.
            db.AddParameter(command, "@p_interestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_interestamount)
        Else
            db.AddParameter(command, "@p_interestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_lastintchargeon.HasValue Then
            db.AddParameter(command, "@p_lastIntChargeOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_lastintchargeon)
        Else
            db.AddParameter(command, "@p_lastIntChargeOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_closingcharges.HasValue Then
            db.AddParameter(command, "@p_closingCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_closingcharges)
        Else
            db.AddParameter(command, "@p_closingCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_servicetax.HasValue Then
            db.AddParameter(command, "@p_serviceTax", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_servicetax)
        Else
            db.AddParameter(command, "@p_serviceTax", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_totalclosingchages.HasValue Then
            db.AddParameter(command, "@p_totalClosingChages", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_totalclosingchages)
        Else
            db.AddParameter(command, "@p_totalClosingChages", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isinclusive.HasValue Then
            db.AddParameter(command, "@p_isInclusive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinclusive)
        Else
            db.AddParameter(command, "@p_isInclusive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A reference-type string is tested against Nothing instead of HasValue. An empty string
        ' is therefore sent as an empty value, and only Nothing becomes SQL NULL.
        If Not p_activityeventstring Is Nothing Then
            db.AddParameter(command, "@p_activityEventString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_activityeventstring)
        Else
            db.AddParameter(command, "@p_activityEventString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Gives the non-Unicode activity string a declared size of 8000. The size is set after
        ' either branch, so it also applies when NULL is sent.
        command.Parameters("@p_activityEventString").Size = 8000
        If p_modeoftrancode.HasValue Then
            db.AddParameter(command, "@p_modeOfTranCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_modeoftrancode)
        Else
            db.AddParameter(command, "@p_modeOfTranCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactionamount.HasValue Then
            db.AddParameter(command, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(command, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_trfaccountheadid.HasValue Then
            db.AddParameter(command, "@p_trfAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trfaccountheadid)
        Else
            db.AddParameter(command, "@p_trfAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_trfaccountid.HasValue Then
            db.AddParameter(command, "@p_trfAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trfaccountid)
        Else
            db.AddParameter(command, "@p_trfAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_tokenno.HasValue Then
            db.AddParameter(command, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(command, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isinterest.HasValue Then
            db.AddParameter(command, "@p_isInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinterest)
        Else
            db.AddParameter(command, "@p_isInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The three outputs are added as InputOutput with the ByRef arguments as they stand,
        ' without the DBNull conversion the inputs get. Whatever the caller holds in
        ' p_outscrollnumber, p_out_trancashid and error is sent to the procedure before it
        ' overwrites them.
        db.AddParameter(command, "@p_outScrollNumber", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outscrollnumber)
        db.AddParameter(command, "@p_out_TranCashId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_trancashid)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output string needs an explicit size to receive data. The value 4000
        ' bounds how long a message the procedure can hand back in error.
        command.Parameters("@error").Size = 4000
        ' debug is a plain input and follows the same pattern, reaching the procedure as NULL when
        ' the caller leaves it unset.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is taken from configuration on every call, so a caller has no way to set
            ' it per call through this method.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            ' Without a transaction, the Database opens a connection for this call alone. With
            ' one, the command runs on the transaction's connection, so the save joins the
            ' caller's unit of work and its effects depend on the caller's commit or rollback.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Outputs are read only after a successful execution. Each ByRef argument is assigned
            ' only when the value is not DBNull. For example, if p_out_trancashid came in as 5 and
            ' the procedure leaves it NULL, the caller still sees 5 afterwards.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_outScrollNumber")) Then
                p_outscrollnumber = CType(db.GetParameterValue(command, "@p_outScrollNumber"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_TranCashId")) Then
                p_out_trancashid = CType(db.GetParameterValue(command, "@p_out_TranCashId"), Integer?)
            End If
            ' When the procedure leaves @error NULL, [error] still holds the string the caller
            ' passed in. A non-empty [error] after the call therefore does not by itself show that
            ' the procedure wrote a message.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return result
        Catch Ex As Exception
            ' Any exception from execution or from reading the outputs passes to the caller once
            ' Finally has run. ByRef arguments not yet assigned keep their input values.
            Throw Ex
        Finally
            ' The connection is closed only when no transaction was given, so a transaction owned
            ' by the caller keeps its connection open for further calls and for the commit or
            ' rollback. The Nothing test covers a command that never got a connection.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Simplest form: runs with no transaction on the configured default connection by passing
    ''' Nothing for both and forwarding to the full overload.
    ''' </summary>
    Public Shared Function pr_x_SiPass(ByRef return_value As System.Nullable(Of Integer), ByVal p_standinginstructionid As System.Nullable(Of Integer), ByVal p_passedby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_SiPass(Nothing, return_value, p_standinginstructionid, p_passedby, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs with no transaction but against the named connection string. An empty or Nothing name
    ''' still falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_SiPass(ByRef return_value As System.Nullable(Of Integer), ByVal p_standinginstructionid As System.Nullable(Of Integer), ByVal p_passedby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_SiPass(Nothing, return_value, p_standinginstructionid, p_passedby, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction. connectionStringName is passed as Nothing, so the
    ''' Database is created from the configured default name.
    ''' </summary>
    Public Shared Function pr_x_SiPass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_standinginstructionid As System.Nullable(Of Integer), ByVal p_passedby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_SiPass(transaction, return_value, p_standinginstructionid, p_passedby, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Follows the same build, execute and read-back sequence as the closing save, but with only
    ''' two nullable inputs. return_value and error are the only values written back to the caller.
    ''' </summary>
    Public Shared Function pr_x_SiPass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_standinginstructionid As System.Nullable(Of Integer), ByVal p_passedby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_SiPass")
        ' The caller's return_value is not sent here, because a ReturnValue parameter only
        ' receives the procedure's RETURN status.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_standinginstructionid.HasValue Then
            db.AddParameter(command, "@p_StandingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionid)
        Else
            db.AddParameter(command, "@p_StandingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_passedby.HasValue Then
            db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
        Else
            db.AddParameter(command, "@p_PassedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' error is InputOutput, so the caller's current string goes to the procedure. Its size is
        ' set next because a variable-length output string must declare one.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            ' A missing transaction means a connection opened for this call only. A given
            ' transaction makes the pass part of the caller's unit of work.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' return_value and error are each replaced only when not DBNull, so a NULL from the
            ' procedure leaves the caller's prior value in place.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return result
        Catch Ex As Exception
            Throw Ex
        Finally
            ' Closing only in the no-transaction case keeps a caller's transaction usable after
            ' this call returns.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs with no transaction on the configured default connection, forwarding the four ByRef
    ''' outputs so the full overload can fill them.
    ''' </summary>
    Public Shared Function pr_x_SplitReceiptAmt(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_receiptamt As System.Nullable(Of Decimal), ByVal p_accintflag As System.Nullable(Of Boolean), ByRef p_out_receivable As System.Nullable(Of Decimal), ByRef p_out_accintamt As System.Nullable(Of Decimal), ByRef p_out_principal As System.Nullable(Of Decimal), ByRef p_out_accintuptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_SplitReceiptAmt(Nothing, return_value, p_accountid, p_receiptamt, p_accintflag, p_out_receivable, p_out_accintamt, p_out_principal, p_out_accintuptodate, debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs with no transaction against the named connection, which still falls back to the default
    ''' when the name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_x_SplitReceiptAmt(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_receiptamt As System.Nullable(Of Decimal), ByVal p_accintflag As System.Nullable(Of Boolean), ByRef p_out_receivable As System.Nullable(Of Decimal), ByRef p_out_accintamt As System.Nullable(Of Decimal), ByRef p_out_principal As System.Nullable(Of Decimal), ByRef p_out_accintuptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_SplitReceiptAmt(Nothing, return_value, p_accountid, p_receiptamt, p_accintflag, p_out_receivable, p_out_accintamt, p_out_principal, p_out_accintuptodate, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection by passing Nothing as the
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_SplitReceiptAmt(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_receiptamt As System.Nullable(Of Decimal), ByVal p_accintflag As System.Nullable(Of Boolean), ByRef p_out_receivable As System.Nullable(Of Decimal), ByRef p_out_accintamt As System.Nullable(Of Decimal), ByRef p_out_principal As System.Nullable(Of Decimal), ByRef p_out_accintuptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_SplitReceiptAmt(transaction, return_value, p_accountid, p_receiptamt, p_accintflag, p_out_receivable, p_out_accintamt, p_out_principal, p_out_accintuptodate, debug, Nothing)
    End Function
    ''' <summary>
    ''' Sends an account id, a receipt amount and a flag, and takes back four values through ByRef
    ''' arguments. There is no error parameter, so failures reach the caller only through
    ''' return_value or an exception.
    ''' </summary>
    Public Shared Function pr_x_SplitReceiptAmt(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_receiptamt As System.Nullable(Of Decimal), ByVal p_accintflag As System.Nullable(Of Boolean), ByRef p_out_receivable As System.Nullable(Of Decimal), ByRef p_out_accintamt As System.Nullable(Of Decimal), ByRef p_out_principal As System.Nullable(Of Decimal), ByRef p_out_accintuptodate As System.Nullable(Of Date), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_SplitReceiptAmt")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid.HasValue Then
            db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_receiptamt.HasValue Then
            ' The receipt amount is sent as Currency, and NULL when not set, like the other amount
            ' inputs in this file.
            db.AddParameter(command, "@p_ReceiptAmt", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_receiptamt)
        Else
            db.AddParameter(command, "@p_ReceiptAmt", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accintflag.HasValue Then
            db.AddParameter(command, "@p_AccIntFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_accintflag)
        Else
            db.AddParameter(command, "@p_AccIntFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The four outputs are InputOutput with fixed-length Currency and DateTime types, so,
        ' unlike the error strings elsewhere, no Size is set. The caller's current values are sent
        ' in unchanged, including Nothing.
        db.AddParameter(command, "@p_Out_Receivable", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_receivable)
        db.AddParameter(command, "@p_Out_AccIntAmt", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_accintamt)
        db.AddParameter(command, "@p_Out_Principal", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_principal)
        db.AddParameter(command, "@p_Out_AccIntUptoDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_accintuptodate)
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' As elsewhere, the timeout comes from ConfigManager and applies whichever connection
            ' or transaction is used.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Each output is copied back only when not DBNull. If the procedure sets
            ' @p_Out_AccIntUptoDate to NULL, the caller's date argument keeps whatever it held
            ' before the call.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_Out_Receivable")) Then
                ' The boxed value from GetParameterValue is converted with CType to Decimal? so it
                ' fits the ByRef nullable argument. The same holds for the next two amounts and
                ' for the Date? below.
                p_out_receivable = CType(db.GetParameterValue(command, "@p_Out_Receivable"), Decimal?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_Out_AccIntAmt")) Then
                p_out_accintamt = CType(db.GetParameterValue(command, "@p_Out_AccIntAmt"), Decimal?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_Out_Principal")) Then
                p_out_principal = CType(db.GetParameterValue(command, "@p_Out_Principal"), Decimal?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@p_Out_AccIntUptoDate")) Then
                p_out_accintuptodate = CType(db.GetParameterValue(command, "@p_Out_AccIntUptoDate"), Date?)
            End If

            Return result
        Catch Ex As Exception
            Throw Ex
        Finally
            ' As in the other procedures, the connection is left open when the caller supplied a
            ' transaction, because the caller owns that connection's lifetime.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs with no transaction on the default connection. It forwards every argument, including
    ''' the ByRef return_value and error, to the form that also takes a transaction and connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_x_StationaryChargesCalculation(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_stationarycharge As System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_StationaryChargesCalculation(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_stationarycharge, p_remarks, p_userid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs with no transaction against the named connection. It passes Nothing as the transaction
    ''' so the command runs outside any caller's unit of work.
    ''' </summary>
    Public Shared Function pr_x_StationaryChargesCalculation(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_stationarycharge As System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_StationaryChargesCalculation(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_stationarycharge, p_remarks, p_userid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction, passing Nothing as the connection string name so the
    ''' configured default is used.
    ''' </summary>
    Public Shared Function pr_x_StationaryChargesCalculation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_stationarycharge As System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_StationaryChargesCalculation(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_stationarycharge, p_remarks, p_userid, [error], debug, Nothing)
    End Function

#End Region

End Class
