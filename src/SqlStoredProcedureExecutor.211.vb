' Wraps database stored procedures as shared methods of a partial class, with one group of
' overloads per procedure. The shorter overloads fill in a missing transaction or connection
' string name with Nothing and forward to the fullest overload. That overload resolves a Database
' through the Enterprise Library factory and builds a stored-procedure command. It then binds each
' nullable argument as a typed parameter or DBNull, runs the command into a DataSet, and copies
' the return and output values back into the caller's ByRef arguments. Connection cleanup depends
' on whether a transaction was supplied: without one, the command's connection is closed
' afterwards; with one, it is left to the transaction.
Option Strict Off
Option Explicit On 
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Passes Nothing as the connection string name so the full overload uses the configured
    ''' default. return_value and error are forwarded ByRef, so whatever the full overload writes
    ''' back reaches this method's caller unchanged.
    ''' </summary>
    Public Shared Function pr_x_DDCommissionSlabSave(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_ddcommissionslabid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_fromamount As Nullable(Of Decimal), ByVal p_toamount As Nullable(Of Decimal), ByVal p_factor As Nullable(Of Decimal), ByVal p_commission As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_DDCommissionSlabSave(transaction, return_value, p_ddcommissionslabid, p_accountheadid, p_fromamount, p_toamount, p_factor, p_commission, p_userid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Runs the pr_x_DDCommissionSlabSave procedure and returns its result sets. The steps must run
    ''' in order: create the command, bind every parameter, execute, then read the outputs, because
    ''' output values exist only after execution. Every value argument is nullable, and Nothing
    ''' reaches the procedure as SQL NULL rather than as zero. For example, p_factor = 0D binds 0,
    ''' while p_factor = Nothing binds DBNull.
    ''' </summary>
    Public Shared Function pr_x_DDCommissionSlabSave(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_ddcommissionslabid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_fromamount As Nullable(Of Decimal), ByVal p_toamount As Nullable(Of Decimal), ByVal p_factor As Nullable(Of Decimal), ByVal p_commission As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Nothing and an empty string both select ConfigManager.ConnectionStringName, so an empty
        ' name cannot be used to mean anything other than the default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim statementExecutionParameters As System.Data.Common.DbCommand

        ' The command text is just the procedure name. The parameter names added below must match
        ' the procedure's own parameter names for the values to reach it.
        statementExecutionParameters = db.GetStoredProcCommand("pr_x_DDCommissionSlabSave")

        ' With ReturnValue direction, this parameter receives the procedure's RETURN status. The
        ' value taken from return_value is not sent to the procedure.
        db.AddParameter(statementExecutionParameters, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Each HasValue test turns an empty Nullable into DBNull.Value. ADO.NET treats a parameter
        ' whose Value is Nothing as not supplied, which differs from an explicit SQL NULL.
        If p_ddcommissionslabid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_DDCommissionSlabId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ddcommissionslabid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_DDCommissionSlabId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_accountheadid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Amounts, factor and commission are bound as DbType.Currency, so they are limited to that
        ' type's range and four-decimal scale. For example, 12.34567 cannot keep its fifth decimal
        ' place.
        If p_fromamount.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_FromAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_fromamount)
        Else
            db.AddParameter(statementExecutionParameters, "@p_FromAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_toamount.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_ToAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_toamount)
        Else
            db.AddParameter(statementExecutionParameters, "@p_ToAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_factor.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_Factor", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_factor)
        Else
            db.AddParameter(statementExecutionParameters, "@p_Factor", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_commission.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_Commission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_commission)
        Else
            db.AddParameter(statementExecutionParameters, "@p_Commission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_userid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' Because @error is InputOutput, the caller's current error text is sent to the procedure
        ' as well as read back from it.
        db.AddParameter(statementExecutionParameters, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Variable-length output strings need an explicit size. This value sets the longest error
        ' text the procedure can return through the parameter.
        statementExecutionParameters.Parameters("@error").Size = 4000

        ' An empty debug flag is sent as NULL, so the procedure applies its own handling for a
        ' missing flag rather than receiving False.
        If debug.HasValue Then
            db.AddParameter(statementExecutionParameters, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(statementExecutionParameters, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            ' Every call uses the single configured timeout. A procedure that runs longer raises
            ' an exception, which the Catch passes on after the Finally cleanup.
            statementExecutionParameters.CommandTimeout = ConfigManager.CommandTimeOut


            Dim sqlDataSetResult As DataSet

            ' Without a transaction, the Database opens a connection just for this call. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other commands.
            If transaction Is Nothing Then
                sqlDataSetResult = db.ExecuteDataSet(statementExecutionParameters)

            Else
                sqlDataSetResult = db.ExecuteDataSet(statementExecutionParameters, transaction)

            End If

            ' Output values are read only after ExecuteDataSet has filled the DataSet, by which
            ' point the provider has populated them. A non-null status is converted with CType
            ' into Nullable(Of Integer).
            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@RETURN_VALUE")) = False Then

                return_value = CType(db.GetParameterValue(statementExecutionParameters, "@RETURN_VALUE"), [Nullable](Of Integer))

            End If

            ' A DBNull output leaves the ByRef argument as the caller passed it. If error came in
            ' as "old" and the procedure sets @error to NULL, error still reads "old" after the
            ' call.
            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@error")) = False Then

                [error] = CType(db.GetParameterValue(statementExecutionParameters, "@error"), String)

            End If

            ' The DataSet holds one table per result set the procedure selected. If the procedure
            ' selects nothing, it has no tables.
            Return sqlDataSetResult

        Catch exceptionObject As Exception

            ' Any failure during execution or while reading outputs goes on to the caller. ByRef
            ' arguments keep whatever had been assigned before the failure, and the Finally block
            ' still runs.
            Throw exceptionObject

        Finally

            ' Closes only the connection this call opened. When a transaction was given, the
            ' connection belongs to it and must stay open for later commands and for the commit or
            ' rollback. The Nothing check covers a command that never got a connection because
            ' execution failed early.
            If transaction Is Nothing Then
                If Not statementExecutionParameters.Connection Is Nothing Then
                    If statementExecutionParameters.Connection.State = ConnectionState.Open Then
                        statementExecutionParameters.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function


    ''' <summary>
    ''' Runs outside any transaction on the default connection by passing Nothing for both the
    ''' transaction and the connection string name. warning and error are forwarded ByRef.
    ''' </summary>
    Public Shared Function pr_x_DailyCltBatchTranPass(ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_DailyCltBatchTranPass(Nothing, return_value, p_batchnumber, p_orgelementid, p_trdate, p_userid, warning, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs outside any transaction on the named connection. A Nothing or empty name falls back to
    ''' the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_DailyCltBatchTranPass(ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_DailyCltBatchTranPass(Nothing, return_value, p_batchnumber, p_orgelementid, p_trdate, p_userid, warning, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, with the connection string name left as Nothing. The
    ''' command then executes on the transaction's connection rather than on a newly opened one.
    ''' </summary>
    Public Shared Function pr_x_DailyCltBatchTranPass(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_DailyCltBatchTranPass(transaction, return_value, p_batchnumber, p_orgelementid, p_trdate, p_userid, warning, [error], debug, Nothing)

    End Function

    Public Shared Function pr_x_DailyCltBatchTranPass(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_batchnumber As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim statementExecutionParameters As System.Data.Common.DbCommand

        statementExecutionParameters = db.GetStoredProcCommand("pr_x_DailyCltBatchTranPass")

        db.AddParameter(statementExecutionParameters, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If p_batchnumber.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_BatchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchnumber)
        Else
            db.AddParameter(statementExecutionParameters, "@p_BatchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_orgelementid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' @p_trDate is bound as DbType.DateTime, so the full Date value, including any time part
        ' the caller set, reaches the procedure.
        If p_trdate.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
        Else
            db.AddParameter(statementExecutionParameters, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_userid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' @warning is sent in with the caller's current text and read back after execution, in the
        ' same way as @error.
        db.AddParameter(statementExecutionParameters, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)

        ' The size must be set before execution because the provider uses it to size the returned
        ' text. Here warnings longer than 1000 characters cannot come back in full.
        statementExecutionParameters.Parameters("@warning").Size = 1000


        db.AddParameter(statementExecutionParameters, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        statementExecutionParameters.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(statementExecutionParameters, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(statementExecutionParameters, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            statementExecutionParameters.CommandTimeout = ConfigManager.CommandTimeOut


            Dim sqlDataSetResult As DataSet

            ' This follows the same transaction rule as the other full overloads. Without a
            ' transaction, the Database opens and uses its own connection.
            If transaction Is Nothing Then
                sqlDataSetResult = db.ExecuteDataSet(statementExecutionParameters)

            Else
                sqlDataSetResult = db.ExecuteDataSet(statementExecutionParameters, transaction)

            End If

            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@RETURN_VALUE")) = False Then

                return_value = CType(db.GetParameterValue(statementExecutionParameters, "@RETURN_VALUE"), [Nullable](Of Integer))

            End If

            ' Each output is read by its own parameter name, so the read order does not matter. A
            ' NULL warning leaves the caller's earlier warning text in place.
            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@warning")) = False Then

                warning = CType(db.GetParameterValue(statementExecutionParameters, "@warning"), String)

            End If

            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@error")) = False Then

                [error] = CType(db.GetParameterValue(statementExecutionParameters, "@error"), String)

            End If

            ' Returns the filled DataSet only after all ByRef outputs have been copied, so the
            ' caller sees results and outputs from the same execution.
            Return sqlDataSetResult

        Catch exceptionObject As Exception

            Throw exceptionObject

        Finally

            ' The connection is left open when a transaction was passed, so the caller can go on
            ' using it and then commit or roll back.
            If transaction Is Nothing Then
                If Not statementExecutionParameters.Connection Is Nothing Then
                    If statementExecutionParameters.Connection.State = ConnectionState.Open Then
                        statementExecutionParameters.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function


    ''' <summary>
    ''' Runs outside any transaction on the default connection. return_value, p_out_ledgerid,
    ''' warning and error are all forwarded ByRef so that the results reach the caller.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositContraTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_amount As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByRef p_out_ledgerid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_DailyDepositContraTransaction(Nothing, return_value, p_orgelementid, p_accountid, p_trdate, p_amount, p_userid, p_out_ledgerid, warning, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs outside any transaction on the named connection. A Nothing or empty name selects the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositContraTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_amount As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByRef p_out_ledgerid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_DailyDepositContraTransaction(Nothing, return_value, p_orgelementid, p_accountid, p_trdate, p_amount, p_userid, p_out_ledgerid, warning, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string name. The full
    ''' overload then executes on the transaction's connection and leaves it open.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositContraTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_amount As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByRef p_out_ledgerid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_DailyDepositContraTransaction(transaction, return_value, p_orgelementid, p_accountid, p_trdate, p_amount, p_userid, p_out_ledgerid, warning, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Follows the same flow as the batch overload, but adds a ledger id output that is sent in and
    ''' read back. The procedure therefore receives the caller's ledger id value and may replace it
    ''' with its own.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositContraTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trdate As Nullable(Of Date), ByVal p_amount As Nullable(Of Decimal), ByVal p_userid As Nullable(Of Integer), ByRef p_out_ledgerid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim statementExecutionParameters As System.Data.Common.DbCommand

        statementExecutionParameters = db.GetStoredProcCommand("pr_x_DailyDepositContraTransaction")

        db.AddParameter(statementExecutionParameters, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If p_orgelementid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_accountid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_trdate.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
        Else
            db.AddParameter(statementExecutionParameters, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_amount.HasValue Then
            ' The amount is bound as DbType.Currency, like the commission slab amounts, so it is
            ' held to four decimal places.
            db.AddParameter(statementExecutionParameters, "@p_amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(statementExecutionParameters, "@p_amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If p_userid.HasValue Then
            db.AddParameter(statementExecutionParameters, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(statementExecutionParameters, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' The caller's current ledger id is sent to the procedure, and the procedure's value is
        ' received back through the same parameter after execution.
        db.AddParameter(statementExecutionParameters, "@p_out_ledgerid", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_ledgerid)

        db.AddParameter(statementExecutionParameters, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)

        ' Both text outputs have sizes set right after they are added and before execution,
        ' because the provider reads the size when it runs the command.
        statementExecutionParameters.Parameters("@warning").Size = 1000


        db.AddParameter(statementExecutionParameters, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        statementExecutionParameters.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(statementExecutionParameters, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(statementExecutionParameters, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try

            statementExecutionParameters.CommandTimeout = ConfigManager.CommandTimeOut


            Dim sqlDataSetResult As DataSet

            ' The transaction decides both which connection runs the command and, in the Finally
            ' block, whether that connection is closed.
            If transaction Is Nothing Then
                sqlDataSetResult = db.ExecuteDataSet(statementExecutionParameters)

            Else
                sqlDataSetResult = db.ExecuteDataSet(statementExecutionParameters, transaction)

            End If

            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@RETURN_VALUE")) = False Then

                return_value = CType(db.GetParameterValue(statementExecutionParameters, "@RETURN_VALUE"), [Nullable](Of Integer))

            End If

            ' A NULL ledger id from the procedure leaves p_out_ledgerid as the caller passed it.
            ' For example, Nothing stays Nothing and 7 stays 7, so callers cannot tell an
            ' unchanged id from one the procedure confirmed.
            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@p_out_ledgerid")) = False Then

                p_out_ledgerid = CType(db.GetParameterValue(statementExecutionParameters, "@p_out_ledgerid"), [Nullable](Of Integer))

            End If

            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@warning")) = False Then

                warning = CType(db.GetParameterValue(statementExecutionParameters, "@warning"), String)

            End If

            If IsDBNull(db.GetParameterValue(statementExecutionParameters, "@error")) = False Then

                [error] = CType(db.GetParameterValue(statementExecutionParameters, "@error"), String)

            End If

            Return sqlDataSetResult

        Catch exceptionObject As Exception

            ' Exceptions reach the caller only after the Finally block has closed any connection
            ' this call opened.
            Throw exceptionObject

        Finally

            ' The checks run in this order so that each step is safe: transaction first, then
            ' whether a connection exists, then whether it is open, so that only an open, locally
            ' opened connection is closed.
            If transaction Is Nothing Then
                If Not statementExecutionParameters.Connection Is Nothing Then
                    If statementExecutionParameters.Connection.State = ConnectionState.Open Then
                        statementExecutionParameters.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function


    ''' <summary>
    ''' Runs outside any transaction on the default connection by forwarding Nothing for both, with
    ''' return_value and error passed ByRef to the twelve-argument overload.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestCalculation(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_uptodate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_agentclientid As Nullable(Of Integer), ByVal p_calculateunpostedinterest As Nullable(Of Boolean), ByVal p_interestflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_x_DailyDepositInterestCalculation(Nothing, return_value, p_fromdate, p_uptodate, p_userid, p_orgelementid, p_agentclientid, p_calculateunpostedinterest, p_interestflag, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs outside any transaction on the named connection. The two nullable Boolean flags are
    ''' forwarded unchanged, so Nothing, True and False all reach the binding overload as given.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestCalculation(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_uptodate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_agentclientid As Nullable(Of Integer), ByVal p_calculateunpostedinterest As Nullable(Of Boolean), ByVal p_interestflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_DailyDepositInterestCalculation(Nothing, return_value, p_fromdate, p_uptodate, p_userid, p_orgelementid, p_agentclientid, p_calculateunpostedinterest, p_interestflag, [error], debug, connectionStringName)

    End Function

    Public Shared Function pr_x_DailyDepositInterestCalculation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_uptodate As Nullable(Of Date), ByVal p_userid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_agentclientid As Nullable(Of Integer), ByVal p_calculateunpostedinterest As Nullable(Of Boolean), ByVal p_interestflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction with Nothing as the connection string name, so the
        ' configured default name is used while the command runs on the transaction's connection.
        Return pr_x_DailyDepositInterestCalculation(transaction, return_value, p_fromdate, p_uptodate, p_userid, p_orgelementid, p_agentclientid, p_calculateunpostedinterest, p_interestflag, [error], debug, Nothing)

    End Function


End Class
