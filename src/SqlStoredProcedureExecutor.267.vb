' Each wrapper runs one stored procedure through the Enterprise Library Database abstraction. It
' builds a stored-procedure command, adds a typed parameter for every argument, runs the command
' into a DataSet, and then copies the return value and output parameters back into the caller's
' ByRef arguments. The shorter overloads forward to the full overload and pass Nothing for the
' transaction, the connection-string name, or both. When the name is empty, the default from
' ConfigManager is used. A supplied DbTransaction is joined and its connection is left open;
' without one, the Finally block closes the connection if it is still open.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Runtime.InteropServices

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "Public Static Methods"

    ''' <summary>
    ''' Full overload for pr_x_ddSave, taking an optional transaction and an optional
    ''' connection-string name. return_value, p_outdemanddraftid, p_outnextinstrumentnumber,
    ''' p_outtransactionnumber and [error] are ByRef. After a successful run they hold what the
    ''' procedure reported. Any of them the procedure leaves NULL keeps the value the caller passed
    ''' in. The returned DataSet holds whatever result sets the procedure selects.
    ''' </summary>
    Public Shared Function pr_x_ddSave( transaction As DbTransaction,ByRef return_value As Nullable(Of Integer), p_demanddraftid As Nullable(Of Integer), p_isdemanddraft As Nullable(Of Boolean), p_debitaccountheadid As Nullable(Of Integer), p_debitaccountid As Nullable(Of Integer), p_ddaccountheadid As Nullable(Of Integer), p_ddaccountid As Nullable(Of Integer), p_ddbanklistid As Nullable(Of Integer), p_ddbranchname As String, p_ddnumber As Nullable(Of Integer), p_ddamount As Nullable(Of Decimal), p_realisedamount As Nullable(Of Decimal), p_chequenumber As Nullable(Of Integer), p_chequedate As Nullable(Of DateTime), p_ddinfavourof As String, p_ddpostage As Nullable(Of Decimal), p_ddourcommission As Nullable(Of Decimal), p_ddservicecharges As Nullable(Of Decimal), p_ddothercharges As Nullable(Of Decimal), p_ddtheircommission As Nullable(Of Decimal), p_modeoftransaction As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_transactionsource As Nullable(Of Integer), ByRef p_outdemanddraftid As Nullable(Of Integer), ByRef p_outnextinstrumentnumber As Nullable(Of Integer), ByRef p_outtransactionnumber As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), p_guid As Nullable(Of Guid), p_isibc As Nullable(Of Integer), p_billremarks As String, p_debitchqno As Nullable(Of Integer), p_debitchqdate As Nullable(Of DateTime), p_debitchqamount As Nullable(Of Decimal), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and "" both fall back to ConfigManager.ConnectionStringName, so passing an empty
        ' string is the same as omitting the name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are added by name below. The names and types must match the procedure's
        ' declaration, because the command does not derive them from the database.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_ddSave")

        ' With ReturnValue direction the value passed in is not sent to the server. The slot only
        ' receives the procedure's RETURN code, which is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing is turned into DBNull.Value so the procedure receives an explicit SQL NULL for
        ' an absent value. Every nullable input below, strings included, follows this same If/Else
        ' pattern.
        If p_demanddraftid Is Nothing Then
            db.AddParameter(cmd, "@p_DemandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DemandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_demanddraftid)
        End If

        If p_isdemanddraft Is Nothing Then
            db.AddParameter(cmd, "@p_IsDemandDraft", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_IsDemandDraft", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isdemanddraft)
        End If

        If p_debitaccountheadid Is Nothing Then
            db.AddParameter(cmd, "@p_DebitAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DebitAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountheadid)
        End If

        If p_debitaccountid Is Nothing Then
            db.AddParameter(cmd, "@p_DebitAccountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DebitAccountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountid)
        End If

        If p_ddaccountheadid Is Nothing Then
            db.AddParameter(cmd, "@p_DdAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ddaccountheadid)
        End If

        If p_ddaccountid Is Nothing Then
            db.AddParameter(cmd, "@p_DdAccountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdAccountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ddaccountid)
        End If

        If p_ddbanklistid Is Nothing Then
            db.AddParameter(cmd, "@p_DdBankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdBankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ddbanklistid)
        End If

        ' A Nothing string becomes NULL. An empty string is not Nothing, so it is sent as an empty
        ' value rather than NULL.
        If p_ddbranchname Is Nothing Then
            db.AddParameter(cmd, "@p_DdBranchName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdBranchName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ddbranchname)
        End If

        ' Size is set after the parameter exists and is looked up by its name. If the name here
        ' and in AddParameter ever differ, this lookup fails before the command runs.
        cmd.Parameters("@p_DdBranchName").Size = 100

        If p_ddnumber Is Nothing Then
            db.AddParameter(cmd, "@p_DdNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ddnumber)
        End If

        ' Decimal amounts go out as DbType.Currency. All money-like arguments in this file use
        ' this mapping.
        If p_ddamount Is Nothing Then
            db.AddParameter(cmd, "@p_DdAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddamount)
        End If

        If p_realisedamount Is Nothing Then
            db.AddParameter(cmd, "@p_RealisedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_RealisedAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_realisedamount)
        End If

        If p_chequenumber Is Nothing Then
            db.AddParameter(cmd, "@p_ChequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_ChequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        End If

        ' DateTime arguments are passed as DbType.DateTime. A Nothing date becomes NULL rather
        ' than a default date.
        If p_chequedate Is Nothing Then
            db.AddParameter(cmd, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_chequedate)
        End If

        If p_ddinfavourof Is Nothing Then
            db.AddParameter(cmd, "@p_DdInFavourOf", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdInFavourOf", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ddinfavourof)
        End If

        ' This size of 100 is separate from the branch-name parameter's, so changing one leaves
        ' the other unchanged.
        cmd.Parameters("@p_DdInFavourOf").Size = 100

        If p_ddpostage Is Nothing Then
            db.AddParameter(cmd, "@p_DdPostage", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdPostage", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddpostage)
        End If

        If p_ddourcommission Is Nothing Then
            db.AddParameter(cmd, "@p_DdOurCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdOurCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddourcommission)
        End If

        If p_ddservicecharges Is Nothing Then
            db.AddParameter(cmd, "@p_DdServiceCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdServiceCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddservicecharges)
        End If

        If p_ddothercharges Is Nothing Then
            db.AddParameter(cmd, "@p_DdOtherCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdOtherCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddothercharges)
        End If

        If p_ddtheircommission Is Nothing Then
            db.AddParameter(cmd, "@p_DdTheirCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_DdTheirCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddtheircommission)
        End If

        ' Integer codes such as the transaction mode are passed through unchanged. Their meaning
        ' is decided by the procedure.
        If p_modeoftransaction Is Nothing Then
            db.AddParameter(cmd, "@p_ModeOfTransaction", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_ModeOfTransaction", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_modeoftransaction)
        End If

        If p_enteredby Is Nothing Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        End If

        If p_orgelementid Is Nothing Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        End If

        If p_transactionsource Is Nothing Then
            db.AddParameter(cmd, "@p_TransactionSource", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_TransactionSource", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionsource)
        End If

        ' InputOutput sends the caller's current ByRef value in and reads the procedure's value
        ' back afterwards. Unlike the inputs above, these are not converted to DBNull when
        ' Nothing.
        db.AddParameter(cmd, "@p_OutDemandDraftId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outdemanddraftid)

        db.AddParameter(cmd, "@p_OutNextInstrumentNumber", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outnextinstrumentnumber)

        db.AddParameter(cmd, "@p_OutTransactionNumber", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtransactionnumber)

        ' @error is InputOutput, so a message already in [error] is sent to the procedure as well
        ' as being read back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The size bounds the message that can come back through @error. It is 4000 here and 400
        ' in pr_x_deleteTransaction.
        cmd.Parameters("@error").Size = 4000

        ' The debug flag is added after @error. The order of AddParameter calls here does not need
        ' to match the procedure, because parameters are bound by name.
        If debug Is Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' A Nullable(Of Guid) is sent as DbType.Guid, with NULL when Nothing.
        If p_guid Is Nothing Then
            db.AddParameter(cmd, "@p_guid", DbType.Guid, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_guid", DbType.Guid, ParameterDirection.Input, "", DataRowVersion.Current, p_guid)
        End If

        ' p_isibc is an Integer passed as DbType.Int32, not a Boolean like the other flags.
        If p_isibc Is Nothing Then
            db.AddParameter(cmd, "@p_isIBC", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_isIBC", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_isibc)
        End If

        ' The bill remarks parameter is capped at 100 characters by the Size set just after it.
        If p_billremarks Is Nothing Then
            db.AddParameter(cmd, "@p_billRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_billRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_billremarks)
        End If

        cmd.Parameters("@p_billRemarks").Size = 100

        ' The three debit-cheque arguments are independent nullable inputs. Each becomes NULL on
        ' its own when Nothing.
        If p_debitchqno Is Nothing Then
            db.AddParameter(cmd, "@p_debitChqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_debitChqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitchqno)
        End If

        If p_debitchqdate Is Nothing Then
            db.AddParameter(cmd, "@p_debitChqDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_debitChqDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_debitchqdate)
        End If

        If p_debitchqamount Is Nothing Then
            db.AddParameter(cmd, "@p_debitChqAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_debitChqAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_debitchqamount)
        End If

        ' Everything before this point only builds the command. The database is first contacted
        ' inside this Try.
        Try
            ' The timeout comes from ConfigManager on every call, so one configuration value
            ' governs all these wrappers.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataset__1 As DataSet
            ' Without a transaction, ExecuteDataSet opens and manages its own connection. With
            ' one, the command runs on the transaction's connection and takes part in its commit
            ' or rollback.
            If transaction Is Nothing Then
                dataset__1 = db.ExecuteDataSet(cmd)
            Else
                dataset__1 = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values only exist after execution, so they are read here and not earlier. For
            ' example, if the caller passed return_value = 7 and the procedure returns NULL, the
            ' caller still sees 7. If it returns 0, the caller sees 0.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' The Object from GetParameterValue is assigned straight to a Nullable(Of
                ' Integer). This relies on Visual Basic's implicit conversion, and a value of
                ' another type would fail at run time.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@p_OutDemandDraftId")) Then
                p_outdemanddraftid = db.GetParameterValue(cmd, "@p_OutDemandDraftId")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@p_OutNextInstrumentNumber")) Then
                p_outnextinstrumentnumber = db.GetParameterValue(cmd, "@p_OutNextInstrumentNumber")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@p_OutTransactionNumber")) Then
                p_outtransactionnumber = db.GetParameterValue(cmd, "@p_OutTransactionNumber")
            End If

            ' The message is cast to String only when it is not DBNull, so a NULL @error leaves
            ' [error] as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            ' The DataSet is returned only after all ByRef outputs have been copied, so the caller
            ' gets both together.
            Return dataset__1
        Catch ex As Exception
            Throw ex
        Finally
            ' Finally runs on success and on failure. The connection is closed only when this
            ' method owns it, that is when no transaction was passed.
            If transaction Is Nothing Then
                ' The checks for Nothing and Open avoid acting on a connection that was never
                ' assigned or is already closed.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload with no transaction and the default connection string. return_value and
    ''' [error] are passed on ByRef, so the full overload's outputs reach this caller.
    ''' </summary>
    Public Shared Function pr_x_deleteTransaction(ByRef return_value As Nullable(Of Integer), p_batchnumber As Nullable(Of Integer), p_trno As Nullable(Of Integer), p_username As Nullable(Of Integer), isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim dataset__1 As DataSet = pr_x_deleteTransaction(Nothing, return_value, p_batchnumber, p_trno, p_username, isnestedcalling, [error], debug, Nothing)
        Return dataset__1
    End Function

    ''' <summary>
    ''' Same as the previous overload, but with a named connection string. An empty name still falls
    ''' back to the ConfigManager default.
    ''' </summary>
    Public Shared Function pr_x_deleteTransaction(ByRef return_value As Nullable(Of Integer), p_batchnumber As Nullable(Of Integer), p_trno As Nullable(Of Integer), p_username As Nullable(Of Integer), isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataset__1 As DataSet = pr_x_deleteTransaction(Nothing, return_value, p_batchnumber, p_trno, p_username, isnestedcalling, [error], debug, connectionStringName)
        Return dataset__1
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string, so the caller stays
    ''' in charge of commit, rollback and closing the connection.
    ''' </summary>
    Public Shared Function pr_x_deleteTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_batchnumber As Nullable(Of Integer), p_trno As Nullable(Of Integer), p_username As Nullable(Of Integer), isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim dataset__1 As DataSet = pr_x_deleteTransaction(transaction, return_value, p_batchnumber, p_trno, p_username, isnestedcalling, [error], debug, Nothing)
        Return dataset__1
    End Function

    ''' <summary>
    ''' Full overload for pr_x_deleteTransaction. It follows the same build, execute and read-back
    ''' steps as pr_x_ddSave, but with fewer parameters. Only return_value and [error] come back to
    ''' the caller.
    ''' </summary>
    Public Shared Function pr_x_deleteTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_batchnumber As Nullable(Of Integer), p_trno As Nullable(Of Integer), p_username As Nullable(Of Integer), isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name string and the method name match. Renaming one without the other
        ' would call a different procedure.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_deleteTransaction")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The batch and transaction numbers are nullable inputs. Nothing becomes SQL NULL, and how
        ' NULL is handled is up to the procedure.
        If p_batchnumber Is Nothing Then
            db.AddParameter(cmd, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchnumber)
        End If

        If p_trno Is Nothing Then
            db.AddParameter(cmd, "@p_trNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_trNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trno)
        End If

        ' p_username is declared Integer and sent as DbType.Int32, despite its name.
        If p_username Is Nothing Then
            db.AddParameter(cmd, "@p_userName", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@p_userName", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_username)
        End If

        ' The IsNestedCalling flag is passed through as a nullable Boolean, with NULL when
        ' Nothing.
        If isnestedcalling Is Nothing Then
            db.AddParameter(cmd, "@IsNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@IsNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The @error buffer here is 400 characters, a tenth of pr_x_ddSave's 4000.
        cmd.Parameters("@error").Size = 400

        ' The debug flag is handled the same way as in pr_x_ddSave: Nothing becomes NULL.
        If debug Is Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            ' The same configured timeout applies to this procedure.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataset__1 As DataSet
            ' The choice of transaction decides both which ExecuteDataSet overload runs and
            ' whether the Finally block below closes the connection.
            If transaction Is Nothing Then
                dataset__1 = db.ExecuteDataSet(cmd)
            Else
                dataset__1 = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Only non-NULL results overwrite the caller's ByRef values.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            ' The returned DataSet may hold no tables if the procedure selects nothing.
            Return dataset__1
        Catch ex As Exception
            ' Rethrown exceptions reach the caller only after the Finally block has run.
            Throw ex
        Finally
            ' With a transaction, the connection is left open for the caller's later commands in
            ' that transaction.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards to the seven-argument overload with no transaction and the default connection
    ''' string. p_dormanttransactionxml is a String passed through as given.
    ''' </summary>
    Public Shared Function pr_x_dormantAccountPass(ByRef return_value As Nullable(Of Integer), p_dormanttransactionxml As String, p_passingofficer As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim dataset__1 As DataSet = pr_x_dormantAccountPass(Nothing, return_value, p_dormanttransactionxml, p_passingofficer, [error], debug, Nothing)
        Return dataset__1
    End Function

    ''' <summary>
    ''' Same forwarding, but with the caller's connection-string name. An empty name means the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_dormantAccountPass(ByRef return_value As Nullable(Of Integer), p_dormanttransactionxml As String, p_passingofficer As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataset__1 As DataSet = pr_x_dormantAccountPass(Nothing, return_value, p_dormanttransactionxml, p_passingofficer, [error], debug, connectionStringName)
        Return dataset__1
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and the default connection string. The caller keeps
    ''' ownership of the transaction and its connection.
    ''' </summary>
    Public Shared Function pr_x_dormantAccountPass(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_dormanttransactionxml As String, p_passingofficer As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim dataset__1 As DataSet = pr_x_dormantAccountPass(transaction, return_value, p_dormanttransactionxml, p_passingofficer, [error], debug, Nothing)
        Return dataset__1
    End Function

#End Region

End Class
