' Wraps stored procedures that return rows as a DataSet, behind shared functions that map nullable
' .NET arguments onto named command parameters. The short overloads fill in Nothing for the
' transaction, the connection string name or both. They then forward every argument, ByRef ones
' included, to a fuller overload, so output values flow back to the original caller. A full
' overload picks a Database by connection string name, adds the parameters in a fixed order, and
' runs the command either alone or inside the caller's transaction. It then copies non-null return
' and output values into the ByRef arguments and, only when no transaction was given, closes the
' command's connection.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value"></param>
    ''' <param name="p_userselfauth"></param>
    ''' <param name="p_passcheck"></param>
    ''' <param name="p_userid"></param>
    ''' <param name="p_transactiondesc"></param>
    ''' <param name="p_transactionsourceid"></param>
    ''' <param name="p_source"></param>
    ''' <param name="p_transactionno"></param>
    ''' <param name="p_tokenNo"></param>
    ''' <param name="p_accountNo"></param>
    ''' <param name="p_chartofaccount"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <param name="connectionStringName"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getAgentDepositTransfer(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userselfauth As System.Nullable(Of Boolean), ByVal p_passcheck As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_transactiondesc As String, ByVal p_transactionsourceid As String, ByVal p_source As String, ByVal p_transactionno As System.Nullable(Of Integer), ByVal p_tokenno As System.Nullable(Of Integer), ByVal p_accountno As System.Nullable(Of Integer), ByVal p_chartofaccount As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        ' Full overload for pr_x_SB_getAgentDepositTransfer, where the work is done. return_value,
        ' p_out_totalrowcount and [error] are ByRef, so the caller's variables receive what the
        ' procedure sends back.
        Dim dbcmd As DbCommand
        Dim db As Database

        'setting up connection sting
        If String.IsNullOrEmpty(connectionStringName) Then
            ' String.IsNullOrEmpty treats Nothing and an empty name alike, so both select the
            ' default name from ConfigManager. Any other name goes to CreateDatabase unchanged and
            ' must exist in configuration, or the factory call fails before any command is built.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand gives a command of type StoredProcedure, so each parameter below
        ' binds to the procedure by its name, not by its position. Each name must match the
        ' procedure's declared parameter.
        dbcmd = db.GetStoredProcCommand("pr_x_SB_getAgentDepositTransfer")

        ' The return slot uses the ReturnValue direction, so the value passed in here is not sent
        ' to the server. Only the value read back after execution counts.
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Every Input parameter in this method follows this pattern. A Nullable with no value is
        ' swapped for DBNull.Value so the procedure receives SQL NULL. For example, p_userselfauth
        ' = True sends 1, while Nothing sends NULL.
        If (Not p_userselfauth Is Nothing) Then
            db.AddParameter(dbcmd, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
        Else
            db.AddParameter(dbcmd, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_passcheck Is Nothing) Then
            db.AddParameter(dbcmd, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
        Else
            db.AddParameter(dbcmd, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_userid Is Nothing) Then
            db.AddParameter(dbcmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbcmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_transactiondesc Is Nothing) Then
            db.AddParameter(dbcmd, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
        Else
            db.AddParameter(dbcmd, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size is set after AddParameter by looking the parameter up by name. For an AnsiString
        ' input it caps the characters sent, so a 250-character description reaches the procedure
        ' as its first 200.
        dbcmd.Parameters("@p_TransactionDesc").Size = 200
        If (Not p_transactionsourceid Is Nothing) Then
            db.AddParameter(dbcmd, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
        Else
            db.AddParameter(dbcmd, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The lookup name must match the one passed to AddParameter just above, or the Parameters
        ' indexer throws instead of setting the size. This source id is capped at 500 characters.
        dbcmd.Parameters("@p_TransactionSourceId").Size = 500
        If (Not p_source Is Nothing) Then
            db.AddParameter(dbcmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(dbcmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The source text is capped at 100 characters, the same cap getBatchTransaction uses for
        ' its @p_Source.
        dbcmd.Parameters("@p_Source").Size = 100
        ' Transaction, token and account numbers are plain Int32 inputs with no Size, since
        ' fixed-width types need none.
        If (Not p_transactionno Is Nothing) Then
            db.AddParameter(dbcmd, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionno)
        Else
            db.AddParameter(dbcmd, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_tokenno Is Nothing) Then
            db.AddParameter(dbcmd, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(dbcmd, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_accountno Is Nothing) Then
            db.AddParameter(dbcmd, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountno)
        Else
            db.AddParameter(dbcmd, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_chartofaccount Is Nothing) Then
            db.AddParameter(dbcmd, "@p_chartOfAccount", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_chartofaccount)
        Else
            db.AddParameter(dbcmd, "@p_chartOfAccount", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The chart-of-account text gets the smallest cap in this method, 10 characters. An
        ' 11-character code would be truncated to its first 10 before the procedure sees it.
        dbcmd.Parameters("@p_chartOfAccount").Size = 10
        If (Not p_rowcount Is Nothing) Then
            db.AddParameter(dbcmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbcmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The total row count is InputOutput rather than Output, so the caller's current value is
        ' also sent in. Unlike the Input parameters, it is added without the Nothing-to-DBNull
        ' swap.
        db.AddParameter(dbcmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If (Not p_criteria Is Nothing) Then
            db.AddParameter(dbcmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbcmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Free-form criteria text is capped at 1000 characters on the way in.
        dbcmd.Parameters("@p_criteria").Size = 1000
        ' @error is InputOutput too, and its Size of 4000 also bounds the text the procedure can
        ' write back. A longer message would reach the caller cut to 4000 characters.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If (Not debug Is Nothing) Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager, not from any argument. Setting it inside Try
            ' means a failure from here on still reaches the Finally cleanup.
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, ExecuteDataSet obtains and releases a connection itself. With
            ' one, the command is attached to the transaction's connection and runs inside it, so
            ' it sees that transaction's own uncommitted work.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has filled the DataSet
            ' and finished with the result reader. A DBNull leaves the ByRef variable as the
            ' caller passed it, so a caller holding 12 keeps 12 if the procedure returns NULL.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                ' CType unboxes the Int32 held in the parameter into the Nullable(Of Integer) that
                ' is returned to the caller.
                return_value = CType(db.GetParameterValue(dbcmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbcmd, "@p_out_totalRowCount"), System.Nullable(Of Integer))
            End If
            ' The procedure's message text is written back only when it is not NULL, so the caller
            ' can keep a prior value when nothing is reported.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbcmd, "@error"), String)
            End If
            ' Return happens before Finally runs, so the rows are already in hand when the
            ' connection is closed. This works because a DataSet holds its rows without needing
            ' the connection.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' decide whether to close db here, sometime db is passed as null which sometimes can lead to exceptions according to transactionblocks
            'so closing of db should be decided by the calling procedure not here
            If (transaction Is Nothing) Then
                ' This runs only for calls without a transaction. It closes the connection only if
                ' the command has one and it is still Open, so a never-assigned or already-closed
                ' connection is left alone. With a transaction, the connection stays open for
                ' whoever owns that transaction to commit or roll back.
                If (Not dbcmd.Connection Is Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open) Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_loginname"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getAuthorisationLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_loginname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Simplest pr_x_SB_getAuthorisationLimit overload. It passes Nothing for both the
        ' transaction and the connection name, so the call uses the default database on its own
        ' connection. Because return_value and p_out_totalrowcount are forwarded ByRef, the values
        ' the full overload writes back land in the caller's variables.
        Dim r As DataSet = pr_x_SB_getAuthorisationLimit(Nothing, return_value, p_loginname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_loginname"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <param name="connectionStringName"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getAuthorisationLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_loginname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named-database variant without a transaction. An empty or Nothing name still falls back
        ' to the ConfigManager default inside the full overload.
        Dim r As DataSet = pr_x_SB_getAuthorisationLimit(Nothing, return_value, p_loginname, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value"></param>
    ''' <param name="p_loginname"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getAuthorisationLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_loginname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Transaction variant on the default database. The Database object only builds and runs
        ' the command, and execution happens on the transaction's own connection.
        Dim r As DataSet = pr_x_SB_getAuthorisationLimit(transaction, return_value, p_loginname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value"></param>
    ''' <param name="p_loginname"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <param name="connectionStringName"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getAuthorisationLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_loginname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for pr_x_SB_getAuthorisationLimit. Its parameter set is smaller than the
        ' others here and has no @error, so only return_value and p_out_totalrowcount are written
        ' back.
        Dim dbcmd As DbCommand
        Dim db As Database

        'setting up connection sting
        If String.IsNullOrEmpty(connectionStringName) Then
            ' Same fallback as the other full overloads: Nothing or an empty name selects
            ' ConfigManager's default connection string name.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dbcmd = db.GetStoredProcCommand("pr_x_SB_getAuthorisationLimit")

        ' The return slot is added first, as in every full overload here, and its ReturnValue
        ' direction means the incoming value is not sent.
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A login name of Nothing goes to the procedure as SQL NULL through DBNull.Value.
        If (Not p_loginname Is Nothing) Then
            db.AddParameter(dbcmd, "@p_loginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_loginname)
        Else
            db.AddParameter(dbcmd, "@p_loginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The login name is capped at 100 characters, so a longer value is truncated before the
        ' procedure receives it.
        dbcmd.Parameters("@p_loginName").Size = 100
        If (Not p_rowcount Is Nothing) Then
            db.AddParameter(dbcmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbcmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The total row count goes out InputOutput with the caller's current value and is read
        ' back after execution.
        db.AddParameter(dbcmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If (Not p_criteria Is Nothing) Then
            db.AddParameter(dbcmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbcmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Criteria text shares the 1000-character cap used by the other procedures in this file.
        dbcmd.Parameters("@p_criteria").Size = 1000
        If (Not debug Is Nothing) Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Timeout setting, execution and output reads sit inside Try, so Finally runs whether the
        ' call succeeds or throws.
        Try
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction argument alone decides both how the command runs and, in Finally,
            ' whether this method closes the connection.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If
            ' A NULL return value leaves return_value as the caller supplied it, and the same
            ' holds for the row count two lines below.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbcmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbcmd, "@p_out_totalRowCount"), System.Nullable(Of Integer))
            End If
            ' The DataSet is disconnected, so the connection closing in Finally does not affect
            ' the rows returned here.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' decide whether to close db here, sometime db is passed as null which sometimes can lead to exceptions according to transactionblocks
            'so closing of db should be decided by the calling procedure not here
            If (transaction Is Nothing) Then
                ' The command's connection is closed here only when no transaction was passed and
                ' it is still open.
                If (Not dbcmd.Connection Is Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open) Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_userselfauth"></param>
    ''' <param name="p_passcheck"></param>
    ''' <param name="p_userid"></param>
    ''' <param name="p_source"></param>
    ''' <param name="p_batchno"></param>
    ''' <param name="p_batchdate"></param>
    ''' <param name="p_userlevelid"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransaction(ByRef return_value As System.Nullable(Of Integer), ByVal p_userselfauth As System.Nullable(Of Boolean), ByVal p_passcheck As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_batchno As System.Nullable(Of Integer), ByVal p_batchdate As System.Nullable(Of Date), ByVal p_userlevelid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Simplest pr_x_SB_getBatchTransaction overload. It passes Nothing for the transaction and
        ' the connection name and forwards the ByRef outputs, [error] among them, so the full
        ' overload's writes reach this caller.
        Dim r As DataSet = pr_x_SB_getBatchTransaction(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_source, p_batchno, p_batchdate, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_userselfauth"></param>
    ''' <param name="p_passcheck"></param>
    ''' <param name="p_userid"></param>
    ''' <param name="p_source"></param>
    ''' <param name="p_batchno"></param>
    ''' <param name="p_batchdate"></param>
    ''' <param name="p_userlevelid"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <param name="connectionStringName"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransaction(ByRef return_value As System.Nullable(Of Integer), ByVal p_userselfauth As System.Nullable(Of Boolean), ByVal p_passcheck As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_batchno As System.Nullable(Of Integer), ByVal p_batchdate As System.Nullable(Of Date), ByVal p_userlevelid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Named-database variant without a transaction. The connection name is forwarded unchanged
        ' for the full overload to resolve.
        Dim r As DataSet = pr_x_SB_getBatchTransaction(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_source, p_batchno, p_batchdate, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value"></param>
    ''' <param name="p_userselfauth"></param>
    ''' <param name="p_passcheck"></param>
    ''' <param name="p_userid"></param>
    ''' <param name="p_source"></param>
    ''' <param name="p_batchno"></param>
    ''' <param name="p_batchdate"></param>
    ''' <param name="p_userlevelid"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userselfauth As System.Nullable(Of Boolean), ByVal p_passcheck As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_batchno As System.Nullable(Of Integer), ByVal p_batchdate As System.Nullable(Of Date), ByVal p_userlevelid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Transaction variant on the default database. The connection stays open after the call,
        ' because the full overload's Finally closes it only when the transaction is Nothing.
        Dim r As DataSet = pr_x_SB_getBatchTransaction(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_source, p_batchno, p_batchdate, p_userlevelid, p_orgelementid, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value"></param>
    ''' <param name="p_userselfauth"></param>
    ''' <param name="p_passcheck"></param>
    ''' <param name="p_userid"></param>
    ''' <param name="p_source"></param>
    ''' <param name="p_batchno"></param>
    ''' <param name="p_batchdate"></param>
    ''' <param name="p_userlevelid"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <param name="connectionStringName"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userselfauth As System.Nullable(Of Boolean), ByVal p_passcheck As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_batchno As System.Nullable(Of Integer), ByVal p_batchdate As System.Nullable(Of Date), ByVal p_userlevelid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Full overload for pr_x_SB_getBatchTransaction. It follows the getAgentDepositTransfer
        ' flow, but uses batch, user-level and organisation-element inputs in place of the
        ' transaction, token and account ones.
        Dim dbcmd As DbCommand
        Dim db As Database

        'setting up connection sting
        If String.IsNullOrEmpty(connectionStringName) Then
            ' Default connection string name from ConfigManager when none, or an empty one, is
            ' given.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        dbcmd = db.GetStoredProcCommand("pr_x_SB_getBatchTransaction")

        ' The return slot comes first, and its passed-in value is ignored because of its
        ' ReturnValue direction.
        db.AddParameter(dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each Input parameter here turns a Nullable with no value into DBNull.Value, so the
        ' procedure sees SQL NULL rather than a default such as False or 0.
        If (Not p_userselfauth Is Nothing) Then
            db.AddParameter(dbcmd, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
        Else
            db.AddParameter(dbcmd, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_passcheck Is Nothing) Then
            db.AddParameter(dbcmd, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
        Else
            db.AddParameter(dbcmd, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_userid Is Nothing) Then
            db.AddParameter(dbcmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbcmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_source Is Nothing) Then
            db.AddParameter(dbcmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(dbcmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This source is capped at 100 characters, matching getAgentDepositTransfer.
        dbcmd.Parameters("@p_Source").Size = 100
        If (Not p_batchno Is Nothing) Then
            db.AddParameter(dbcmd, "@p_batchNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchno)
        Else
            db.AddParameter(dbcmd, "@p_batchNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' An unset batch date is sent as SQL NULL rather than a default Date value.
        If (Not p_batchdate Is Nothing) Then
            ' The date is sent as DbType.DateTime, so any time-of-day part in p_batchdate travels
            ' with it. For example, 10:30 on the batch day is not sent as midnight.
            db.AddParameter(dbcmd, "@p_batchDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_batchdate)
        Else
            db.AddParameter(dbcmd, "@p_batchDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' User-level and organisation-element ids are plain Int32 inputs, with NULL for a missing
        ' value.
        If (Not p_userlevelid Is Nothing) Then
            db.AddParameter(dbcmd, "@p_UserLevelId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userlevelid)
        Else
            db.AddParameter(dbcmd, "@p_UserLevelId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_orgelementid Is Nothing) Then
            db.AddParameter(dbcmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbcmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_rowcount Is Nothing) Then
            db.AddParameter(dbcmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbcmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput row count. The caller's value is sent in as-is, without the
        ' Nothing-to-DBNull swap the Input parameters get.
        db.AddParameter(dbcmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        If (Not p_criteria Is Nothing) Then
            db.AddParameter(dbcmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbcmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Criteria text is capped at 1000 characters.
        dbcmd.Parameters("@p_criteria").Size = 1000
        ' @error's Size of 4000 bounds both the text sent in and the message read back after
        ' execution.
        db.AddParameter(dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbcmd.Parameters("@error").Size = 4000
        If (Not debug Is Nothing) Then
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' This uses the same configured timeout as the other full overloads.
            dbcmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The choice of ExecuteDataSet overload here also decides, in Finally, whether this
            ' method closes the connection.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbcmd)
            Else
                ds = db.ExecuteDataSet(dbcmd, transaction)
            End If
            ' All three outputs are read only after execution, and each is copied only when not
            ' DBNull. The caller's prior value survives a NULL.
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbcmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(dbcmd, "@p_out_totalRowCount"), System.Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(dbcmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbcmd, "@error"), String)
            End If
            ' The filled DataSet is returned, and the connection is then released in Finally for
            ' calls without a transaction.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' decide whether to close db here, sometime db is passed as null which sometimes can lead to exceptions according to transactionblocks
            'so closing of db should be decided by the calling procedure not here
            If (transaction Is Nothing) Then
                ' This closes only an open connection that exists, and only for calls made without
                ' a transaction.
                If (Not dbcmd.Connection Is Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open) Then
                    dbcmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_batchnumber"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <param name="error"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransactionTemplate(ByRef return_value As System.Nullable(Of Integer), ByVal p_batchnumber As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByRef [error] As String) As System.Data.DataSet
        ' Simplest pr_x_SB_getBatchTransactionTemplate overload. Its argument order puts debug
        ' before [error], and it forwards Nothing for both the transaction and the connection name
        ' to the overload that takes both.
        Dim r As DataSet = pr_x_SB_getBatchTransactionTemplate(Nothing, return_value, p_batchnumber, p_rowcount, p_out_totalrowcount, p_criteria, debug, [error], Nothing)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_batchnumber"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <param name="error"></param>
    ''' <param name="connectionStringName"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransactionTemplate(ByRef return_value As System.Nullable(Of Integer), ByVal p_batchnumber As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByRef [error] As String, ByVal connectionStringName As String) As System.Data.DataSet
        ' Named-database variant without a transaction. [error] and the other ByRef outputs are
        ' forwarded so the caller's variables are updated.
        Dim r As DataSet = pr_x_SB_getBatchTransactionTemplate(Nothing, return_value, p_batchnumber, p_rowcount, p_out_totalrowcount, p_criteria, debug, [error], connectionStringName)
        Return r
    End Function

    ''' <summary>
    ''' Calls the stored procedure, returns the underlying ExecuteDataSet method value.
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value"></param>
    ''' <param name="p_batchnumber"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <param name="error"></param>
    ''' <returns></returns>
    Public Shared Function pr_x_SB_getBatchTransactionTemplate(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_batchnumber As System.Nullable(Of Integer), ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByRef [error] As String) As System.Data.DataSet
        ' Transaction variant on the default database. It passes Nothing as the connection name,
        ' so the forwarded call resolves the ConfigManager default.
        Dim r As DataSet = pr_x_SB_getBatchTransactionTemplate(transaction, return_value, p_batchnumber, p_rowcount, p_out_totalrowcount, p_criteria, debug, [error], Nothing)
        Return r
    End Function

End Class
