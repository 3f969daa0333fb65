' Runs a set of stored procedures through the Enterprise Library Database abstraction and returns
' each result set as a DataSet. Each procedure has short overloads that pass Nothing for the
' transaction, the connection string name, or both, and forward to one full overload. The full
' overload picks a Database by name and builds a stored-procedure command. It adds every
' parameter, sending SQL NULL for missing inputs, and runs the command either on its own
' connection or inside the caller's transaction. Output and return values are copied back into the
' caller's ByRef arguments only when the procedure produced a non-null value.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor
#Region "Create Business Methods"


#Region "Create Stored Procedure - pr_x_outwardClearingExecution"
    ''' <summary>
    ''' Sends an xml payload with organisation-element and entered-by ids to
    ''' pr_x_outwardClearingExecution and returns whatever result sets the procedure selects.
    ''' return_value and [error] are ByRef, so the caller reads the procedure's status and message
    ''' from them after the call. If the procedure leaves either one NULL, the caller's own value
    ''' stays as it was.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecution(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal xml As String, _
                ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" the same, so both fall back to the name
        ' configured in ConfigManager.ConnectionStringName. Only a non-empty name chooses a
        ' different configured database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_outwardClearingExecution")

        ' A ReturnValue parameter is never sent to the server, so the incoming return_value does
        ' not matter here. The parameter only reserves a slot that is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Only Nothing becomes SQL NULL. Any other string, empty or not, is sent as given.
        If (Not xml Is Nothing) Then
            db.AddParameter(cmd, "@xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, xml)
        Else
            db.AddParameter(cmd, "@xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' AddParameter in this form takes no size, so the length is set afterwards by looking the
        ' parameter up by name. 8000 is the largest fixed length SQL Server allows for a non-max
        ' varchar.
        cmd.Parameters("@xml").Size = 8000
        ' A Nullable without a value boxes to Nothing. For SqlClient, a parameter whose Value is
        ' Nothing counts as not supplied, not as NULL. Mapping it to DBNull.Value makes the
        ' procedure receive an explicit NULL.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_enteredby.HasValue) Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager and applies only to this command. It is set
            ' inside the Try so the Finally still runs if reading the setting fails.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, the Database object opens a connection for this call alone.
            ' With a transaction, the command runs on that transaction's connection, so its work
            ' commits or rolls back together with the caller's other work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values only exist after execution, so they are read here, after
            ' ExecuteDataSet. The DBNull check leaves the ByRef argument untouched when the
            ' procedure returned NULL. Assigning an Object straight to a Nullable(Of Integer)
            ' depends on late-bound conversion at run time.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' If the procedure sets @error to a message, [error] becomes that text. If it leaves
            ' @error NULL, [error] keeps whatever the caller passed in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller, and closing it would end the transaction. The null
            ' and state checks make this step do nothing when the command holds no open
            ' connection.
            If (transaction Is Nothing) Then
                If (cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region


#Region "Create Stored Procedure - pr_x_outwardClearingExecutionPass"
    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection string.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionPass(ByRef return_value As System.Nullable(Of Integer), _
                    ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                    ByRef [error] As String, _
                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_outwardClearingExecutionPass(Nothing, return_value, p_clearinglotid, p_enteredby, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs without a transaction against the named connection string. Nothing or "" still falls
    ''' back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionPass(ByRef return_value As System.Nullable(Of Integer), _
                   ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                   ByRef [error] As String, _
                   ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_outwardClearingExecutionPass(Nothing, return_value, p_clearinglotid, p_enteredby, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The Database object is still built from the default
    ''' connection string name, but execution uses the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionPass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_outwardClearingExecutionPass(transaction, return_value, p_clearinglotid, p_enteredby, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_x_outwardClearingExecutionPass. It follows the same steps as the
    ''' execution call above, but identifies its work by a clearing-lot id instead of an xml
    ''' payload. Its result shape and outputs are the same: a DataSet plus return_value and [error].
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionPass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name must match the database object exactly. The command type is set to
        ' stored procedure, so parameters are bound by name, not by their position in a SQL
        ' string.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_outwardClearingExecutionPass")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_clearinglotid.HasValue) Then
            ' Parameter names such as "@p_ClearingLotId" must match the procedure's declared
            ' names, since binding is by name. The name passed to AddParameter is also the key
            ' that GetParameterValue uses later.
            db.AddParameter(cmd, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clearinglotid)
        Else
            db.AddParameter(cmd, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_enteredby.HasValue) Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set after AddParameter because the parameter has to exist before the collection
        ' lookup by "@error" can find it.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Choosing between the two ExecuteDataSet overloads is the only place the transaction
            ' argument affects execution. Everything before this is the same in both cases.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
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
            ' This cleanup is the same as in the other full overloads. A caller-supplied
            ' transaction keeps its connection open so further commands can join it.
            If (transaction Is Nothing) Then
                If (cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region


#Region "Create Stored Procedure - pr_x_outwardClearingExecutionRevert"
    ''' <summary>
    ''' Shortest overload for pr_x_outwardClearingExecutionRevert. It has the same inputs as the
    ''' Pass call, a clearing-lot id and an entered-by id, and forwards with no transaction and the
    ''' default connection string.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionRevert(ByRef return_value As System.Nullable(Of Integer), _
                    ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                    ByRef [error] As String, _
                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_outwardClearingExecutionRevert(Nothing, return_value, p_clearinglotid, p_enteredby, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the given connection string name.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionRevert(ByRef return_value As System.Nullable(Of Integer), _
                   ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                   ByRef [error] As String, _
                   ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_outwardClearingExecutionRevert(Nothing, return_value, p_clearinglotid, p_enteredby, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing as the connection name, so the configured
    ''' default database is used to build the command.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionRevert(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_outwardClearingExecutionRevert(transaction, return_value, p_clearinglotid, p_enteredby, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_x_outwardClearingExecutionRevert. The parameter set and execution path
    ''' match the Pass call, so a change to one of them usually needs the same change here.
    ''' </summary>
    Public Shared Function pr_x_outwardClearingExecutionRevert(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_clearinglotid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_outwardClearingExecutionRevert")

        ' The same return-value slot as the other procedures. The caller's return_value is changed
        ' only when the procedure returns a non-null status.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_clearinglotid.HasValue) Then
            db.AddParameter(cmd, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clearinglotid)
        Else
            db.AddParameter(cmd, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_enteredby.HasValue) Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As in the other procedures, 4000 bounds the message that can be read back into [error].
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Both outputs are fetched again by name from the command after execution. A NULL from
            ' the procedure leaves the matching ByRef argument as the caller had it.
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
            ' The connection is closed only on the non-transactional path. Otherwise it is left
            ' for the caller to commit or roll back.
            If (transaction Is Nothing) Then
                If (cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region


#Region "Create Stored Procedure - pr_x_passTransaction"
    ''' <summary>
    ''' Shortest overload for pr_x_passTransaction. Besides the status and error, it brings back a
    ''' warning message and two ledger ids through ByRef arguments. It forwards with no transaction
    ''' and the default connection string.
    ''' </summary>
    Public Shared Function pr_x_passTransaction(ByRef return_value As System.Nullable(Of Integer), _
                    ByVal p_transactionnumber As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByVal p_iscontraentry As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), _
                    ByRef warningmsg As String, _
                    ByRef p_out_ledgerid As System.Nullable(Of Integer), ByRef p_out_contraledgerid As System.Nullable(Of Integer), _
                    ByRef [error] As String, _
                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_passTransaction(Nothing, return_value, p_transactionnumber, p_passofficer, p_iscontraentry, isnestedcalling, warningmsg, p_out_ledgerid, p_out_contraledgerid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the given connection string name.
    ''' </summary>
    Public Shared Function pr_x_passTransaction(ByRef return_value As System.Nullable(Of Integer), _
                   ByVal p_transactionnumber As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByVal p_iscontraentry As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), _
                   ByRef warningmsg As String, _
                   ByRef p_out_ledgerid As System.Nullable(Of Integer), ByRef p_out_contraledgerid As System.Nullable(Of Integer), _
                   ByRef [error] As String, _
                   ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_passTransaction(Nothing, return_value, p_transactionnumber, p_passofficer, p_iscontraentry, isnestedcalling, warningmsg, p_out_ledgerid, p_out_contraledgerid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_passTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_transactionnumber As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByVal p_iscontraentry As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), _
                ByRef warningmsg As String, _
                ByRef p_out_ledgerid As System.Nullable(Of Integer), ByRef p_out_contraledgerid As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_passTransaction(transaction, return_value, p_transactionnumber, p_passofficer, p_iscontraentry, isnestedcalling, warningmsg, p_out_ledgerid, p_out_contraledgerid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_x_passTransaction. It sends a transaction number, a pass officer, a
    ''' contra-entry flag and a nested-call flag. It exchanges four in/out values with the
    ''' procedure: warning message, ledger id, contra ledger id and error.
    ''' </summary>
    Public Shared Function pr_x_passTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_transactionnumber As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByVal p_iscontraentry As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), _
                ByRef warningmsg As String, _
                ByRef p_out_ledgerid As System.Nullable(Of Integer), ByRef p_out_contraledgerid As System.Nullable(Of Integer), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_passTransaction")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_transactionnumber.HasValue) Then
            db.AddParameter(cmd, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        Else
            db.AddParameter(cmd, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_passofficer.HasValue) Then
            db.AddParameter(cmd, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(cmd, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Boolean inputs follow the same rule as the integers: a Nullable without a value is sent
        ' as an explicit NULL.
        If (p_iscontraentry.HasValue) Then
            db.AddParameter(cmd, "@p_isContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_iscontraentry)
        Else
            db.AddParameter(cmd, "@p_isContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (isnestedcalling.HasValue) Then
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@warningMsg", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warningmsg)
        cmd.Parameters("@warningMsg").Size = 2000
        ' The two ledger-id parameters are Int32, so they need no Size. Unlike the inputs above,
        ' the Nullable values are passed directly rather than being mapped to DBNull.Value.
        db.AddParameter(cmd, "@p_out_ledgerid", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_ledgerid)
        db.AddParameter(cmd, "@p_out_contraLedgerid", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_contraledgerid)
        ' The error parameter is added after the ledger ids. Because binding is by name, this
        ' order does not need to match the procedure's declaration order.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each output is read and copied on its own after execution. A NULL in one output does
            ' not prevent the others from being copied.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@warningMsg")) Then
                warningmsg = db.GetParameterValue(cmd, "@warningMsg")
            End If
            ' For example, if the procedure sets @p_out_ledgerid to 42 and leaves
            ' @p_out_contraLedgerid NULL, p_out_ledgerid becomes 42. p_out_contraledgerid keeps
            ' whatever the caller passed in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_ledgerid")) Then
                p_out_ledgerid = db.GetParameterValue(cmd, "@p_out_ledgerid")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_contraLedgerid")) Then
                p_out_contraledgerid = db.GetParameterValue(cmd, "@p_out_contraLedgerid")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' As in the other full overloads, the connection stays open when it belongs to a
            ' caller's transaction.
            If (transaction Is Nothing) Then
                If (cmd.Connection IsNot Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region


#Region "Create Stored Procedure - pr_x_r_AccountModifyRegister"
    ''' <summary>
    ''' Shortest overload for pr_x_r_AccountModifyRegister. It takes an account-head id and a date
    ''' range, and forwards with no transaction and the default connection string. Any result rows
    ''' come back in the returned DataSet.
    ''' </summary>
    Public Shared Function pr_x_r_AccountModifyRegister(ByRef return_value As System.Nullable(Of Integer), _
                    ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of System.DateTime), ByVal p_todate As System.Nullable(Of System.DateTime), _
                    ByRef [error] As String, _
                    ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_AccountModifyRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the given connection string name. Nothing or "" still
    ''' selects the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_AccountModifyRegister(ByRef return_value As System.Nullable(Of Integer), _
                   ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of System.DateTime), ByVal p_todate As System.Nullable(Of System.DateTime), _
                   ByRef [error] As String, _
                   ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_AccountModifyRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing as the connection string name, so the
    ''' command is built against the configured default database.
    ''' </summary>
    Public Shared Function pr_x_r_AccountModifyRegister(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of System.DateTime), ByVal p_todate As System.Nullable(Of System.DateTime), _
                ByRef [error] As String, _
                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_AccountModifyRegister(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)

    End Function
#End Region

#End Region

End Class
