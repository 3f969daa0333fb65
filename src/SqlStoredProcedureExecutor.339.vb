' Calls the stored procedure pr_x_saveIbtTranDrBranch and offers overloads of
' pr_x_saveIbtTranDrBranchV1, all as shared functions. Each returns a DataSet and hands output
' values back through ByRef arguments. The first function gets a Database from Enterprise
' Library's DatabaseFactory and adds one command parameter per argument, turning empty Nullable
' values and Nothing strings into DBNull. It then runs the procedure and copies the return value,
' the new transaction id, the warning and the error back to the caller. It runs inside the
' caller's DbTransaction when one is given; otherwise its Finally block closes the command's
' connection if it is still open. The three V1 overloads add no logic: each forwards its arguments
' to a V1 overload that takes both a transaction and a connection string name, filling whichever
' of the two it lacks with Nothing.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Save Transaction"


    ''' <Summary>
    ''' <Para>Table : ibt_transactions</Para>
    ''' <Para>Sp for saving transaction Dr Branch in DB and return if successfull.</Para>
    ''' </Summary>
    ''' <Returns>
    ''' Return value of type DataSet.
    ''' </Returns>
    ''' <CreateDate>Nov 19, 2008</CreateDate>
    Public Shared Function pr_x_saveIbtTranDrBranch( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As Nullable(Of Int32), _
                ByVal p_trananywhereid As Nullable(Of Int32), _
                ByVal p_tranid As Nullable(Of Int32), _
                ByVal p_thisorgelementid As Nullable(Of Int32), _
                ByVal p_orgelementid As Nullable(Of Int32), _
                ByVal p_accountheadid As Nullable(Of Int32), _
                ByVal p_accountid As Nullable(Of Int32), _
                ByVal p_trandescid As Nullable(Of Int32), _
                ByVal p_remarks As String, _
                ByVal p_accnofordisplay As String, _
                ByVal p_custname As String, _
                ByVal p_transactionmode As Nullable(Of Int32), _
                ByVal p_transactiondate As Nullable(Of DateTime), _
                ByVal p_transactiontype As Nullable(Of Int32), _
                ByVal p_transactionamount As Nullable(Of Decimal), _
                ByVal p_instrumenttypeid As Nullable(Of Int32), _
                ByVal p_instrumentdate As Nullable(Of DateTime), _
                ByVal p_instrumentno As String, _
                ByVal p_tokenno As String, _
                ByVal p_crorgelementid As Nullable(Of Int32), _
                ByVal p_craccountheadid As Nullable(Of Int32), _
                ByVal p_craccountid As Nullable(Of Int32), _
                ByVal p_crtransdescid As Nullable(Of Int32), _
                ByVal p_crremarks As String, _
                ByVal p_craccnofordisplay As String, _
                ByVal p_crcustname As String, _
                ByVal p_enteredby As Nullable(Of Int32), _
                ByRef p_out_ibttransactionid As Nullable(Of Int32), _
                ByRef warning As String, _
                ByRef [error] As String, _
                ByVal debug As Nullable(Of Boolean), _
                ByVal connectionStringName As String) As System.Data.DataSet


        ' The Database is resolved again on every call and is not kept anywhere in the class, so
        ' each call builds its own command against it.
        Dim database As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then ' use default
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' Any other value is passed to CreateDatabase as given and must be the name of a
            ' configured connection string.
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'Intializing DB Command For Calling Stored Procedure
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_x_saveIbtTranDrBranch")

        'Database return value parameter for storedprocedure
        database.AddParameter(dbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Database Input parameter For Stored Procedure.
        If p_trananywhereid.HasValue Then
            ' Every Nullable input follows this pattern. With a value, e.g. p_trananywhereid = 42,
            ' the parameter carries 42. Without one it carries DBNull.Value, which ADO.NET sends
            ' as SQL NULL; a boxed empty Nullable would be Nothing, which is not the same thing
            ' for a command parameter.
            database.AddParameter(dbCommand, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_trananywhereid)
        Else
            database.AddParameter(dbCommand, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' p_tranid and p_thisorgelementid appear only in this function's parameter list; the V1
        ' overloads carry neither.
        If p_tranid.HasValue Then
            database.AddParameter(dbCommand, "@p_tranId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_tranid)
        Else
            database.AddParameter(dbCommand, "@p_tranId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_thisorgelementid.HasValue Then
            database.AddParameter(dbCommand, "@p_thisOrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_thisorgelementid)
        Else
            database.AddParameter(dbCommand, "@p_thisOrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            database.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
        Else
            database.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            database.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountheadid)
        Else
            database.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue Then
            database.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            database.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_trandescid.HasValue Then
            database.AddParameter(dbCommand, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_trandescid)
        Else
            database.AddParameter(dbCommand, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Not binds more loosely than Is, so this reads as Not (p_remarks Is Nothing). Only
        ' Nothing becomes DBNull, and an empty string "" is sent as an empty value, not as NULL.
        ' Every string input below uses the same test.
        If (Not (p_remarks) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_remarks)
        Else
            database.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The AddParameter overload used here has no size argument, so the length is set
        ' afterwards by looking the parameter up by name. This line follows both branches, so the
        ' size applies whether the value is text or DBNull. The name must match the AddParameter
        ' call exactly or the lookup fails.
        dbCommand.Parameters("@p_Remarks").Size = 100
        If (Not (p_accnofordisplay) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accnofordisplay)
        Else
            database.AddParameter(dbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The display account number is declared at 15 characters, while remarks and customer name
        ' are declared at 100.
        dbCommand.Parameters("@p_accNoForDisplay").Size = 15
        If (Not (p_custname) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_custname)
        Else
            database.AddParameter(dbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_custName").Size = 100

        ' Mode, transaction type and instrument type ids are plain Int32 inputs with the same
        ' HasValue test; no range is checked here, so any Int32 reaches the procedure.
        If p_transactionmode.HasValue Then
            database.AddParameter(dbCommand, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_transactionmode)
        Else
            database.AddParameter(dbCommand, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            ' Dates go as DbType.DateTime with no adjustment, so the DateTime value, including its
            ' time part, is what the procedure receives.
            database.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_transactiondate)
        Else
            database.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiontype.HasValue Then
            database.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_transactiontype)
        Else
            database.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactionamount.HasValue Then
            ' The amount is sent as DbType.Currency rather than Decimal, which SqlClient maps to
            ' its money type. For example, 1500.25 is passed as 1500.25, and an empty Nullable is
            ' sent as NULL.
            database.AddParameter(dbCommand, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_transactionamount)
        Else
            database.AddParameter(dbCommand, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_instrumenttypeid.HasValue Then
            database.AddParameter(dbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_instrumenttypeid)
        Else
            database.AddParameter(dbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_instrumentdate.HasValue Then
            database.AddParameter(dbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_instrumentdate)
        Else
            database.AddParameter(dbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not (p_instrumentno) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_instrumentno)
        Else
            database.AddParameter(dbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The instrument number is declared at 15 characters, like the display account numbers.
        dbCommand.Parameters("@p_InstrumentNo").Size = 15
        If (Not (p_tokenno) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_tokenno)
        Else
            database.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The token number is declared at 12 characters.
        dbCommand.Parameters("@p_tokenNo").Size = 12
        ' The p_cr* group repeats the earlier org element, account head, account, description,
        ' remarks, display number and customer name inputs under its own parameter names, with the
        ' same DBNull handling and the same declared string sizes.
        If p_crorgelementid.HasValue Then
            database.AddParameter(dbCommand, "@p_crOrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_crorgelementid)
        Else
            database.AddParameter(dbCommand, "@p_crOrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_craccountheadid.HasValue Then
            database.AddParameter(dbCommand, "@p_crAccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_craccountheadid)
        Else
            database.AddParameter(dbCommand, "@p_crAccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_craccountid.HasValue Then
            database.AddParameter(dbCommand, "@p_crAccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_craccountid)
        Else
            database.AddParameter(dbCommand, "@p_crAccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If p_crtransdescid.HasValue Then
            database.AddParameter(dbCommand, "@p_crTransDescId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_crtransdescid)
        Else
            database.AddParameter(dbCommand, "@p_crTransDescId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        If (Not (p_crremarks) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_crRemarks", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_crremarks)
        Else
            database.AddParameter(dbCommand, "@p_crRemarks", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_crRemarks").Size = 100
        If (Not (p_craccnofordisplay) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_crAccNoForDisplay", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_craccnofordisplay)
        Else
            database.AddParameter(dbCommand, "@p_crAccNoForDisplay", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_crAccNoForDisplay").Size = 15
        If (Not (p_crcustname) Is Nothing) Then
            database.AddParameter(dbCommand, "@p_crCustName", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_crcustname)
        Else
            database.AddParameter(dbCommand, "@p_crCustName", DbType.AnsiString, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCommand.Parameters("@p_crCustName").Size = 100

        ' p_enteredby is the last plain input before the InputOutput parameters.
        If p_enteredby.HasValue Then
            database.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_enteredby)
        Else
            database.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' Database Output Parameter For The Command.
        database.AddParameter(dbCommand, "@p_out_ibtTransactionId", DbType.Int32, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_out_ibttransactionid)
        ' The transaction id, warning and error are InputOutput rather than Output, so whatever
        ' the caller holds in those ByRef arguments is sent to the procedure before it runs.
        ' Unlike the inputs above, they are not swapped for DBNull when empty.
        database.AddParameter(dbCommand, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, warning)
        ' The Size gives the text the procedure can return in @warning a capacity of 1000
        ' characters; @error below gets 4000.
        dbCommand.Parameters("@warning").Size = 1000
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        ' Database Input Debug Parameter.
        If debug.HasValue Then
            ' @debug uses the same HasValue pattern as the other Nullable inputs, so Nothing
            ' reaches the procedure as NULL.
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If
        ' End Set Parameter

        Try

            ' The timeout comes from ConfigManager.CommandTimeOut and is set before either
            ' execution branch, so it covers calls with and without a transaction.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execute Stored Procedure.
            Dim returnDataSet As System.Data.DataSet

            ' Without a transaction, Database.ExecuteDataSet opens a connection itself for this
            ' one call. With one, the command runs on the transaction's connection, so the save
            ' commits or rolls back together with the caller's other work on that transaction.
            If (transaction Is Nothing) Then
                returnDataSet = database.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = database.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Retrived Dtabase Output Parameter For Return.
            If (Not (IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                ' Assigning the Object from GetParameterValue to a Nullable(Of Int32) relies on an
                ' implicit narrowing conversion, which Visual Basic allows only with Option Strict
                ' Off.
                return_value = database.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' p_out_ibttransactionid receives whatever the procedure leaves in
            ' @p_out_ibtTransactionId, and is overwritten only when that value is not NULL.
            If (Not (IsDBNull(database.GetParameterValue(dbCommand, "@p_out_ibtTransactionId")))) Then
                p_out_ibttransactionid = database.GetParameterValue(dbCommand, "@p_out_ibtTransactionId")
            End If
            ' Warning and error text are returned, not thrown. A procedure that reports a problem
            ' through @warning or @error still completes normally here, so callers have to inspect
            ' these ByRef strings themselves.
            If (Not (IsDBNull(database.GetParameterValue(dbCommand, "@warning")))) Then
                warning = database.GetParameterValue(dbCommand, "@warning")
            End If
            If (Not (IsDBNull(database.GetParameterValue(dbCommand, "@error")))) Then
                [error] = database.GetParameterValue(dbCommand, "@error")
            End If
            ' Return Result
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally

            ' This block runs after a successful return and after the rethrow alike. The
            ' connection is closed only when no transaction was given, because a transaction's
            ' connection belongs to the caller and must stay open for commit or rollback. The
            ' Nothing check covers a command that never had a connection attached.
            If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If

        End Try

    End Function

    ''' <Summary>
    ''' <Para>Table : ibt_transactions</Para>
    ''' <Para>Sp for saving transaction Dr Branch in DB and return if successfull.</Para>
    ''' </Summary>
    ''' <Returns>
    ''' Return value of type DataSet.
    ''' </Returns>
    ''' <CreateDate>May 18, 2012</CreateDate>
    Public Shared Function pr_x_saveIbtTranDrBranchV1( _
                ByRef return_value As Nullable(Of Int32), _
                ByVal p_trananywhereid As Nullable(Of Int32), _
                ByVal p_orgelementid As Nullable(Of Int32), _
                ByVal p_accountheadid As Nullable(Of Int32), _
                ByVal p_accountid As Nullable(Of Int32), _
                ByVal p_trandescid As Nullable(Of Int32), _
                ByVal p_remarks As String, _
                ByVal p_accnofordisplay As String, _
                ByVal p_custname As String, _
                ByVal p_transactionmode As Nullable(Of Int32), _
                ByVal p_transactiondate As Nullable(Of DateTime), _
                ByVal p_transactionamount As Nullable(Of Decimal), _
                ByVal p_instrumenttypeid As Nullable(Of Int32), _
                ByVal p_instrumentdate As Nullable(Of DateTime), _
                ByVal p_instrumentno As String, _
                ByVal p_tokenno As String, _
                ByVal p_trantype As Nullable(Of Int32), _
                ByVal p_ibtorgelementid As Nullable(Of Int32), _
                ByVal p_enteredby As Nullable(Of Int32), _
                ByVal p_passedby As Nullable(Of Int32), _
                ByRef p_out_tranidac As Nullable(Of Int32), _
                ByRef p_out_tranidibt As Nullable(Of Int32), _
                  ByRef warning As String, _
                  ByRef [error] As String, _
                  ByVal debug As Nullable(Of Boolean) _
                  ) As System.Data.DataSet


        ' Passes Nothing for both the transaction and the connection string name. CType gives the
        ' first Nothing the type DbTransaction, matching the transaction parameter of the overload
        ' being called. All ByRef arguments are passed straight through, so values written by the
        ' called overload reach this method's caller.
        Dim dataSetReturnValue As System.Data.DataSet = SqlStoredProcedureExecutor.pr_x_saveIbtTranDrBranchV1( _
        CType(Nothing, DbTransaction), _
        return_value, _
        p_trananywhereid, _
            p_orgelementid, _
            p_accountheadid, _
            p_accountid, _
            p_trandescid, _
            p_remarks, _
            p_accnofordisplay, _
                p_custname, _
        p_transactionmode, _
        p_transactiondate, _
        p_transactionamount, _
        p_instrumenttypeid, _
        p_instrumentdate, _
        p_instrumentno, _
        p_tokenno, _
        p_trantype, _
        p_ibtorgelementid, _
        p_enteredby, _
            p_passedby, _
            p_out_tranidac, _
            p_out_tranidibt, _
        warning, _
        [error], _
        debug, _
        Nothing)

        ' The DataSet comes back unchanged, and no Try block wraps the call, so any exception from
        ' the called overload reaches the caller as is.
        Return dataSetReturnValue

    End Function

    ''' <Summary>
    ''' <Para>Table : ibt_transactions</Para>
    ''' <Para>Sp for saving transaction Dr Branch in DB and return if successfull.</Para>
    ''' </Summary>
    ''' <Returns>
    ''' Return value of type DataSet.
    ''' </Returns>
    ''' <CreateDate>May 18, 2012</CreateDate>
    Public Shared Function pr_x_saveIbtTranDrBranchV1( _
                ByRef return_value As Nullable(Of Int32), _
                ByVal p_trananywhereid As Nullable(Of Int32), _
                ByVal p_orgelementid As Nullable(Of Int32), _
                ByVal p_accountheadid As Nullable(Of Int32), _
                ByVal p_accountid As Nullable(Of Int32), _
                ByVal p_trandescid As Nullable(Of Int32), _
                ByVal p_remarks As String, _
                ByVal p_accnofordisplay As String, _
                ByVal p_custname As String, _
                ByVal p_transactionmode As Nullable(Of Int32), _
                ByVal p_transactiondate As Nullable(Of DateTime), _
                ByVal p_transactionamount As Nullable(Of Decimal), _
                ByVal p_instrumenttypeid As Nullable(Of Int32), _
                ByVal p_instrumentdate As Nullable(Of DateTime), _
                ByVal p_instrumentno As String, _
                ByVal p_tokenno As String, _
                ByVal p_trantype As Nullable(Of Int32), _
                ByVal p_ibtorgelementid As Nullable(Of Int32), _
                ByVal p_enteredby As Nullable(Of Int32), _
                ByVal p_passedby As Nullable(Of Int32), _
                ByRef p_out_tranidac As Nullable(Of Int32), _
                ByRef p_out_tranidibt As Nullable(Of Int32), _
                  ByRef warning As String, _
                  ByRef [error] As String, _
                  ByVal debug As Nullable(Of Boolean), _
                ByVal connectionStringName As String _
                  ) As System.Data.DataSet


        ' Forwards exactly as the overload above, except that the caller's connectionStringName
        ' goes on in the last position while the transaction stays Nothing.
        Dim dataSetReturnValue As System.Data.DataSet = SqlStoredProcedureExecutor.pr_x_saveIbtTranDrBranchV1( _
        CType(Nothing, DbTransaction), _
        return_value, _
        p_trananywhereid, _
            p_orgelementid, _
            p_accountheadid, _
            p_accountid, _
            p_trandescid, _
            p_remarks, _
            p_accnofordisplay, _
                p_custname, _
        p_transactionmode, _
        p_transactiondate, _
        p_transactionamount, _
        p_instrumenttypeid, _
        p_instrumentdate, _
        p_instrumentno, _
        p_tokenno, _
        p_trantype, _
        p_ibtorgelementid, _
        p_enteredby, _
            p_passedby, _
            p_out_tranidac, _
            p_out_tranidibt, _
        warning, _
        [error], _
        debug, _
        connectionStringName)

        ' By this point return_value, p_out_tranidac, p_out_tranidibt, warning and error have
        ' already been written through the ByRef chain, so only the DataSet needs returning.
        Return dataSetReturnValue

    End Function

    ''' <Summary>
    ''' <Para>Table : ibt_transactions</Para>
    ''' <Para>Sp for saving transaction Dr Branch in DB and return if successfull.</Para>
    ''' </Summary>
    ''' <Returns>
    ''' Return value of type DataSet.
    ''' </Returns>
    ''' <CreateDate>May 18, 2012</CreateDate>
    Public Shared Function pr_x_saveIbtTranDrBranchV1( _
                ByVal transaction As DbTransaction, _
                ByRef return_value As Nullable(Of Int32), _
                ByVal p_trananywhereid As Nullable(Of Int32), _
                ByVal p_orgelementid As Nullable(Of Int32), _
                ByVal p_accountheadid As Nullable(Of Int32), _
                ByVal p_accountid As Nullable(Of Int32), _
                ByVal p_trandescid As Nullable(Of Int32), _
                ByVal p_remarks As String, _
                ByVal p_accnofordisplay As String, _
                ByVal p_custname As String, _
                ByVal p_transactionmode As Nullable(Of Int32), _
                ByVal p_transactiondate As Nullable(Of DateTime), _
                ByVal p_transactionamount As Nullable(Of Decimal), _
                ByVal p_instrumenttypeid As Nullable(Of Int32), _
                ByVal p_instrumentdate As Nullable(Of DateTime), _
                ByVal p_instrumentno As String, _
                ByVal p_tokenno As String, _
                ByVal p_trantype As Nullable(Of Int32), _
                ByVal p_ibtorgelementid As Nullable(Of Int32), _
                ByVal p_enteredby As Nullable(Of Int32), _
                ByVal p_passedby As Nullable(Of Int32), _
                ByRef p_out_tranidac As Nullable(Of Int32), _
                ByRef p_out_tranidibt As Nullable(Of Int32), _
                  ByRef warning As String, _
                  ByRef [error] As String, _
                  ByVal debug As Nullable(Of Boolean) _
                  ) As System.Data.DataSet


        ' Forwards the caller's transaction with Nothing as the connection string name. The
        ' arguments follow the called overload's parameter order exactly, with p_trantype,
        ' p_ibtorgelementid and p_passedby in place of the p_tranid, p_thisorgelementid and p_cr*
        ' inputs of pr_x_saveIbtTranDrBranch. Swapping two same-typed arguments here would compile
        ' and send values to the wrong procedure parameters.
        Dim dataSetReturnValue As System.Data.DataSet = SqlStoredProcedureExecutor.pr_x_saveIbtTranDrBranchV1( _
        transaction, _
        return_value, _
        p_trananywhereid, _
            p_orgelementid, _
            p_accountheadid, _
            p_accountid, _
            p_trandescid, _
            p_remarks, _
            p_accnofordisplay, _
                p_custname, _
        p_transactionmode, _
        p_transactiondate, _
        p_transactionamount, _
        p_instrumenttypeid, _
        p_instrumentdate, _
        p_instrumentno, _
        p_tokenno, _
        p_trantype, _
        p_ibtorgelementid, _
        p_enteredby, _
            p_passedby, _
            p_out_tranidac, _
            p_out_tranidibt, _
        warning, _
        [error], _
        debug, _
        Nothing)


        ' Returns the called overload's DataSet as is.
        Return dataSetReturnValue

    End Function
#End Region

End Class
