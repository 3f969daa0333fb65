Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositAgentNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositAgentNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Every overload of this procedure ends up here. Transaction and connection choice,
        ' parameter binding and reading the outputs back all happen in this one method.
        Dim db As Database = Nothing

        ' A null or empty name falls back to the default connection string name from
        ' ConfigManager. An empty string is treated the same as Nothing.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The name must match the stored procedure in the database exactly. The parameter
        ' names below must match that procedure's parameter names.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQDailyDepositAgentNumber")
        ' A ReturnValue parameter is never sent to the server. The caller's current
        ' return_value is only a placeholder until the procedure's return code is read back
        ' after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value would box to Nothing. A parameter whose Value is Nothing is
        ' not supplied to the procedure at all, so the Else branch sends DBNull.Value to pass
        ' an explicit SQL NULL.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput means the caller's current error text goes in and the procedure may
        ' replace it. Callers that reuse the same variable across calls will send the previous
        ' message in.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need a size, or the returned text is limited to
        ' the input length. The AddParameter overload used here takes no size, so it is set
        ' afterwards. At most 4000 characters of error text come back.
        cmd.Parameters("@error").Size = 4000

        ' Same Nothing-to-DBNull rule as the input id. With no value, the procedure receives
        ' NULL for @debug rather than false.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' The timeout comes from configuration and applies to this single execution. It is
            ' set inside the Try so the Finally still runs if reading the setting throws.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim result As DataSet

            ' With no transaction, the library opens and closes its own connection for this
            ' call. With a transaction, the command runs on the transaction's connection, and
            ' commit, rollback and closing stay with the caller.
            If transaction Is Nothing Then

                result = db.ExecuteDataSet(cmd)

            Else

                result = db.ExecuteDataSet(cmd, transaction)

            End If

            ' Output and return values are only filled in after the result sets have been
            ' fully read, which ExecuteDataSet has done by this point. A NULL from the
            ' procedure leaves the caller's return_value unchanged.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                ' With Option Strict Off, the Object from GetParameterValue converts to
                ' Nullable(Of Int32) at run time.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' If the procedure leaves @error as NULL, [error] keeps whatever the caller passed
            ' in. Callers cannot tell "no error" from "unchanged" unless they clear it first.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            ' The Finally block runs after this value is taken. The DataSet is disconnected,
            ' so it stays usable after the connection is closed.
            Return result

        Catch ex As Exception

            Throw ex

        Finally
            ' The connection is only closed when this method did not receive a transaction.
            ' Closing the transaction's connection would end the caller's unit of work.
            If transaction Is Nothing Then

                ' Guards against both a command that never got a connection and one the
                ' library has already closed.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If

            End If

        End Try


    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositClientAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_agentid">Represents p_agentid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositClientAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_agentid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' No transaction and no connection string name: this runs on its own connection
        ' against the default connection string.
        Return pr_x_GetRSQDailyDepositClientAccountNumber(Nothing, return_value, p_agentid, p_accountid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositClientAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_agentid">Represents p_agentid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositClientAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_agentid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' No transaction: this runs on its own connection against the named connection string,
        ' or the default one if the name is empty.
        Return pr_x_GetRSQDailyDepositClientAccountNumber(Nothing, return_value, p_agentid, p_accountid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositClientAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_agentid">Represents p_agentid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositClientAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_agentid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' This runs inside the caller's transaction with the default connection string name.
        ' The transaction's own connection is what executes the command.
        Return pr_x_GetRSQDailyDepositClientAccountNumber(transaction, return_value, p_agentid, p_accountid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositClientAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_agentid">Represents p_agentid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositClientAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_agentid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Every overload of this procedure ends up here. It follows the same binding,
        ' execution and cleanup rules as the other executors in this class.
        Dim db As Database = Nothing

        ' A null or empty name falls back to ConfigManager's default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQDailyDepositClientAccountNumber")
        ' The caller's return_value is only a placeholder. A ReturnValue parameter is not sent
        ' and is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An agent id with no value is sent as SQL NULL via DBNull.Value. Leaving the value as
        ' Nothing would omit the parameter.
        If p_agentid IsNot Nothing Then
            db.AddParameter(cmd, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
        Else
            db.AddParameter(cmd, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The account id follows the same rule: no value means an explicit SQL NULL, not an
        ' omitted parameter.
        If p_accountid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text is sent in and may be overwritten by the procedure.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without a size the returned text would be limited to the input length. Up to 4000
        ' characters can come back.
        cmd.Parameters("@error").Size = 4000

        ' A missing debug flag reaches the procedure as NULL, not false.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim result As DataSet

            ' Without a transaction the library manages its own connection. With one, the
            ' caller keeps ownership of the connection and of commit or rollback.
            If transaction Is Nothing Then

                result = db.ExecuteDataSet(cmd)

            Else

                result = db.ExecuteDataSet(cmd, transaction)

            End If

            ' Read only after execution. A NULL return code leaves return_value as the caller
            ' supplied it.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL @error leaves [error] holding the caller's original value.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return result

        Catch ex As Exception

            Throw ex

        Finally
            ' Only connections this method opened itself are closed. A transaction's
            ' connection is left open for the caller.
            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If

            End If

        End Try


    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositSavingAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositSavingAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Uses its own connection and the default connection string.
        Return pr_x_GetRSQDailyDepositSavingAccountNumber(Nothing, return_value, p_accountheadid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositSavingAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositSavingAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Uses its own connection and the named connection string, falling back to the default
        ' when the name is empty.
        Return pr_x_GetRSQDailyDepositSavingAccountNumber(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositSavingAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositSavingAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Runs inside the caller's transaction using the default connection string name.
        Return pr_x_GetRSQDailyDepositSavingAccountNumber(transaction, return_value, p_accountheadid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQDailyDepositSavingAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositSavingAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Every overload of this procedure ends up here.
        Dim db As Database = Nothing

        ' A null or empty name falls back to ConfigManager's default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQDailyDepositSavingAccountNumber")
        ' The input value of return_value is ignored. Only the procedure's return code is read
        ' back.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' No value becomes an explicit SQL NULL. Otherwise the parameter would not be
        ' supplied.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text goes in and may be replaced.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The output text is capped at 4000 characters.
        cmd.Parameters("@error").Size = 4000

        ' A missing debug flag is sent as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim result As DataSet

            ' With no transaction, the library owns the connection for this call. With a
            ' transaction, the caller owns it.
            If transaction Is Nothing Then

                result = db.ExecuteDataSet(cmd)

            Else

                result = db.ExecuteDataSet(cmd, transaction)

            End If

            ' A NULL return code keeps the caller's return_value.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL @error keeps the caller's [error].
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return result

        Catch ex As Exception

            Throw ex

        Finally
            ' The caller's transaction connection must stay open, so only self-managed
            ' connections are closed here.
            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If

            End If

        End Try


    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQFDRAutoTransferAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQFDRAutoTransferAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Uses its own connection and the default connection string.
        Return pr_x_GetRSQFDRAutoTransferAccountNumber(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQFDRAutoTransferAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQFDRAutoTransferAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Uses its own connection and the named connection string, or the default when the
        ' name is empty.
        Return pr_x_GetRSQFDRAutoTransferAccountNumber(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQFDRAutoTransferAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQFDRAutoTransferAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Runs inside the caller's transaction using the default connection string name.
        Return pr_x_GetRSQFDRAutoTransferAccountNumber(transaction, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQFDRAutoTransferAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQFDRAutoTransferAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Every overload of this procedure ends up here.
        Dim db As Database = Nothing

        ' A null or empty name falls back to ConfigManager's default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQFDRAutoTransferAccountNumber")
        ' Placeholder only. The return code is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter name here is spelled "@p_accountheadId", unlike "@p_accountHeadId" in
        ' the daily deposit procedures. It must match this procedure's declaration.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' No value becomes an explicit SQL NULL rather than an omitted parameter.
        If p_accountid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text is sent in and may come back replaced.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The output text is capped at 4000 characters.
        cmd.Parameters("@error").Size = 4000

        ' A missing debug flag is sent as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim result As DataSet

            ' With no transaction the library manages the connection. With one, the caller
            ' owns the connection and its commit or rollback.
            If transaction Is Nothing Then

                result = db.ExecuteDataSet(cmd)

            Else

                result = db.ExecuteDataSet(cmd, transaction)

            End If

            ' A NULL return code keeps the caller's return_value.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL @error keeps the caller's [error].
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return result

        Catch ex As Exception

            Throw ex

        Finally
            ' Only self-managed connections are closed. A transaction's connection stays open.
            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If

            End If

        End Try


    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQLockReleaseAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_userid">Represents p_userid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQLockReleaseAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_userid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Uses its own connection and the default connection string.
        Return pr_x_GetRSQLockReleaseAccountNumber(Nothing, return_value, p_userid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQLockReleaseAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_userid">Represents p_userid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQLockReleaseAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_userid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Uses its own connection and the named connection string, or the default when the
        ' name is empty.
        Return pr_x_GetRSQLockReleaseAccountNumber(Nothing, return_value, p_userid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQLockReleaseAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_userid">Represents p_userid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQLockReleaseAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_userid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Runs inside the caller's transaction using the default connection string name.
        Return pr_x_GetRSQLockReleaseAccountNumber(transaction, return_value, p_userid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQLockReleaseAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_userid">Represents p_userid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQLockReleaseAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_userid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Every overload of this procedure ends up here.
        Dim db As Database = Nothing

        ' A null or empty name falls back to ConfigManager's default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQLockReleaseAccountNumber")
        ' Placeholder only. The return code is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A user id with no value is sent as SQL NULL, so the parameter is always supplied.
        If p_userid IsNot Nothing Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text is sent in and may come back replaced.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The output text is capped at 4000 characters.
        cmd.Parameters("@error").Size = 4000

        ' A missing debug flag is sent as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim result As DataSet

            ' With no transaction the library manages the connection. With one, the caller
            ' owns it.
            If transaction Is Nothing Then

                result = db.ExecuteDataSet(cmd)

            Else

                result = db.ExecuteDataSet(cmd, transaction)

            End If

            ' A NULL return code keeps the caller's return_value.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL @error keeps the caller's [error].
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return result

        Catch ex As Exception

            Throw ex

        Finally
            ' Only self-managed connections are closed. A transaction's connection stays open.
            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If

            End If

        End Try


    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQTransactionAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQTransactionAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Uses its own connection and the default connection string.
        Return pr_x_GetRSQTransactionAccountNumber(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQTransactionAccountNumber"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQTransactionAccountNumber(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Uses its own connection and the named connection string, or the default when the
        ' name is empty.
        Return pr_x_GetRSQTransactionAccountNumber(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQTransactionAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQTransactionAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' Runs inside the caller's transaction using the default connection string name.
        Return pr_x_GetRSQTransactionAccountNumber(transaction, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRSQTransactionAccountNumber"
    ''' </summary>
    ''' <param name="transaction">command will be executed in specified transaction</param>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountheadid">Represents p_accountheadid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="error">Represents error of type System.String</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRSQTransactionAccountNumber(
        ByVal transaction As DbTransaction,
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_accountheadid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByRef [error] As System.String,
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Every overload of this procedure ends up here.
        Dim db As Database = Nothing

        ' A null or empty name falls back to ConfigManager's default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQTransactionAccountNumber")
        ' Placeholder only. The return code is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter name here is spelled "@p_accountheadId" and must match this
        ' procedure's declaration.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' No value becomes an explicit SQL NULL rather than an omitted parameter.
        If p_accountid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's error text is sent in and may come back replaced.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The output text is capped at 4000 characters.
        cmd.Parameters("@error").Size = 4000

        ' A missing debug flag is sent as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut


            Dim result As DataSet

            ' With no transaction the library manages the connection. With one, the caller
            ' owns it.
            If transaction Is Nothing Then

                result = db.ExecuteDataSet(cmd)

            Else

                result = db.ExecuteDataSet(cmd, transaction)

            End If

            ' A NULL return code keeps the caller's return_value.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            ' A NULL @error keeps the caller's [error].
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return result

        Catch ex As Exception

            Throw ex

        Finally
            ' Only self-managed connections are closed. A transaction's connection stays open.
            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If

            End If

        End Try


    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRealisedBillTransactionDetails"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_billcollectionid">Represents p_billcollectionid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRealisedBillTransactionDetails(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_billcollectionid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByVal debug As System.Nullable(Of Boolean)
        ) As DataSet

        ' This procedure takes no @error parameter, so no error text is handed back. It passes
        ' Nothing for both transaction and connection string name.
        Return pr_x_GetRealisedBillTransactionDetails(Nothing, return_value, p_billcollectionid, p_accountid, debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the data set by executing procedure "pr_x_GetRealisedBillTransactionDetails"
    ''' </summary>
    ''' <param name="return_value">Represents return_value of type System.Nullable(Of Int32)</param>
    ''' <param name="p_billcollectionid">Represents p_billcollectionid of type System.Nullable(Of Int32)</param>
    ''' <param name="p_accountid">Represents p_accountid of type System.Nullable(Of Int32)</param>
    ''' <param name="debug">Represents debug of type System.Nullable(Of Boolean)</param>
    ''' <param name="connectionStringName">connectionstring database specific, kind of suffix in execution configuration file</param>
    ''' <returns> System.Data.DataSet</returns>
    ''' <remarks>This dataset may contain more than one tables returned by stored procedure</remarks>
    Public Overloads Shared Function pr_x_GetRealisedBillTransactionDetails(
        ByRef return_value As System.Nullable(Of Int32),
         ByVal p_billcollectionid As System.Nullable(Of Int32),
         ByVal p_accountid As System.Nullable(Of Int32),
         ByVal debug As System.Nullable(Of Boolean),
         ByVal connectionStringName As String
        ) As DataSet

        ' Passes Nothing for the transaction and forwards the connection string name. Like the
        ' overload above, it hands back no error text.
        Return pr_x_GetRealisedBillTransactionDetails(Nothing, return_value, p_billcollectionid, p_accountid, debug, connectionStringName)

    End Function


End Class
