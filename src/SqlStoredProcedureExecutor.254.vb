' Shared wrappers that run three stored procedures (pr_x_SB_getTransaction,
' pr_x_SB_getTransactionV1 and pr_x_SB_getTransfer) through an Enterprise Library Database and
' return their result sets as a DataSet. Each full body first picks a Database by
' connection-string name. It then builds the command one parameter at a time, sending an unset
' Nullable or a Nothing string as SQL NULL. It runs the command either on its own connection or
' inside a caller's DbTransaction, then copies the return value, total row count and error text
' back into ByRef arguments. The shorter overloads only supply Nothing for the transaction and/or
' the connection-string name and forward to the full overload of the same procedure. No state is
' shared between calls, because every call builds its own Database and command.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_x_SB_getTransaction( _
    ByVal transaction As DbTransaction, _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_tokenno As System.Nullable(Of Int32), _
    ByVal p_accountno As System.Nullable(Of Int32), _
    ByVal p_chartofaccount As String, _
    ByVal p_userlevelid As System.Nullable(Of Int32), _
    ByVal p_orgelementid As System.Nullable(Of Int32), _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

        Dim err As System.Nullable(Of Int32) = Nothing
        Dim db As Database
        ' Nothing and the empty string both fall back to ConfigManager.ConnectionStringName, so
        ' passing "" behaves exactly like passing Nothing. Any other name goes to DatabaseFactory
        ' unchanged.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is built as a stored-procedure command, so this name must match the
        ' procedure in the database. The V1 method below builds the same kind of parameter list
        ' against a differently named procedure.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_SB_getTransaction")

        ' Because the direction is ReturnValue, the value passed in is never sent to the
        ' procedure. This slot only receives the procedure's integer RETURN code after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Every nullable input follows this pattern: an unset Nullable is replaced by
        ' DBNull.Value. The procedure then receives an explicit SQL NULL rather than a parameter
        ' whose Value is Nothing.
        If p_userselfauth.HasValue Then
            db.AddParameter(dbCommand, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
        Else
            db.AddParameter(dbCommand, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_passcheck.HasValue Then
            db.AddParameter(dbCommand, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
        Else
            db.AddParameter(dbCommand, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' String inputs are tested only for Nothing. An empty string is sent as an empty
        ' AnsiString value rather than as NULL, so "" and Nothing can reach the procedure
        ' differently.
        If (Not p_transactiondesc Is Nothing) Then
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The AddParameter overload used here takes no size, so the length is set afterwards by
        ' looking the parameter up by name. The name in this lookup must be one already added to
        ' the command just above.
        dbCommand.Parameters("@p_TransactionDesc").Size = 200

        If (Not p_transactionsourceid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
        Else
            db.AddParameter(dbCommand, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_TransactionSourceId").Size = 500

        If (Not p_source Is Nothing) Then
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_Source").Size = 100

        If p_transactionno.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionno)
        Else
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_tokenno.HasValue Then
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountno.HasValue Then
            db.AddParameter(dbCommand, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountno)
        Else
            db.AddParameter(dbCommand, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_chartofaccount Is Nothing) Then
            db.AddParameter(dbCommand, "@p_chartOfAccount", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_chartofaccount)
        Else
            db.AddParameter(dbCommand, "@p_chartOfAccount", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_chartOfAccount").Size = 10

        If p_userlevelid.HasValue Then
            db.AddParameter(dbCommand, "@p_UserLevelId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userlevelid)
        Else
            db.AddParameter(dbCommand, "@p_UserLevelId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The total row count is InputOutput. It is added with the caller's ByRef value as it
        ' stands, without the DBNull substitution applied to the plain inputs. The procedure's
        ' output replaces that value afterwards only when it is not NULL.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If (Not p_criteria Is Nothing) Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' @error is also InputOutput, so the caller's current text goes in and the procedure's
        ' message comes back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit size so the provider can hold the returned
        ' text, here up to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            ' The timeout is read from ConfigManager on every call, just before execution. All
            ' three procedures use the same setting.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' With no transaction, the Database object manages a connection of its own for the
            ' call. With a transaction, the command runs on that transaction's connection and
            ' takes part in the caller's uncommitted work.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet has filled the DataSet, because the
            ' provider makes output and return values available once the result sets have been
            ' consumed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' Worked example: a caller passing p_out_totalrowcount = 0 gets 0 back if the
            ' procedure leaves @p_out_totalRowCount NULL, and 250 if the procedure sets it to 250.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(dbCommand, "@p_out_totalRowCount")
            End If


            ' Since @error is InputOutput, text passed in comes back unchanged unless the
            ' procedure overwrites it. A NULL result also leaves the caller's variable exactly as
            ' it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If


            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when the call ran without a transaction. A
            ' transaction's connection stays open because the caller still has to commit or roll
            ' back on it. The Nothing and state checks make this step do nothing when the command
            ' holds no open connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest V1 form: it runs on the default connection-string name with no transaction.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransactionV1( _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_tokenno As System.Nullable(Of Int32), _
    ByVal p_accountno As System.Nullable(Of Int32), _
    ByVal p_chartofaccount As String, _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passing Nothing for connectionStringName makes the full overload use
        ' ConfigManager.ConnectionStringName. The ByRef arguments are passed straight through, so
        ' the outputs written there reach this method's caller.
        Dim _result As DataSet = SqlStoredProcedureExecutor.pr_x_SB_getTransactionV1(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_tokenno, p_accountno, p_chartofaccount, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return _result

    End Function

    ''' <summary>
    ''' V1 form with a chosen connection string and no transaction, so the full overload closes its
    ''' connection when it finishes.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransactionV1( _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_tokenno As System.Nullable(Of Int32), _
    ByVal p_accountno As System.Nullable(Of Int32), _
    ByVal p_chartofaccount As String, _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

        ' A Nothing or empty connectionStringName here still ends up on the ConfigManager default,
        ' because the full overload tests the name with String.IsNullOrEmpty.
        Dim _result As DataSet = SqlStoredProcedureExecutor.pr_x_SB_getTransactionV1(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_tokenno, p_accountno, p_chartofaccount, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return _result

    End Function

    ''' <summary>
    ''' V1 form that runs inside a caller's transaction and builds its Database from the default
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransactionV1( _
    ByVal transaction As DbTransaction, _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_tokenno As System.Nullable(Of Int32), _
    ByVal p_accountno As System.Nullable(Of Int32), _
    ByVal p_chartofaccount As String, _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' The transaction decides which connection the command executes on. The default name only
        ' chooses the Database object that builds and runs the command.
        Dim _result As DataSet = SqlStoredProcedureExecutor.pr_x_SB_getTransactionV1(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_tokenno, p_accountno, p_chartofaccount, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return _result

    End Function

    Public Shared Function pr_x_SB_getTransactionV1( _
    ByVal transaction As DbTransaction, _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_tokenno As System.Nullable(Of Int32), _
    ByVal p_accountno As System.Nullable(Of Int32), _
    ByVal p_chartofaccount As String, _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

        Dim err As System.Nullable(Of Int32) = Nothing
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the procedure name differs from the earlier full body. The command set-up, NULL
        ' handling and output copying are the same steps in the same order.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_SB_getTransactionV1")

        ' The initial return_value is ignored for a ReturnValue parameter. After a successful run,
        ' the argument holds the procedure's RETURN code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_userselfauth.HasValue Then
            db.AddParameter(dbCommand, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
        Else
            db.AddParameter(dbCommand, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_passcheck.HasValue Then
            db.AddParameter(dbCommand, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
        Else
            db.AddParameter(dbCommand, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_transactiondesc Is Nothing) Then
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_TransactionDesc").Size = 200

        If (Not p_transactionsourceid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
        Else
            db.AddParameter(dbCommand, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_TransactionSourceId").Size = 500

        If (Not p_source Is Nothing) Then
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_Source").Size = 100

        If p_transactionno.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionno)
        Else
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_tokenno.HasValue Then
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountno.HasValue Then
            db.AddParameter(dbCommand, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountno)
        Else
            db.AddParameter(dbCommand, "@p_accountNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_chartofaccount Is Nothing) Then
            db.AddParameter(dbCommand, "@p_chartOfAccount", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_chartofaccount)
        Else
            db.AddParameter(dbCommand, "@p_chartOfAccount", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_chartOfAccount").Size = 10

        ' An unset p_rowcount reaches the procedure as SQL NULL, just like every other nullable
        ' input here.
        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's current p_out_totalrowcount is sent in as it stands. It is replaced after
        ' execution only when the procedure returns a non-NULL count.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If (Not p_criteria Is Nothing) Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' The 4000-character size is what lets the provider hand back the procedure's message text
        ' for this InputOutput string.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Choosing between the two ExecuteDataSet overloads is what lets this method take part
            ' in a caller's transaction or run on its own.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' The count is copied back only when it is not NULL. For example, a caller that passed
            ' 5 still sees 5 if the procedure leaves the parameter NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(dbCommand, "@p_out_totalRowCount")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If


            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' As in the other bodies, only a call without a transaction closes the command's
            ' connection. A caller's transaction connection remains usable for commit or rollback.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_x_SB_getTransfer. Unlike the transaction lookups, it takes no token, account or
    ''' chart-of-account filter. The total row count and [error] come back when not NULL.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransfer( _
    ByVal transaction As DbTransaction, _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

        ' The Database is chosen exactly as in the transaction lookups: a Nothing or empty name
        ' means the ConfigManager default.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_SB_getTransfer")

        ' The return-code slot only receives a value from the procedure; what the caller passes in
        ' is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_userselfauth.HasValue Then
            db.AddParameter(dbCommand, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_userselfauth)
        Else
            db.AddParameter(dbCommand, "@p_userSelfAuth", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_passcheck.HasValue Then
            db.AddParameter(dbCommand, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passcheck)
        Else
            db.AddParameter(dbCommand, "@p_passCheck", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (Not p_transactiondesc Is Nothing) Then
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondesc)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDesc", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_TransactionDesc").Size = 200

        If (Not p_transactionsourceid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsourceid)
        Else
            db.AddParameter(dbCommand, "@p_TransactionSourceId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_TransactionSourceId").Size = 500

        If (Not p_source Is Nothing) Then
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(dbCommand, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_Source").Size = 100

        ' The remaining inputs keep the same names, types and sizes used by the transaction
        ' lookups, with unset values sent as DBNull.
        If p_transactionno.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionno)
        Else
            db.AddParameter(dbCommand, "@p_transactionNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' This InputOutput count is sent with the caller's current value. The output read below
        ' overwrites it only when non-NULL.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If (Not p_criteria Is Nothing) Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' This works the same way as in the transaction lookups: the caller's text is sent in, and
        ' up to 4000 characters can come back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' If execution throws, none of the ByRef outputs have been assigned yet. The exception
        ' propagates after the Finally block has run.
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' A Nothing transaction means the Database runs the command on its own connection.
            ' Otherwise the command runs on the caller's transaction.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' For example, a caller passing p_out_totalrowcount = 0 gets 0 back on a NULL output
            ' and 40 if the procedure sets it to 40.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(dbCommand, "@p_out_totalRowCount")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If


            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for a call without a transaction, and only when the
            ' command still holds an open connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' getTransfer on the default connection-string name with no transaction.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransfer( _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Both Nothing arguments are resolved in the full overload: the first means no
        ' transaction, the last means the ConfigManager default name.
        Dim _result As DataSet = SqlStoredProcedureExecutor.pr_x_SB_getTransfer(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return _result

    End Function

    ''' <summary>
    ''' getTransfer with a chosen connection string and no transaction.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransfer( _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

        ' An empty connectionStringName is treated the same as Nothing once it reaches the full
        ' overload.
        Dim _result As DataSet = SqlStoredProcedureExecutor.pr_x_SB_getTransfer(Nothing, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, connectionStringName)
        Return _result

    End Function

    ''' <summary>
    ''' getTransfer inside a caller's transaction, with its Database built from the default
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_x_SB_getTransfer( _
    ByVal transaction As DbTransaction, _
ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_userselfauth As System.Nullable(Of Boolean), _
    ByVal p_passcheck As System.Nullable(Of Boolean), _
    ByVal p_userid As System.Nullable(Of Int32), _
    ByVal p_transactiondesc As String, _
    ByVal p_transactionsourceid As String, _
    ByVal p_source As String, _
    ByVal p_transactionno As System.Nullable(Of Int32), _
    ByVal p_rowcount As System.Nullable(Of Int32), _
ByRef p_out_totalrowcount As System.Nullable(Of Int32), _
            ByVal p_criteria As String, _
ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' The caller's transaction is passed on so the full overload runs the command on that
        ' transaction's connection and leaves the connection open afterwards.
        Dim _result As DataSet = SqlStoredProcedureExecutor.pr_x_SB_getTransfer(transaction, return_value, p_userselfauth, p_passcheck, p_userid, p_transactiondesc, p_transactionsourceid, p_source, p_transactionno, p_rowcount, p_out_totalrowcount, p_criteria, [error], debug, Nothing)
        Return _result

    End Function

End Class
