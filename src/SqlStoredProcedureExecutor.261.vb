' Wraps stored procedures for deleting, passing and realising bill collections as shared functions
' that each build a stored-procedure command, run it and return every result set as a DataSet.
' Each procedure has several overloads, and the shorter ones fill in a missing transaction or
' connection string name with Nothing and forward to a fuller overload. The full overloads pick a
' Database from the given connection string name, or from the configured default when the name is
' empty. They map each Nullable argument to a value or DBNull, run the command inside the caller's
' transaction when one is given, and then copy the return value and the text output parameters
' back into the ByRef arguments. When no transaction is passed, the full overload closes the
' command's connection if it is still open, so callers need no cleanup. When a transaction is
' passed, the connection is left open for the caller to commit or roll back.
Partial Public Class SqlStoredProcedureExecutor



    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionDelete
    ''' </summary>
    Public Shared Function pr_x_billCollectionDelete(ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' Passes Nothing as the transaction, so the full overload runs the command on its own
        ' connection and closes it afterwards. The call cannot join work that the caller already
        ' has in progress.
        Dim _result As System.Data.DataSet = pr_x_billCollectionDelete(Nothing, [return_value], p_billcollectionid, [error], [debug], connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionDelete
    ''' </summary>
    Public Shared Function pr_x_billCollectionDelete(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean)) _
                                                    As System.Data.DataSet
        ' Passes Nothing as the connection string name, so the Database is built from the
        ' configured default. The command still runs inside the given transaction, so it uses that
        ' transaction's connection and stays part of the caller's unit of work.
        Dim _result As System.Data.DataSet = pr_x_billCollectionDelete(transaction, [return_value], p_billcollectionid, [error], [debug], Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionDelete
    ''' </summary>
    Public Shared Function pr_x_billCollectionDelete(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' The Database chosen here supplies the provider used to build the command and its
        ' parameters. When no transaction is given, it also supplies the connection that the
        ' command runs on.
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' IsNullOrEmpty treats Nothing and "" the same way, so both fall back to
        ' ConfigManager.ConnectionStringName. Any other text is passed to CreateDatabase as a
        ' configured connection name.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text must match the stored procedure's name in the database exactly. Each parameter
        ' name added below must also match one of the procedure's declared parameters.
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_x_billCollectionDelete")
        ' Declared as ReturnValue, so after execution it holds the integer that the procedure
        ' returns. The caller's current value is only a starting value, and it is overwritten
        ' further down only when the database reports a non-null result.
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' A Nullable with no value is sent as DBNull.Value so that the procedure receives SQL
        ' NULL. For example, Nothing becomes NULL and 42 is sent as 42.
        If p_billcollectionid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
        Else
            _db.AddParameter(_cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Declared as InputOutput, so the caller's current text goes in and whatever the procedure
        ' leaves in @error comes back. For example, a caller that passes "" gets back any message
        ' the procedure sets, or "" again if the procedure leaves the value unchanged.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' AddParameter gives no size here, so the size is set afterwards. A variable-length output
        ' parameter needs a size to hold the returned text, and 4000 is the most text the caller
        ' can get back through @error.
        _cmd.Parameters("@error").Size = 4000
        ' The debug flag follows the same rule as the other nullable inputs: no value means SQL
        ' NULL, otherwise True or False is sent.
        If [debug].HasValue = True Then
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' If the execution or the reading of the outputs throws, the exception reaches the caller
        ' after Finally runs. In that case [return_value] and [error] keep the values the caller
        ' passed in.
        Try
            ' The timeout comes from shared configuration on each call, so changing
            ' ConfigManager.CommandTimeOut affects every wrapper in this class.
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim _result As System.Data.DataSet
            ' Without a transaction, Enterprise Library opens a connection for this call. With a
            ' transaction, the command is run on the transaction's connection so that its changes
            ' commit or roll back with the caller's other work.
            If transaction Is Nothing Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has consumed every result set,
            ' which is the point at which they are available. A DBNull result leaves the caller's
            ' value in place: a caller passing 5 keeps 5, while a returned 0 replaces it with 0.
            If IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) = False Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error keeps whatever string the caller passed in, rather than setting the
            ' argument to Nothing.
            If IsDBNull(_db.GetParameterValue(_cmd, "@error")) = False Then
                [error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
            End If
            ' The DataSet holds one table for each result set the procedure produced. It is
            ' returned before Finally runs, and Finally still runs.
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method supplied it. Closing a transaction's
            ' connection here would leave the caller's transaction unusable before it could
            ' commit.
            If transaction Is Nothing Then
                If _cmd.Connection IsNot Nothing Then
                    If _cmd.Connection.State = ConnectionState.Open Then
                        ' Closing only an open connection stops a second close from being
                        ' attempted when the library has already released it.
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function



    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPass
    ''' </summary>
    Public Shared Function pr_x_billCollectionPass(ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean)) _
                                                    As System.Data.DataSet
        ' Defaults both the transaction and the connection string name to Nothing, so the command
        ' runs on its own connection to the configured default database.
        Dim _result As System.Data.DataSet = pr_x_billCollectionPass(Nothing, [return_value], p_billcollectionid, p_enteredby, [error], [debug], Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPass
    ''' </summary>
    Public Shared Function pr_x_billCollectionPass(ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' Runs without a transaction against the named connection string; an empty name still
        ' falls back to the configured default.
        Dim _result As System.Data.DataSet = pr_x_billCollectionPass(Nothing, [return_value], p_billcollectionid, p_enteredby, [error], [debug], connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPass
    ''' </summary>
    Public Shared Function pr_x_billCollectionPass(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean)) _
                                                    As System.Data.DataSet
        ' Joins the caller's transaction with the default connection string. The caller keeps
        ' ownership of the connection and must commit or roll back.
        Dim _result As System.Data.DataSet = pr_x_billCollectionPass(transaction, [return_value], p_billcollectionid, p_enteredby, [error], [debug], Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPass
    ''' </summary>
    Public Shared Function pr_x_billCollectionPass(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' Database selection works the same as in the delete wrapper: an empty or missing name
        ' uses ConfigManager.ConnectionStringName.
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text must match the procedure's name. The parameter names below are written
        ' with the casing shown and must correspond to the procedure's own parameters.
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_x_billCollectionPass")
        ' The return value is read back only after the procedure has run, and only if it is not
        ' NULL.
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' No value becomes SQL NULL. For example, 17 is sent as 17.
        If p_billcollectionid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
        Else
            _db.AddParameter(_cmd, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The entered-by id follows the same null rule, so a caller that omits it sends NULL and
        ' leaves any handling of that case to the procedure.
        If p_enteredby.HasValue = True Then
            _db.AddParameter(_cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            _db.AddParameter(_cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The error text goes in and comes back out through one parameter whose size is set to
        ' 4000 just after it is added. The returned text can be no longer than that size.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000
        ' A debug flag with no value is sent as NULL rather than False, so the procedure can tell
        ' "not given" apart from "off".
        If [debug].HasValue = True Then
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The shared configured timeout is applied before either execution branch runs.
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim _result As System.Data.DataSet
            ' With no transaction, a connection is opened just for this call. With a transaction,
            ' the command runs on the transaction's connection.
            If transaction Is Nothing Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            ' A NULL return value leaves the caller's [return_value] unchanged instead of clearing
            ' it.
            If IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) = False Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error leaves the caller's [error] string as it was passed in.
            If IsDBNull(_db.GetParameterValue(_cmd, "@error")) = False Then
                [error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
            End If
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the path without a transaction; a caller's
            ' transaction connection is never closed here.
            If transaction Is Nothing Then
                If _cmd.Connection IsNot Nothing Then
                    If _cmd.Connection.State = ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function



    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPassTransaction
    ''' </summary>
    Public Shared Function pr_x_billCollectionPassTransaction(ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef p_warning As String, _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean)) _
                                                    As System.Data.DataSet
        ' Defaults both the transaction and the connection string name to Nothing. The ByRef
        ' p_warning and [error] are passed on, so both receive any text the procedure sets.
        Dim _result As System.Data.DataSet = pr_x_billCollectionPassTransaction(Nothing, [return_value], p_billcollectionid, p_enteredby, p_warning, [error], [debug], Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPassTransaction
    ''' </summary>
    Public Shared Function pr_x_billCollectionPassTransaction(ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef p_warning As String, _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' Uses the given connection string name with no transaction, and forwards the warning and
        ' error references unchanged.
        Dim _result As System.Data.DataSet = pr_x_billCollectionPassTransaction(Nothing, [return_value], p_billcollectionid, p_enteredby, p_warning, [error], [debug], connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPassTransaction
    ''' </summary>
    Public Shared Function pr_x_billCollectionPassTransaction(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef p_warning As String, _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean)) _
                                                    As System.Data.DataSet
        ' Runs inside the caller's transaction with the default connection string. Any changes
        ' commit or roll back with the caller's other work.
        Dim _result As System.Data.DataSet = pr_x_billCollectionPassTransaction(transaction, [return_value], p_billcollectionid, p_enteredby, p_warning, [error], [debug], Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionPassTransaction
    ''' </summary>
    Public Shared Function pr_x_billCollectionPassTransaction(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef p_warning As String, _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' An empty or missing connection string name falls back to
        ' ConfigManager.ConnectionStringName, as in the other wrappers.
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The names of the procedure and its parameters must match their definitions in the
        ' database. This procedure takes one more text output, @p_warning, than
        ' pr_x_billCollectionPass does.
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_x_billCollectionPassTransaction")
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        If p_billcollectionid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
        Else
            _db.AddParameter(_cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            _db.AddParameter(_cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            _db.AddParameter(_cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @p_warning is InputOutput like @error, so the caller's warning text is sent in and can
        ' be replaced by what the procedure leaves there.
        _db.AddParameter(_cmd, "@p_warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_warning)
        ' Without a size the variable-length output has no room for returned text. 4000 is the
        ' longest warning the caller can read back.
        _cmd.Parameters("@p_warning").Size = 4000
        ' @error is added after @p_warning, and each gets its own 4000 size. Both are read back
        ' independently after execution.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000
        If [debug].HasValue = True Then
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim _result As System.Data.DataSet
            If transaction Is Nothing Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            ' Outputs are read only once ExecuteDataSet has consumed all result sets. The return
            ' value replaces the caller's value only when it is not NULL.
            If IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) = False Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL warning keeps the caller's original p_warning. For example, a caller passing
            ' "" still sees "" when the procedure sets no warning.
            If IsDBNull(_db.GetParameterValue(_cmd, "@p_warning")) = False Then
                p_warning = CType(_db.GetParameterValue(_cmd, "@p_warning"), String)
            End If
            ' The error is copied back under the same rule: non-null text replaces the caller's
            ' string and NULL leaves it as passed.
            If IsDBNull(_db.GetParameterValue(_cmd, "@error")) = False Then
                [error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
            End If
            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed, since a transaction's
            ' connection belongs to the caller until commit or rollback.
            If transaction Is Nothing Then
                If _cmd.Connection IsNot Nothing Then
                    If _cmd.Connection.State = ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionRealise
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealise(ByRef [return_value] As System.Nullable(Of Integer), _
                                                   ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                   ByVal p_modeoftransactioncode As System.Nullable(Of Integer), _
                                                   ByVal p_debitaccountid As System.Nullable(Of Integer), _
                                                   ByVal p_ourcommission As System.Nullable(Of Decimal), _
                                                   ByVal p_postage As System.Nullable(Of Decimal), _
                                                   ByVal p_servicecharges As System.Nullable(Of Decimal), _
                                                   ByVal p_othercharges As System.Nullable(Of Decimal), _
                                                   ByVal p_chequenumber As System.Nullable(Of Integer), _
                                                   ByVal p_chequedate As System.Nullable(Of Date), _
                                                   ByVal p_realisedamount As System.Nullable(Of Decimal), _
                                                   ByVal p_realisationdate As System.Nullable(Of Date), _
                                                   ByVal p_ddaccountheadid As System.Nullable(Of Integer), _
                                                   ByVal p_ddaccountid As System.Nullable(Of Integer), _
                                                   ByVal p_ddbanklistid As System.Nullable(Of Integer), _
                                                   ByVal p_ddbranchname As String, _
                                                   ByVal p_ddnumber As System.Nullable(Of Integer), _
                                                   ByVal p_ddamount As System.Nullable(Of Decimal), _
                                                   ByVal p_ddinfavourof As String, _
                                                   ByVal p_ddpostage As System.Nullable(Of Decimal), _
                                                   ByVal p_ddourcommission As System.Nullable(Of Decimal), _
                                                   ByVal p_ddservicecharges As System.Nullable(Of Decimal), _
                                                   ByVal p_ddothercharges As System.Nullable(Of Decimal), _
                                                   ByVal p_ddtheircommission As System.Nullable(Of Decimal), _
                                                   ByVal p_directrealisation As System.Nullable(Of Boolean), _
                                                   ByVal p_enteredby As System.Nullable(Of Integer), _
                                                   ByRef [error] As String, _
                                                   ByVal [debug] As System.Nullable(Of Boolean)) _
                                                   As System.Data.DataSet
        ' Defaults the transaction and the connection string name to Nothing. Every realisation
        ' argument is forwarded in the same order, so that order must match the fuller overload's
        ' parameter list.
        Dim _result As System.Data.DataSet = pr_x_billCollectionRealise(Nothing, [return_value], p_billcollectionid, p_modeoftransactioncode, p_debitaccountid, p_ourcommission, p_postage, p_servicecharges, p_othercharges, p_chequenumber, p_chequedate, p_realisedamount, p_realisationdate, p_ddaccountheadid, p_ddaccountid, p_ddbanklistid, p_ddbranchname, p_ddnumber, p_ddamount, p_ddinfavourof, p_ddpostage, p_ddourcommission, p_ddservicecharges, p_ddothercharges, p_ddtheircommission, p_directrealisation, p_enteredby, [error], [debug], Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionRealise
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealise(ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_modeoftransactioncode As System.Nullable(Of Integer), _
                                                    ByVal p_debitaccountid As System.Nullable(Of Integer), _
                                                    ByVal p_ourcommission As System.Nullable(Of Decimal), _
                                                    ByVal p_postage As System.Nullable(Of Decimal), _
                                                    ByVal p_servicecharges As System.Nullable(Of Decimal), _
                                                    ByVal p_othercharges As System.Nullable(Of Decimal), _
                                                    ByVal p_chequenumber As System.Nullable(Of Integer), _
                                                    ByVal p_chequedate As System.Nullable(Of Date), _
                                                    ByVal p_realisedamount As System.Nullable(Of Decimal), _
                                                    ByVal p_realisationdate As System.Nullable(Of Date), _
                                                    ByVal p_ddaccountheadid As System.Nullable(Of Integer), _
                                                    ByVal p_ddaccountid As System.Nullable(Of Integer), _
                                                    ByVal p_ddbanklistid As System.Nullable(Of Integer), _
                                                    ByVal p_ddbranchname As String, _
                                                    ByVal p_ddnumber As System.Nullable(Of Integer), _
                                                    ByVal p_ddamount As System.Nullable(Of Decimal), _
                                                    ByVal p_ddinfavourof As String, _
                                                    ByVal p_ddpostage As System.Nullable(Of Decimal), _
                                                    ByVal p_ddourcommission As System.Nullable(Of Decimal), _
                                                    ByVal p_ddservicecharges As System.Nullable(Of Decimal), _
                                                    ByVal p_ddothercharges As System.Nullable(Of Decimal), _
                                                    ByVal p_ddtheircommission As System.Nullable(Of Decimal), _
                                                    ByVal p_directrealisation As System.Nullable(Of Boolean), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean), _
                                                    ByVal connectionStringName As String) _
                                                    As System.Data.DataSet
        ' Uses the given connection string name and no transaction. The arguments are forwarded
        ' positionally, so adding or reordering a parameter needs the same change in every
        ' overload.
        Dim _result As System.Data.DataSet = pr_x_billCollectionRealise(Nothing, [return_value], p_billcollectionid, p_modeoftransactioncode, p_debitaccountid, p_ourcommission, p_postage, p_servicecharges, p_othercharges, p_chequenumber, p_chequedate, p_realisedamount, p_realisationdate, p_ddaccountheadid, p_ddaccountid, p_ddbanklistid, p_ddbranchname, p_ddnumber, p_ddamount, p_ddinfavourof, p_ddpostage, p_ddourcommission, p_ddservicecharges, p_ddothercharges, p_ddtheircommission, p_directrealisation, p_enteredby, [error], [debug], connectionStringName)
        Return _result
    End Function


    ''' <summary>
    ''' Execute SqlStoredProcedure pr_x_billCollectionRealise
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealise(ByVal transaction As System.Data.Common.DbTransaction, _
                                                    ByRef [return_value] As System.Nullable(Of Integer), _
                                                    ByVal p_billcollectionid As System.Nullable(Of Integer), _
                                                    ByVal p_modeoftransactioncode As System.Nullable(Of Integer), _
                                                    ByVal p_debitaccountid As System.Nullable(Of Integer), _
                                                    ByVal p_ourcommission As System.Nullable(Of Decimal), _
                                                    ByVal p_postage As System.Nullable(Of Decimal), _
                                                    ByVal p_servicecharges As System.Nullable(Of Decimal), _
                                                    ByVal p_othercharges As System.Nullable(Of Decimal), _
                                                    ByVal p_chequenumber As System.Nullable(Of Integer), _
                                                    ByVal p_chequedate As System.Nullable(Of Date), _
                                                    ByVal p_realisedamount As System.Nullable(Of Decimal), _
                                                    ByVal p_realisationdate As System.Nullable(Of Date), _
                                                    ByVal p_ddaccountheadid As System.Nullable(Of Integer), _
                                                    ByVal p_ddaccountid As System.Nullable(Of Integer), _
                                                    ByVal p_ddbanklistid As System.Nullable(Of Integer), _
                                                    ByVal p_ddbranchname As String, _
                                                    ByVal p_ddnumber As System.Nullable(Of Integer), _
                                                    ByVal p_ddamount As System.Nullable(Of Decimal), _
                                                    ByVal p_ddinfavourof As String, _
                                                    ByVal p_ddpostage As System.Nullable(Of Decimal), _
                                                    ByVal p_ddourcommission As System.Nullable(Of Decimal), _
                                                    ByVal p_ddservicecharges As System.Nullable(Of Decimal), _
                                                    ByVal p_ddothercharges As System.Nullable(Of Decimal), _
                                                    ByVal p_ddtheircommission As System.Nullable(Of Decimal), _
                                                    ByVal p_directrealisation As System.Nullable(Of Boolean), _
                                                    ByVal p_enteredby As System.Nullable(Of Integer), _
                                                    ByRef [error] As String, _
                                                    ByVal [debug] As System.Nullable(Of Boolean)) _
                                                    As System.Data.DataSet
        ' Runs inside the caller's transaction with the default connection string. Of the
        ' realisation inputs, only p_ddbranchname and p_ddinfavourof are plain Strings rather than
        ' Nullable values.
        Dim _result As System.Data.DataSet = pr_x_billCollectionRealise(transaction, [return_value], p_billcollectionid, p_modeoftransactioncode, p_debitaccountid, p_ourcommission, p_postage, p_servicecharges, p_othercharges, p_chequenumber, p_chequedate, p_realisedamount, p_realisationdate, p_ddaccountheadid, p_ddaccountid, p_ddbanklistid, p_ddbranchname, p_ddnumber, p_ddamount, p_ddinfavourof, p_ddpostage, p_ddourcommission, p_ddservicecharges, p_ddothercharges, p_ddtheircommission, p_directrealisation, p_enteredby, [error], [debug], Nothing)
        Return _result
    End Function

End Class
