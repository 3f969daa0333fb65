' Wraps a set of report stored procedures as Shared functions, each of which returns the
' procedure's result sets as a DataSet. Each procedure has up to four overloads. The shorter ones
' pass Nothing for the transaction, the connection string name, or both, and forward to the full
' overload, which does all the work. The full overload picks a database by connection string name
' and falls back to ConfigManager.ConnectionStringName when none is given. It then builds a stored
' procedure command with one named parameter per argument, runs it inside the caller's transaction
' if one is passed, and copies the return status and error text back through the ByRef arguments.
' A connection is closed afterwards only when no transaction was supplied.
Option Strict On
Option Explicit On

#Region "Imports Statements"

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

#Region "SqlStoredProcedureExecutor Class"

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Convenience form for callers with no transaction and no named connection: both go on as
    ''' Nothing, so the full overload uses the configured default connection and runs outside any
    ''' transaction. return_value and error stay ByRef through every hop, so values set by the
    ''' procedure reach this caller.
    ''' </summary>
    Public Shared Function pr_x_r_generalLedger(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_generalLedger(Nothing, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the form above but with a chosen connection string name; passing Nothing or an empty
    ''' name here behaves exactly like the shorter overload.
    ''' </summary>
    Public Shared Function pr_x_r_generalLedger(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_generalLedger(Nothing, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection; the caller keeps ownership
    ''' of the transaction, and the full overload will not close its connection.
    ''' </summary>
    Public Shared Function pr_x_r_generalLedger(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_generalLedger(transaction, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload that every other form forwards to. A nullable argument without a value is sent
    ''' as DBNull, so the procedure sees SQL NULL rather than a default such as 0 or
    ''' DateTime.MinValue; for example p_orgelementid = Nothing sends NULL, while 7 sends 7.
    ''' </summary>
    Public Shared Function pr_x_r_generalLedger(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' IsNullOrEmpty treats Nothing and an empty name alike; both select
        ' ConfigManager.ConnectionStringName, and only a non-empty name is handed to
        ' DatabaseFactory unchanged.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters below are attached by name, so each name string has to match the procedure's
        ' own parameter name for the value to reach it.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_generalLedger")

        ' With ReturnValue direction the value passed in is not sent to the server; the provider
        ' fills this parameter with the procedure's RETURN status once it has run, and it is read
        ' back after execution.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The two dates are independent: either may be NULL, so callers can send an open-ended
        ' range such as a from date with no to date.
        If p_fromdate.HasValue Then
            database.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            database.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            database.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            database.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A string is only sent as NULL when it is Nothing; an empty string goes through as an
        ' empty string, unlike the nullable arguments, whose test is HasValue.
        If Not p_accountheadids Is Nothing Then
            database.AddParameter(command, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadids)
        Else
            database.AddParameter(command, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This AddParameter overload takes no size, so the size is set afterwards by looking the
        ' parameter up by the name just added; it caps the id list sent at 500 characters.
        command.Parameters("@p_accountHeadIds").Size = 500
        If p_orgelementid.HasValue Then
            database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput means the caller's current error string is sent in, and whatever the
        ' procedure leaves in @error comes back out.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a Size so the provider can reserve room for the
        ' returned text; the message read back is limited to 4000 characters.
        command.Parameters("@error").Size = 4000
        ' Debug is sent as NULL rather than False when the caller gives no value.
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and covers the whole execution, including
            ' filling every result table of the DataSet.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            ' Without a transaction the library opens and manages its own connection; with one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                result = database.ExecuteDataSet(command)
            Else
                result = database.ExecuteDataSet(command, transaction)
            End If

            ' Output values are read only after ExecuteDataSet returns, once the results have been
            ' consumed. A DBNull leaves the caller's ByRef value as it was: if the caller passed
            ' error = "x" and the procedure leaves @error NULL, error is still "x" afterwards; if
            ' it sets a message, error becomes that message.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call had no transaction, because a
            ' transaction's connection belongs to the caller and must stay open until it commits
            ' or rolls back. The Nothing and state checks turn this into a no-op when no
            ' connection is attached or it is already closed.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same overload pattern as the ledger wrappers, here for pr_x_r_getAccountHeads: no
    ''' transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAccountHeads(ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByVal p_headtypes As Nullable(Of Byte), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAccountHeads(Nothing, return_value, p_parentaccountheadid, p_headtypes, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Chosen connection string name, no transaction; an empty name again means the default.
    ''' </summary>
    Public Shared Function pr_x_r_getAccountHeads(ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByVal p_headtypes As Nullable(Of Byte), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAccountHeads(Nothing, return_value, p_parentaccountheadid, p_headtypes, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAccountHeads(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByVal p_headtypes As Nullable(Of Byte), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAccountHeads(transaction, return_value, p_parentaccountheadid, p_headtypes, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for account heads. The parent head id and the head types are each sent as NULL
    ''' when their nullable argument has no value, so a call with both Nothing puts no restriction
    ''' on either parameter.
    ''' </summary>
    Public Shared Function pr_x_r_getAccountHeads(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByVal p_headtypes As Nullable(Of Byte), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_getAccountHeads")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_parentaccountheadid.HasValue Then
            database.AddParameter(command, "@p_parentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parentaccountheadid)
        Else
            database.AddParameter(command, "@p_parentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_headtypes.HasValue Then
            ' The head types travel as a single byte, so callers must convert to a value from 0 to
            ' 255 before calling; with Option Strict On, a wider integer will not convert
            ' implicitly.
            database.AddParameter(command, "@p_headTypes", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_headtypes)
        Else
            database.AddParameter(command, "@p_headTypes", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same error round trip as the ledger wrapper: the caller's text goes in and at most 4000
        ' characters come back.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            ' Transaction choice works as in the ledger wrapper: pass one to share the caller's
            ' unit of work.
            If transaction Is Nothing Then
                result = database.ExecuteDataSet(command)
            Else
                result = database.ExecuteDataSet(command, transaction)
            End If

            ' Read only after execution; NULL results leave the caller's ByRef values untouched.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            ' The read-back steps are skipped on failure, so the ByRef arguments keep the caller's
            ' values.
            Throw ex
        Finally
            ' The connection is left open when the caller owns a transaction.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overloads for pr_x_r_getAgentClientCollection follow the same forwarding pattern: no
    ''' transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientCollection(ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromclientnumber As Nullable(Of Integer), ByVal p_toclientnumber As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentClientCollection(Nothing, return_value, p_agentid, p_fromclientnumber, p_toclientnumber, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientCollection(ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromclientnumber As Nullable(Of Integer), ByVal p_toclientnumber As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAgentClientCollection(Nothing, return_value, p_agentid, p_fromclientnumber, p_toclientnumber, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientCollection(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromclientnumber As Nullable(Of Integer), ByVal p_toclientnumber As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentClientCollection(transaction, return_value, p_agentid, p_fromclientnumber, p_toclientnumber, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Five independent filters: an agent, a client number range and a date range. Each one is NULL
    ''' when absent; for example p_fromclientnumber = 100 with p_toclientnumber = Nothing sends 100
    ''' and NULL.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientCollection(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByVal p_fromclientnumber As Nullable(Of Integer), ByVal p_toclientnumber As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_getAgentClientCollection")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_agentid.HasValue Then
            database.AddParameter(command, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
        Else
            database.AddParameter(command, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The client number bounds are checked separately, so one end of the range can be sent
        ' without the other.
        If p_fromclientnumber.HasValue Then
            database.AddParameter(command, "@p_fromClientNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromclientnumber)
        Else
            database.AddParameter(command, "@p_fromClientNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_toclientnumber.HasValue Then
            database.AddParameter(command, "@p_toClientNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toclientnumber)
        Else
            database.AddParameter(command, "@p_toClientNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_fromdate.HasValue Then
            database.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            database.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            database.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            database.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The error text round-trips as in the other wrappers, with the same 4000-character limit
        ' on what comes back.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            If transaction Is Nothing Then
                ' With no transaction, the library opens and closes its own connection for this
                ' call.
                result = database.ExecuteDataSet(command)
            Else
                result = database.ExecuteDataSet(command, transaction)
            End If

            ' Both outputs are copied back only when they are not DBNull.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            ' On an exception the outputs are not read back.
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction was given.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overloads for pr_x_r_getAgentClientInfo, forwarding with Nothing for the transaction and the
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientInfo(ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentClientInfo(Nothing, return_value, p_agentid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientInfo(ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAgentClientInfo(Nothing, return_value, p_agentid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientInfo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentClientInfo(transaction, return_value, p_agentid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' A single filter, the agent id, is sent as NULL when it has no value; otherwise the steps
    ''' match the other full overloads.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentClientInfo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_agentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_getAgentClientInfo")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_agentid.HasValue Then
            database.AddParameter(command, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
        Else
            database.AddParameter(command, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            If transaction Is Nothing Then
                result = database.ExecuteDataSet(command)
            Else
                ' Joins the caller's transaction when one is supplied.
                result = database.ExecuteDataSet(command, transaction)
            End If

            ' NULL results leave return_value and error as the caller passed them.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open for a caller-owned transaction.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overloads for pr_x_r_getAgentInfo, which takes no filter arguments.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentInfo(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentInfo(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_getAgentInfo(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAgentInfo(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentInfo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentInfo(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_r_getAgentInfo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_getAgentInfo")

        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Even with no filters, @error stays InputOutput with a 4000-character buffer for the
        ' message read back.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim result As DataSet
            ' Without a transaction the library manages its own connection; with one, the command
            ' shares the caller's connection.
            If transaction Is Nothing Then
                result = database.ExecuteDataSet(command)
            Else
                result = database.ExecuteDataSet(command, transaction)
            End If

            ' Outputs are copied back only when they are not NULL.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it outside any transaction.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' pr_x_r_getAgentName forwarder with no transaction and the default connection; like
    ''' pr_x_r_getAgentInfo, it has no filter arguments.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentName(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentName(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Passes on the chosen connection name with no transaction; an empty name falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentName(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAgentName(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Passes on the caller's transaction, with Nothing for the connection name, so the default
    ''' connection is used.
    ''' </summary>
    Public Shared Function pr_x_r_getAgentName(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAgentName(transaction, return_value, [error], debug, Nothing)
    End Function


End Class

#End Region
