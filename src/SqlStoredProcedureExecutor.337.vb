' Wraps stored procedures as shared functions that return their result sets as a DataSet and hand
' output values back through ByRef arguments. pr_x_saveIbtTran does the full work in one body. It
' picks an Enterprise Library Database by connection string name, adds a return-value parameter,
' then one input parameter per argument, then input/output parameters, and then the debug flag. It
' runs the command with or without the caller's transaction, copies non-NULL output values back,
' and closes the connection only when it opened one itself. The three pr_x_saveIbtTranCrBranchV1
' overloads hold no logic of their own; each forwards to the overload that takes both a
' transaction and a connection string name, passing Nothing for whichever of those it lacks.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Runtime.CompilerServices
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "Methods:Public"

    ''' <summary>
    ''' Parameter names, types and order here must match what the procedure declares. Each nullable
    ''' or string argument becomes either its value or DBNull, so the procedure receives SQL NULL
    ''' for a missing value. The transaction may be Nothing, in which case the command runs on its
    ''' own connection. The returned DataSet holds whatever result sets the procedure selects. The
    ''' ByRef arguments are overwritten only when the procedure returns a non-NULL value for them.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTran(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_trananywhereid As Nullable(Of Integer), ByVal p_thisorgelementid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trandescid As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactiontype As Nullable(Of Integer), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of Date), ByVal p_instrumentno As String, ByVal p_tokenno As String, ByVal p_crorgelementid As Nullable(Of Integer), ByVal p_craccountheadid As Nullable(Of Integer), ByVal p_craccountid As Nullable(Of Integer), ByVal p_crtransdescid As Nullable(Of Integer), ByVal p_crremarks As String, ByVal p_craccnofordisplay As String, ByVal p_crcustname As String, ByVal p_enteredby As Nullable(Of Integer), ByVal p_headid As Nullable(Of Integer), ByRef [p_out_ibttransactionid] As Nullable(Of Integer), ByRef [p_out_cashtransactionid] As Nullable(Of Integer), ByRef [warning] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Both Nothing and an empty string fall back to the configured default name held by
        ' ConfigManager; any other value is used as given.
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command type is stored procedure, so the name must match the procedure exactly and
        ' parameters are bound by name rather than by position.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_saveIbtTran")

        ' ReturnValue direction means the current value of return_value is not sent; the slot only
        ' receives the procedure's integer RETURN status after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' Every Nullable(Of Integer) argument follows this pattern: HasValue sends the number,
        ' otherwise DBNull.Value is sent so the parameter reaches the procedure as NULL instead of
        ' being left out.
        If p_trananywhereid.HasValue Then
            db.AddParameter(dbCommand, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trananywhereid)
        Else
            db.AddParameter(dbCommand, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_thisorgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_thisOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_thisorgelementid)
        Else
            db.AddParameter(dbCommand, "@p_thisOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_trandescid.HasValue Then
            db.AddParameter(dbCommand, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trandescid)
        Else
            db.AddParameter(dbCommand, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Only Nothing is turned into DBNull; an empty string is not Nothing and is sent as an
        ' empty value, so callers must pass Nothing to get NULL.
        If (Not (p_remarks) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' AddParameter in this form takes no size, so the length is set afterwards by looking the
        ' parameter up by name; the name string here must match the one just added or the lookup
        ' fails.
        dbCommand.Parameters("@p_Remarks").Size = 100

        If (Not (p_accnofordisplay) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accnofordisplay)
        Else
            db.AddParameter(dbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Display account number is given a length of 15, matching the later crAccNoForDisplay
        ' parameter.
        dbCommand.Parameters("@p_accNoForDisplay").Size = 15

        If (Not (p_custname) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_custname)
        Else
            db.AddParameter(dbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Customer name gets length 100, the same length as both remarks parameters and
        ' crCustName.
        dbCommand.Parameters("@p_custName").Size = 100

        If p_transactionmode.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionmode)
        Else
            db.AddParameter(dbCommand, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Dates are sent as DbType.DateTime, with any time part of the Date value kept as it is.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_transactiontype.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The Decimal amount is sent as DbType.Currency rather than DbType.Decimal, so the
        ' provider maps it to a money-style type.
        If p_transactionamount.HasValue Then
            db.AddParameter(dbCommand, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(dbCommand, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_instrumenttypeid.HasValue Then
            db.AddParameter(dbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)
        Else
            db.AddParameter(dbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_instrumentdate.HasValue Then
            db.AddParameter(dbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)
        Else
            db.AddParameter(dbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (Not (p_instrumentno) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentno)
        Else
            db.AddParameter(dbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Instrument number is given length 15 and token number, below, length 12; these lengths
        ' are the only size rules this method applies to those strings.
        dbCommand.Parameters("@p_InstrumentNo").Size = 15

        If (Not (p_tokenno) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        dbCommand.Parameters("@p_tokenNo").Size = 12

        ' The cr-prefixed group repeats the earlier org element, account head, account,
        ' description, remarks, display number and name fields, with the same types and, for
        ' strings, the same lengths (100, 15, 100).
        If p_crorgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_crOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_crorgelementid)
        Else
            db.AddParameter(dbCommand, "@p_crOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_craccountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_crAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_craccountheadid)
        Else
            db.AddParameter(dbCommand, "@p_crAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_craccountid.HasValue Then
            db.AddParameter(dbCommand, "@p_crAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_craccountid)
        Else
            db.AddParameter(dbCommand, "@p_crAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_crtransdescid.HasValue Then
            db.AddParameter(dbCommand, "@p_crTransDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_crtransdescid)
        Else
            db.AddParameter(dbCommand, "@p_crTransDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (Not (p_crremarks) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_crRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_crremarks)
        Else
            db.AddParameter(dbCommand, "@p_crRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        dbCommand.Parameters("@p_crRemarks").Size = 100

        If (Not (p_craccnofordisplay) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_crAccNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_craccnofordisplay)
        Else
            db.AddParameter(dbCommand, "@p_crAccNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        dbCommand.Parameters("@p_crAccNoForDisplay").Size = 15

        If (Not (p_crcustname) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_crCustName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_crcustname)
        Else
            db.AddParameter(dbCommand, "@p_crCustName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        dbCommand.Parameters("@p_crCustName").Size = 100

        ' p_enteredby and p_headid follow the same nullable-to-DBNull rule; p_headid is the last
        ' ordinary input before the input/output parameters.
        If p_enteredby.HasValue Then
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_headid.HasValue Then
            db.AddParameter(dbCommand, "@p_headId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_headid)
        Else
            db.AddParameter(dbCommand, "@p_headId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' InputOutput sends the caller's current ByRef value in as well as receiving the
        ' procedure's value back, so whatever the caller left in p_out_ibttransactionid reaches
        ' the procedure as input.
        db.AddParameter(dbCommand, "@p_out_ibtTransactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, [p_out_ibttransactionid])

        db.AddParameter(dbCommand, "@p_out_cashTransactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, [p_out_cashtransactionid])

        ' warning and error are also InputOutput; their incoming text is sent to the procedure,
        ' and the size set next bounds how much text can be read back.
        db.AddParameter(dbCommand, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [warning])

        ' Warning text is allowed up to 1000 characters; the error parameter below is allowed up
        ' to 4000.
        dbCommand.Parameters("@warning").Size = 1000


        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        dbCommand.Parameters("@error").Size = 4000

        ' debug is the only Boolean parameter; an unset value is sent as NULL, leaving the choice
        ' of default to the procedure.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' All the parameter setup above runs before this Try, so an exception from building the
        ' command propagates without going through the Finally block.
        Try

            ' The timeout comes from configuration for every call, not from a parameter of this
            ' method.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet

            ' Without a transaction, the Database object supplies the connection. With one, the
            ' command runs on the transaction's connection and takes part in it, so commit or
            ' rollback stays with the caller.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values can only be read after execution. Each one is copied back only when it
            ' is not DBNull; for example, if the procedure leaves @error NULL, the caller's error
            ' variable keeps the value it had before the call instead of becoming Nothing.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) = True) Then
                ' GetParameterValue is called twice, once for the NULL test and once for the
                ' value; CType unboxes the returned Integer into the nullable ByRef argument.
                [return_value] = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' The two transaction ids come back through the same check, so a NULL from the
            ' procedure leaves the caller's previous id unchanged.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_out_ibtTransactionId"))) = True) Then
                [p_out_ibttransactionid] = CType(db.GetParameterValue(dbCommand, "@p_out_ibtTransactionId"), Nullable(Of Integer))
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_out_cashTransactionId"))) = True) Then
                [p_out_cashtransactionid] = CType(db.GetParameterValue(dbCommand, "@p_out_cashTransactionId"), Nullable(Of Integer))
            End If

            ' Warning and error are read as strings, and their length is bounded by the sizes set
            ' earlier (1000 and 4000).
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@warning"))) = True) Then
                [warning] = CType(db.GetParameterValue(dbCommand, "@warning"), String)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) = True) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Reaching this line means every output has already been copied, so the caller sees
            ' the DataSet and the ByRef values together.
            Return dataSet

        Catch ex As Exception

            ' Any failure from execution or from reading outputs is passed on to the caller, and
            ' the Finally block runs first.
            Throw ex

        Finally

            ' The connection is closed only when no transaction was given, because a transaction's
            ' connection belongs to the caller and closing it would end that transaction. The null
            ' and Open checks skip commands that never got a connection or whose connection is
            ' already closed.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function 'pr_x_saveIbtTran

    ''' <summary>
    ''' Shortest overload: it passes Nothing both for the transaction and for the connection string
    ''' name, and forwards every other argument, including the ByRef outputs, unchanged.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranCrBranchV1(ByRef [return_value] As Nullable(Of Integer), ByVal p_trananywhereid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trandescid As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of Date), ByVal p_instrumentno As String, ByVal p_tokenno As String, ByVal p_trantype As Nullable(Of Integer), ByVal p_ibtorgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_passedby As Nullable(Of Integer), ByRef [p_out_tranidac] As Nullable(Of Integer), ByRef [p_out_tranidibt] As Nullable(Of Integer), ByRef [warning] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_saveIbtTranCrBranchV1(Nothing, [return_value], p_trananywhereid, p_orgelementid, p_accountheadid, p_accountid, p_trandescid, p_remarks, p_accnofordisplay, p_custname, p_transactionmode, p_transactiondate, p_transactionamount, p_instrumenttypeid, p_instrumentdate, p_instrumentno, p_tokenno, p_trantype, p_ibtorgelementid, p_enteredby, p_passedby, [p_out_tranidac], [p_out_tranidibt], [warning], [error], debug, Nothing)

    End Function 'pr_x_saveIbtTranCrBranchV1

    ''' <summary>
    ''' Same as the overload above, except that the caller's connection string name is forwarded
    ''' while the transaction is still Nothing.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranCrBranchV1(ByRef [return_value] As Nullable(Of Integer), ByVal p_trananywhereid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trandescid As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of Date), ByVal p_instrumentno As String, ByVal p_tokenno As String, ByVal p_trantype As Nullable(Of Integer), ByVal p_ibtorgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_passedby As Nullable(Of Integer), ByRef [p_out_tranidac] As Nullable(Of Integer), ByRef [p_out_tranidibt] As Nullable(Of Integer), ByRef [warning] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_saveIbtTranCrBranchV1(Nothing, [return_value], p_trananywhereid, p_orgelementid, p_accountheadid, p_accountid, p_trandescid, p_remarks, p_accnofordisplay, p_custname, p_transactionmode, p_transactiondate, p_transactionamount, p_instrumenttypeid, p_instrumentdate, p_instrumentno, p_tokenno, p_trantype, p_ibtorgelementid, p_enteredby, p_passedby, [p_out_tranidac], [p_out_tranidibt], [warning], [error], debug, connectionStringName)

    End Function 'pr_x_saveIbtTranCrBranchV1

    ''' <summary>
    ''' Transaction-only overload: the caller's transaction is forwarded, and Nothing is passed for
    ''' the connection string name.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranCrBranchV1(ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal p_trananywhereid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_trandescid As Nullable(Of Integer), ByVal p_remarks As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_instrumenttypeid As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of Date), ByVal p_instrumentno As String, ByVal p_tokenno As String, ByVal p_trantype As Nullable(Of Integer), ByVal p_ibtorgelementid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_passedby As Nullable(Of Integer), ByRef [p_out_tranidac] As Nullable(Of Integer), ByRef [p_out_tranidibt] As Nullable(Of Integer), ByRef [warning] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_x_saveIbtTranCrBranchV1(transaction, [return_value], p_trananywhereid, p_orgelementid, p_accountheadid, p_accountid, p_trandescid, p_remarks, p_accnofordisplay, p_custname, p_transactionmode, p_transactiondate, p_transactionamount, p_instrumenttypeid, p_instrumentdate, p_instrumentno, p_tokenno, p_trantype, p_ibtorgelementid, p_enteredby, p_passedby, [p_out_tranidac], [p_out_tranidibt], [warning], [error], debug, Nothing)

    End Function 'pr_x_saveIbtTranCrBranchV1

#End Region

End Class
