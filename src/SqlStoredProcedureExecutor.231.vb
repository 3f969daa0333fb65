' Wraps several stored procedures as shared functions that each return the procedure's result sets
' as a DataSet. For each procedure, the shorter overloads fill in Nothing for the transaction, the
' connection string name or both, and hand off to an overload that takes both. That full overload
' picks a database, binds each nullable argument as a value or as NULL, and runs the command
' either on its own connection or inside the caller's transaction. It then copies the return code
' and error text back through ByRef arguments. The only shared inputs are the default connection
' string name and command timeout read from ConfigManager. Option Strict Off lets the Object
' values from GetParameterValue be assigned to typed ByRef arguments without explicit casts.
Option Strict Off
Option Explicit On

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common


Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_GetInwardClearingLotPass"

    ''' <summary>
    ''' Runs without a transaction against the named connection string. Passing Nothing or an empty
    ''' name falls back to the configured default. The return code and error text come back through
    ''' the ByRef arguments only when the procedure sets them.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLotPass(ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetInwardClearingLotPass(Nothing, return_value, p_lotnumber, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string. The transaction's
    ''' connection is left open afterwards, so the caller still has to commit or roll back.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLotPass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInwardClearingLotPass(transaction, return_value, p_lotnumber, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Builds a fresh Database and command on every call and binds the parameters in a fixed order:
    ''' return value, lot number, error text, debug flag. It runs the command, then reads the output
    ''' values. Nothing is cached between calls, so each call reads ConfigManager again.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLotPass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command type is stored procedure, so the text must be the exact procedure name in
        ' the database, and parameter names must match the procedure's declared parameters.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetInwardClearingLotPass")

        ' The ReturnValue direction means the procedure's RETURN code is captured here. The
        ' incoming return_value is not sent as an argument; only the value read after execution
        ' matters.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value is sent as DBNull so the procedure receives SQL NULL instead of
        ' zero. For example, p_lotnumber = Nothing binds @p_LotNumber to NULL, while 42 binds 42.
        If p_lotnumber.HasValue Then
            db.AddParameter(cmd, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lotnumber)
        Else
            db.AddParameter(cmd, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' InputOutput sends whatever the caller passed in [error], possibly Nothing, and lets the
        ' procedure overwrite it. AnsiString maps to a non-Unicode string parameter.
        db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size so the provider can reserve
        ' room for the returned text. Up to 4000 characters can come back. The lookup key must
        ' match the name added on the previous line.
        cmd.Parameters("@Error").Size = 4000

        ' The debug flag follows the same rule as the other inputs: no value means SQL NULL, so
        ' any default for it is up to the procedure.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is set per command just before execution, so a slow procedure fails
            ' after ConfigManager.CommandTimeOut seconds, not after the provider default.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim RetVal As DataSet
            ' Execute the command
            If transaction Is Nothing Then
                ' Without a transaction the library opens a connection for this call.
                ' ExecuteDataSet reads every result set into tables before returning.
                RetVal = db.ExecuteDataSet(cmd)
            Else
                ' With a transaction the command runs on that transaction's connection. The
                ' transaction must come from a connection to the same database chosen above.
                RetVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output and return values are only available once the result sets have been fully
            ' read, which ExecuteDataSet has done by this point. A NULL result leaves the caller's
            ' return_value as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' Option Strict Off converts the Object from GetParameterValue into Nullable(Of
                ' Integer) implicitly.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' If the procedure leaves @Error NULL, the caller's [error] keeps the value it passed
            ' in rather than becoming Nothing, so callers should clear it first when they test it
            ' afterwards.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Error")) Then
                [error] = db.GetParameterValue(cmd, "@Error")
            End If

            ' The Finally block still runs after this Return, so the connection cleanup happens
            ' before the caller gets the DataSet.
            Return RetVal

        Catch ex As Exception
            ' Any failure, including a timeout, reaches the caller. The ByRef copies above are
            ' skipped in that case, so return_value and [error] keep their input values.
            Throw ex
        Finally
            ' Close the connection if we have auto-opened it
            If transaction Is Nothing Then
                ' Cleanup only happens when no transaction was passed, because a transaction's
                ' connection belongs to the caller and closing it would end the transaction. The
                ' null and state checks avoid closing a connection that was never attached or is
                ' already closed.
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "pr_x_GetInwardOutwardClearingDetails"

    Public Shared Function pr_x_GetInwardOutwardClearingDetails(ByRef return_value As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInwardOutwardClearingDetails(Nothing, return_value, p_transactiondate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs outside any transaction against the given connection string, or the default when the
    ''' name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_x_GetInwardOutwardClearingDetails(ByRef return_value As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetInwardOutwardClearingDetails(Nothing, return_value, p_transactiondate, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string; the caller owns
    ''' commit, rollback and connection lifetime.
    ''' </summary>
    Public Shared Function pr_x_GetInwardOutwardClearingDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInwardOutwardClearingDetails(transaction, return_value, p_transactiondate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same flow as the lot-pass procedure, but the single input is a date. Parameters bind in the
    ''' order return value, transaction date, error text, debug flag.
    ''' </summary>
    Public Shared Function pr_x_GetInwardOutwardClearingDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetInwardOutwardClearingDetails")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' DbType.DateTime carries the full date and time of p_transactiondate. Nothing binds NULL,
        ' so the procedure decides what a missing date means.
        If p_transactiondate.HasValue Then
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@Error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The same configured timeout applies to every procedure in this class.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim RetVal As DataSet
            ' Execute the command
            If transaction Is Nothing Then
                RetVal = db.ExecuteDataSet(cmd)
            Else
                RetVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Copied back only after a successful execution; a NULL return leaves the caller's
            ' value unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@Error")) Then
                [error] = db.GetParameterValue(cmd, "@Error")
            End If

            Return RetVal

        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection if we have auto-opened it
            If transaction Is Nothing Then
                ' Skipped when a transaction was given, leaving the connection open for the
                ' caller's later commands.
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "pr_x_GetIsAgentClientLienAcNo"

    ''' <summary>
    ''' Default connection string, no transaction; the agent client id is the only
    ''' procedure-specific input.
    ''' </summary>
    Public Shared Function pr_x_GetIsAgentClientLienAcNo(ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIsAgentClientLienAcNo(Nothing, return_value, p_agentclientid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs outside any transaction; an empty or Nothing connection string name means the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_GetIsAgentClientLienAcNo(ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetIsAgentClientLienAcNo(Nothing, return_value, p_agentclientid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs on the caller's transaction and default connection; the connection is not closed here.
    ''' </summary>
    Public Shared Function pr_x_GetIsAgentClientLienAcNo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIsAgentClientLienAcNo(transaction, return_value, p_agentclientid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same build-execute-read flow as the procedures above, with a single integer input for the
    ''' agent client.
    ''' </summary>
    Public Shared Function pr_x_GetIsAgentClientLienAcNo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetIsAgentClientLienAcNo")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_agentclientid.HasValue Then
            ' @p_AgentClientId is sent as Int32; a missing id becomes NULL, not 0.
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim RetVal As DataSet
            ' Execute the command
            If transaction Is Nothing Then
                RetVal = db.ExecuteDataSet(cmd)
            Else
                RetVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code only replaces return_value when the procedure actually produced one.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' Up to 4000 characters of error text are copied back; a NULL result keeps the
                ' caller's input value.
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return RetVal

        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection if we have auto-opened it
            If transaction Is Nothing Then
                ' Closes the connection only when this call ran outside a transaction and the
                ' connection is still open.
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "pr_x_GetIsFdLien"

    ''' <summary>
    ''' Default connection string and no transaction; the account id is the only procedure-specific
    ''' input.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLien(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIsFdLien(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs outside any transaction on the named connection string, with fallback to the default
    ''' when the name is empty.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLien(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetIsFdLien(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLien(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIsFdLien(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same flow again, with a single integer account id input and lower-case error and debug
    ''' parameter names.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLien(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetIsFdLien")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_accountid.HasValue Then
            ' The parameter name @p_accountId uses its own casing, which differs from the other
            ' procedures' input names, so it must stay aligned with the procedure's declaration.
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim RetVal As DataSet
            ' Execute the command
            If transaction Is Nothing Then
                RetVal = db.ExecuteDataSet(cmd)
            Else
                RetVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Reads the return code after the DataSet is filled; if the procedure returned NULL,
            ' the caller's value is kept.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return RetVal

        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection if we have auto-opened it
            If transaction Is Nothing Then
                ' A caller-supplied transaction keeps its connection open here.
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "pr_x_GetIsFdLienForAgentAc"

    ''' <summary>
    ''' Default connection string, no transaction, one agent client id input.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLienForAgentAc(ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIsFdLienForAgentAc(Nothing, return_value, p_agentclientid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' No transaction; an empty or Nothing name falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLienForAgentAc(ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetIsFdLienForAgentAc(Nothing, return_value, p_agentclientid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs within the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLienForAgentAc(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIsFdLienForAgentAc(transaction, return_value, p_agentclientid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Binds the agent client id under the same name as pr_x_GetIsAgentClientLienAcNo, with
    ''' lower-case error and debug names, then runs the shared execute-and-copy sequence.
    ''' </summary>
    Public Shared Function pr_x_GetIsFdLienForAgentAc(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_agentclientid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetIsFdLienForAgentAc")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_agentclientid.HasValue Then
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim RetVal As DataSet
            ' Execute the command
            If transaction Is Nothing Then
                RetVal = db.ExecuteDataSet(cmd)
            Else
                RetVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Values are read only after ExecuteDataSet has consumed every result set.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return RetVal

        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection if we have auto-opened it
            If transaction Is Nothing Then
                ' Closes only an auto-opened connection; transactional calls are left alone.
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "pr_x_GetIssueToAcHolder"

    ''' <summary>
    ''' Default connection string, no transaction; takes an account head id and a success flag.
    ''' </summary>
    Public Shared Function pr_x_GetIssueToAcHolder(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_successflag As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIssueToAcHolder(Nothing, return_value, p_accountheadid, p_successflag, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' No transaction, with the usual fallback to the default connection string when the name is
    ''' empty.
    ''' </summary>
    Public Shared Function pr_x_GetIssueToAcHolder(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_successflag As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetIssueToAcHolder(Nothing, return_value, p_accountheadid, p_successflag, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetIssueToAcHolder(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_successflag As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIssueToAcHolder(transaction, return_value, p_accountheadid, p_successflag, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The only procedure here with two data inputs. Each input is bound independently, so either
    ''' can be NULL while the other carries a value.
    ''' </summary>
    Public Shared Function pr_x_GetIssueToAcHolder(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_successflag As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetIssueToAcHolder")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Checked on its own: for example, p_accountheadid = 5 with p_successflag = Nothing binds
        ' @p_accountHeadId = 5 and @p_successFlag = NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The success flag is an Int32, not a Boolean, so values other than 0 and 1 pass through
        ' unchanged.
        If p_successflag.HasValue Then
            db.AddParameter(cmd, "@p_successFlag", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_successflag)
        Else
            db.AddParameter(cmd, "@p_successFlag", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim RetVal As DataSet
            ' Execute the command
            If transaction Is Nothing Then
                RetVal = db.ExecuteDataSet(cmd)
            Else
                RetVal = db.ExecuteDataSet(cmd, transaction)
            End If

            ' The return code overwrites return_value only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return RetVal

        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection if we have auto-opened it
            If transaction Is Nothing Then
                ' Same conditional close: only when no transaction was passed and the connection
                ' is still open.
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try


    End Function

#End Region

#Region "pr_x_GetLedgerByOdTrDesc"

    ''' <summary>
    ''' Unlike the other procedures, this one takes no error text argument. p_trtype is a nullable
    ''' Boolean passed alongside the account id. Uses the default connection string with no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_x_GetLedgerByOdTrDesc(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_trtype As System.Nullable(Of Boolean), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetLedgerByOdTrDesc(Nothing, return_value, p_accountid, p_trtype, debug, Nothing)
    End Function


    ''' <summary>
    ''' No transaction; the given connection string name, or the default when Nothing or empty, is
    ''' passed on.
    ''' </summary>
    Public Shared Function pr_x_GetLedgerByOdTrDesc(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_trtype As System.Nullable(Of Boolean), ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetLedgerByOdTrDesc(Nothing, return_value, p_accountid, p_trtype, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction; passes Nothing for the connection string name so the
    ''' default is used.
    ''' </summary>
    Public Shared Function pr_x_GetLedgerByOdTrDesc(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_trtype As System.Nullable(Of Boolean), ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetLedgerByOdTrDesc(transaction, return_value, p_accountid, p_trtype, debug, Nothing)
    End Function

#End Region

End Class
