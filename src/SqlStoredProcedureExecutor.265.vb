' Wraps cashier-ledger and day-processing stored procedures as shared functions on the partial
' SqlStoredProcedureExecutor class, each returning the DataSet the procedure's result sets fill.
' Each procedure has short overloads that supply Nothing for the transaction, the connection
' string name or both, and pass everything on to one full overload. The full overloads of the
' ledger, ledger-pass and day-begin procedures work in the same order. They pick a Database from
' Enterprise Library's DatabaseFactory, add one command parameter per argument (absent values
' become DBNull) and run the command inside the caller's transaction when one is given. They then
' copy the return value and any non-null output parameters back into the ByRef arguments, and
' close the connection only when no transaction was passed.
#Region " Imports "

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "Public Methods"


#Region " pr_x_chestCashierLedgerTransaction "
    ''' <summary>
    ''' Runs the ledger procedure outside any transaction against the named connection string, or
    ''' the configured default when the name is Nothing or empty, by passing Nothing as the
    ''' transaction to the full overload.
    ''' </summary>
    Public Shared Function pr_x_chestCashierLedgerTransaction(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_modeoftransactioncode As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_denominationxml As String, ByRef p_out_newtransactionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_chestCashierLedgerTransaction(Nothing, return_value, p_accountheadid, p_accountid, p_modeoftransactioncode, p_remarks, p_transactiondate, p_transactionamount, p_transactiontype, p_enteredby, p_orgelementid, p_cashierid, p_denominationxml, p_out_newtransactionid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs the ledger procedure inside the caller's transaction; the connection string name is
    ''' passed as Nothing, so the full overload falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_x_chestCashierLedgerTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_modeoftransactioncode As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_denominationxml As String, ByRef p_out_newtransactionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_chestCashierLedgerTransaction(transaction, return_value, p_accountheadid, p_accountid, p_modeoftransactioncode, p_remarks, p_transactiondate, p_transactionamount, p_transactiontype, p_enteredby, p_orgelementid, p_cashierid, p_denominationxml, p_out_newtransactionid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_chestCashierLedgerTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_modeoftransactioncode As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_denominationxml As String, ByRef p_out_newtransactionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Create Instance of Database
        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike, so both select the configured default
        ' connection string rather than failing on an empty name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name alone; parameters are added by name below, so
        ' each name must match the procedure's declared parameter.
        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_x_chestCashierLedgerTransaction")


        ' A ReturnValue parameter ignores the value supplied here; return_value only receives the
        ' procedure's integer return code after execution.
        db.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable argument with no value is sent as DBNull.Value, so the procedure sees SQL
        ' NULL. For example, p_accountheadid = Nothing sends NULL, while 42 sends 42.
        If p_accountheadid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(storedProcCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(storedProcCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_modeoftransactioncode.HasValue Then
            db.AddParameter(storedProcCommand, "@p_modeOfTransactionCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_modeoftransactioncode)
        Else
            db.AddParameter(storedProcCommand, "@p_modeOfTransactionCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only Nothing becomes NULL here; an empty string is sent as an empty varchar, not as
        ' NULL.
        If Not (p_remarks Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(storedProcCommand, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after either branch, so it applies whether a value or DBNull was added; a
        ' remarks string longer than 4000 characters is cut to that length when sent.
        storedProcCommand.Parameters("@p_remarks").Size = 4000
        If p_transactiondate.HasValue Then
            db.AddParameter(storedProcCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(storedProcCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' DbType.Currency maps the decimal amount to the SQL money type, so the amount is limited
        ' to that type's four decimal places and range.
        If p_transactionamount.HasValue Then
            db.AddParameter(storedProcCommand, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(storedProcCommand, "@p_transactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiontype.HasValue Then
            db.AddParameter(storedProcCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(storedProcCommand, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            db.AddParameter(storedProcCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(storedProcCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(storedProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_cashierid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashierid)
        Else
            db.AddParameter(storedProcCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The denomination XML is passed as a plain AnsiString rather than an XML-typed parameter,
        ' so any parsing happens inside the procedure.
        If Not (p_denominationxml Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_denominationxml)
        Else
            db.AddParameter(storedProcCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The same 4000-character size applies to the denomination XML, so a longer document
        ' reaches the procedure cut short.
        storedProcCommand.Parameters("@p_denominationXml").Size = 4000
        ' InputOutput sends the caller's current p_out_newtransactionid in and lets the procedure
        ' replace it; the new id is read back only after execution.
        db.AddParameter(storedProcCommand, "@p_out_newTransactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_newtransactionid)
        ' @error is also InputOutput, so whatever text the caller already holds in [error] is sent
        ' to the procedure before it can overwrite it.
        db.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size for SqlClient to return their
        ' value; 4000 caps how many characters of the error text come back.
        storedProcCommand.Parameters("@error").Size = 4000
        ' A debug value of Nothing sends NULL, which leaves the choice to the procedure's own
        ' handling of that parameter.
        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Declared outside Try so the Finally block's cleanup does not depend on it; it is only
        ' returned after a successful execution.
        Dim returnDataSet As DataSet

        ' The output parameters are read inside this Try only after ExecuteDataSet finishes. If
        ' execution throws, the ByRef arguments keep the values the caller passed in.
        Try

            'Set The Command Time Out
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' With no transaction, Enterprise Library opens and manages its own connection. With
            ' one, the command joins that transaction's connection so its work commits or rolls
            ' back with the caller's other commands.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(storedProcCommand)
            Else
                returnDataSet = db.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' Because Is binds tighter than Not, this reads as Not (value Is DBNull). When the
            ' procedure returns NULL the assignment is skipped and return_value keeps the caller's
            ' value.
            If (Not (db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Is System.DBNull.Value) Then
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            ' The new transaction id is copied back only when the procedure set it. For example,
            ' if the procedure leaves it NULL, a caller passing 0 still sees 0.
            If (Not (db.GetParameterValue(storedProcCommand, "@p_out_newTransactionId")) Is System.DBNull.Value) Then
                p_out_newtransactionid = db.GetParameterValue(storedProcCommand, "@p_out_newTransactionId")
            End If
            ' When the procedure leaves @error NULL, [error] is not cleared and still holds
            ' whatever the caller passed in, so callers should reset it before calling if they
            ' test it afterwards.
            If (Not (db.GetParameterValue(storedProcCommand, "@error")) Is System.DBNull.Value) Then
                [error] = db.GetParameterValue(storedProcCommand, "@error")
            End If


            ' The DataSet holds one table per result set the procedure selected; with no result
            ' sets it contains no tables.
            Return returnDataSet
        Catch ex As Exception
            ' Any database or conversion failure is passed up unchanged, and the Finally block
            ' still runs first.
            Throw (ex)
        Finally
            ' The connection is left open when a transaction was supplied, because the caller's
            ' transaction still needs it for later commands and for its commit or rollback.
            If Not (transaction Is Nothing) Then
            Else
                'Close the connection if Open
                If Not (storedProcCommand.Connection Is Nothing) Then
                    ' The state check avoids calling Close on a connection the library has already
                    ' closed after ExecuteDataSet.
                    If storedProcCommand.Connection.State = ConnectionState.Open Then
                        storedProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


#End Region

#Region " pr_x_chestCashierLedgerTransactionPass "
    ''' <summary>
    ''' Runs the ledger-pass procedure with no transaction and the default connection string,
    ''' passing Nothing for both to the full overload.
    ''' </summary>
    Public Shared Function pr_x_chestCashierLedgerTransactionPass(ByRef return_value As Nullable(Of Integer), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByVal p_passofficer As Nullable(Of Integer), ByVal p_iscontraentry As Nullable(Of Boolean), ByVal isnestedcalling As Nullable(Of Boolean), ByRef warningmsg As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_chestCashierLedgerTransactionPass(Nothing, return_value, p_denominationxml, p_orgelementid, p_cashierid, p_transactionnumber, p_passofficer, p_iscontraentry, isnestedcalling, warningmsg, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs the ledger-pass procedure outside any transaction against the named connection string,
    ''' or the default when the name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_x_chestCashierLedgerTransactionPass(ByRef return_value As Nullable(Of Integer), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByVal p_passofficer As Nullable(Of Integer), ByVal p_iscontraentry As Nullable(Of Boolean), ByVal isnestedcalling As Nullable(Of Boolean), ByRef warningmsg As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_chestCashierLedgerTransactionPass(Nothing, return_value, p_denominationxml, p_orgelementid, p_cashierid, p_transactionnumber, p_passofficer, p_iscontraentry, isnestedcalling, warningmsg, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs the ledger-pass procedure inside the caller's transaction using the configured default
    ''' connection string.
    ''' </summary>
    Public Shared Function pr_x_chestCashierLedgerTransactionPass(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByVal p_passofficer As Nullable(Of Integer), ByVal p_iscontraentry As Nullable(Of Boolean), ByVal isnestedcalling As Nullable(Of Boolean), ByRef warningmsg As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_chestCashierLedgerTransactionPass(transaction, return_value, p_denominationxml, p_orgelementid, p_cashierid, p_transactionnumber, p_passofficer, p_iscontraentry, isnestedcalling, warningmsg, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_chestCashierLedgerTransactionPass(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_denominationxml As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cashierid As Nullable(Of Integer), ByVal p_transactionnumber As Nullable(Of Integer), ByVal p_passofficer As Nullable(Of Integer), ByVal p_iscontraentry As Nullable(Of Boolean), ByVal isnestedcalling As Nullable(Of Boolean), ByRef warningmsg As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Create Instance of Database
        Dim db As Database
        ' Nothing and an empty name both resolve to ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names below must match those declared by this procedure, since they are bound
        ' by name.
        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_x_chestCashierLedgerTransactionPass")


        ' The value given to a ReturnValue parameter is not sent; return_value is filled only from
        ' the procedure's return code.
        db.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' In this procedure the denomination XML comes first and is the only string input; Nothing
        ' is sent as NULL, and an empty string is sent as-is.
        If Not (p_denominationxml Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_denominationxml)
        Else
            db.AddParameter(storedProcCommand, "@p_denominationXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Caps the denomination XML at 4000 characters whether a value or NULL was added.
        storedProcCommand.Parameters("@p_denominationXml").Size = 4000
        If p_orgelementid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(storedProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_cashierid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashierid)
        Else
            db.AddParameter(storedProcCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactionnumber.HasValue Then
            db.AddParameter(storedProcCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        Else
            db.AddParameter(storedProcCommand, "@p_transactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A pass officer of Nothing is sent as NULL rather than zero, so the procedure can tell an
        ' absent officer from an id of 0.
        If p_passofficer.HasValue Then
            db.AddParameter(storedProcCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(storedProcCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Both Boolean flags follow the same rule: True or False is sent as a bit, and Nothing is
        ' sent as NULL.
        If p_iscontraentry.HasValue Then
            db.AddParameter(storedProcCommand, "@p_isContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_iscontraentry)
        Else
            db.AddParameter(storedProcCommand, "@p_isContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' isNestedCalling has no p_ prefix in either the argument or the SQL name, and the name
        ' here must keep that exact spelling to bind.
        If isnestedcalling.HasValue Then
            db.AddParameter(storedProcCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(storedProcCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's current warningmsg is sent in and replaced only if the procedure returns a
        ' non-null warning.
        db.AddParameter(storedProcCommand, "@warningMsg", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warningmsg)
        ' The warning buffer is 2000 characters, half the error buffer, so a longer warning comes
        ' back truncated to 2000.
        storedProcCommand.Parameters("@warningMsg").Size = 2000
        ' @error is InputOutput with a 4000-character size so SqlClient can return the procedure's
        ' error text.
        db.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Assigned inside Try and returned only if execution and the output reads all succeed.
        Dim returnDataSet As DataSet

        Try

            'Set The Command Time Out
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' A supplied transaction makes the command share that transaction's connection;
            ' otherwise the library manages its own connection for this call.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(storedProcCommand)
            Else
                returnDataSet = db.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' Same Not (value Is DBNull) test as the ledger overload: a NULL return code leaves
            ' return_value unchanged.
            If (Not (db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Is System.DBNull.Value) Then
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            ' The warning is copied back only when non-null, so a caller that reuses warningmsg
            ' across calls may see an earlier warning if this call sets none.
            If (Not (db.GetParameterValue(storedProcCommand, "@warningMsg")) Is System.DBNull.Value) Then
                warningmsg = db.GetParameterValue(storedProcCommand, "@warningMsg")
            End If
            ' A NULL @error leaves [error] holding its input value.
            If (Not (db.GetParameterValue(storedProcCommand, "@error")) Is System.DBNull.Value) Then
                [error] = db.GetParameterValue(storedProcCommand, "@error")
            End If


            ' Outputs have already been copied to the ByRef arguments by the time the DataSet is
            ' returned.
            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' With a caller's transaction the connection stays open for that transaction; without
            ' one, any connection still open on the command is closed here.
            If Not (transaction Is Nothing) Then
            Else
                'Close the connection if Open
                If Not (storedProcCommand.Connection Is Nothing) Then
                    If storedProcCommand.Connection.State = ConnectionState.Open Then
                        storedProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


#End Region

#Region " pr_x_dayBegin "
    ''' <summary>
    ''' Runs day-begin with no transaction and the default connection string by passing Nothing for
    ''' both.
    ''' </summary>
    Public Shared Function pr_x_dayBegin(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_begindate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_dayBegin(Nothing, return_value, p_orgelementid, p_begindate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs day-begin against the named connection string without a transaction; a Nothing or empty
    ''' name still means the default.
    ''' </summary>
    Public Shared Function pr_x_dayBegin(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_begindate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_dayBegin(Nothing, return_value, p_orgelementid, p_begindate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs day-begin inside the caller's transaction against the default connection string.
    ''' </summary>
    Public Shared Function pr_x_dayBegin(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_begindate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_dayBegin(transaction, return_value, p_orgelementid, p_begindate, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_dayBegin(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_begindate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Create Instance of Database
        Dim db As Database
        ' Nothing and an empty name both select the configured default connection string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_x_dayBegin")


        ' return_value's incoming value is ignored; it receives the procedure's return code only
        ' if that code is non-null.
        db.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue Then
            db.AddParameter(storedProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(storedProcCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The begin date is sent as DateTime when present and as NULL when Nothing, leaving the
        ' procedure to decide how to treat a missing date.
        If p_begindate.HasValue Then
            db.AddParameter(storedProcCommand, "@p_beginDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_begindate)
        Else
            db.AddParameter(storedProcCommand, "@p_beginDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput and sized to 4000 so SqlClient can return its text; the caller's
        ' current [error] is sent in first.
        db.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Dim returnDataSet As DataSet

        ' The output reads come after execution inside this Try, so a failed call leaves
        ' return_value and [error] as the caller passed them.
        Try

            'Set The Command Time Out
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut

            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(storedProcCommand)
            Else
                returnDataSet = db.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' Is binds tighter than Not, so the assignment runs only when the return code is not
            ' DBNull.
            If (Not (db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Is System.DBNull.Value) Then
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            ' A NULL @error keeps the caller's [error] value rather than clearing it.
            If (Not (db.GetParameterValue(storedProcCommand, "@error")) Is System.DBNull.Value) Then
                [error] = db.GetParameterValue(storedProcCommand, "@error")
            End If


            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The connection is kept open when a transaction was passed, because that transaction
            ' still uses it; otherwise it is closed if still open.
            If Not (transaction Is Nothing) Then
            Else
                'Close the connection if Open
                If Not (storedProcCommand.Connection Is Nothing) Then
                    If storedProcCommand.Connection.State = ConnectionState.Open Then
                        storedProcCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


#End Region

#Region " pr_x_dayend "
    ''' <summary>
    ''' Runs day-end with no transaction and no connection string name, handing both as Nothing to
    ''' the overload that takes a transaction and a name. p_out_exceptionaltransactions is passed
    ''' ByRef so the full overload can set it.
    ''' </summary>
    Public Shared Function pr_x_dayend(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef p_out_exceptionaltransactions As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_dayend(Nothing, return_value, p_orgelementid, p_userid, p_out_exceptionaltransactions, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs day-end against the named connection string, with Nothing as the transaction.
    ''' </summary>
    Public Shared Function pr_x_dayend(ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef p_out_exceptionaltransactions As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_dayend(Nothing, return_value, p_orgelementid, p_userid, p_out_exceptionaltransactions, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs day-end inside the caller's transaction, passing Nothing as the connection string name.
    ''' </summary>
    Public Shared Function pr_x_dayend(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByRef p_out_exceptionaltransactions As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_x_dayend(transaction, return_value, p_orgelementid, p_userid, p_out_exceptionaltransactions, [error], debug, Nothing)
    End Function

#End Region
#End Region


End Class
