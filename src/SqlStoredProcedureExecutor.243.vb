' Wraps stored procedures as shared functions that return the procedure's result sets as a DataSet
' and pass back the return code, an error text and, for the bill save, a bill number through ByRef
' arguments. Each procedure has a family of overloads that differ only in whether a DbTransaction
' and a connection string name are given. The shorter overloads fill the missing pieces with
' Nothing and delegate to a fuller one. The full overload gets a Database from the Enterprise
' Library factory, builds a stored-procedure command and adds every parameter, sending null inputs
' as DBNull. It then runs the command with the configured timeout and copies the output values
' back. With no transaction it closes the command's connection itself; with a transaction it
' leaves the connection to the caller.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_GetVoucherWithoutAccountNoMode"

    ''' <summary>
    ''' Simplest entry point. It passes Nothing for both the transaction and the connection name, so
    ''' the call runs on the configured default connection and outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_GetVoucherWithoutAccountNoMode(ByRef return_value As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetVoucherWithoutAccountNoMode(Nothing, return_value, p_transactiondate, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Targets a named connection string outside any transaction. Passing Nothing or an empty
    ''' string here still falls back to the configured default, because the full overload tests the
    ''' name with String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_x_GetVoucherWithoutAccountNoMode(ByRef return_value As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetVoucherWithoutAccountNoMode(Nothing, return_value, p_transactiondate, p_accountheadid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins a caller's transaction on the default connection. The caller must keep the transaction
    ''' and its connection open until this returns, because the full overload leaves them alone.
    ''' </summary>
    Public Shared Function pr_x_GetVoucherWithoutAccountNoMode(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_GetVoucherWithoutAccountNoMode(transaction, return_value, p_transactiondate, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Does the real work for the voucher lookup. return_value and [error] are overwritten only
    ''' when the database hands back a non-NULL value, so a caller that reuses variables across
    ''' calls can see a stale value after a NULL result.
    ''' </summary>
    Public Shared Function pr_x_GetVoucherWithoutAccountNoMode(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Created on every call; nothing is cached between calls, so each call resolves its
        ' connection string afresh.
        Dim db As Database

        ' An empty name is treated the same as Nothing, so "" never reaches the factory and
        ' ConfigManager's name is used instead.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name itself, so every parameter name added below must
        ' match a parameter the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetVoucherWithoutAccountNoMode")
        ' A ReturnValue parameter ignores any value supplied on the way in. return_value only
        ' fills the argument slot here, and the procedure's RETURN code is read back after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A nullable with no value is sent as DBNull.Value, an explicit database NULL, rather than
        ' as a boxed Nothing. The same pattern repeats for every optional value input below.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput means the caller's current [error] text is sent to the procedure as well as
        ' received back from it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size, and this AddParameter
        ' overload takes none. The size is therefore set afterwards by looking the parameter up by
        ' name, which needs it to exist already. Text returned in @error is limited to 4000
        ' characters.
        dbCommand.Parameters("@error").Size = 4000

        ' debug is passed straight through to the procedure, and a missing value becomes NULL. Any
        ' effect it has happens on the database side.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Declared outside the Try so that the Try, Catch and Finally all share the one command
        ' built above.
        Dim dataSet As DataSet
        Try
            ' The timeout comes from ConfigManager on every call instead of the provider default,
            ' and it applies to this command only.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, ExecuteDataSet runs the command on its own. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other work.
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are only available after execution, so they are read here.
            ' The Object is converted implicitly to Nullable(Of Integer), and a DBNull result
            ' leaves the caller's ByRef variable as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' Same guard for the error text: a NULL @error leaves [error] holding whatever the
            ' caller passed in, and that text was also sent to the procedure on the way in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' The DataSet holds one table per result set the procedure selects. It has no tables
            ' if the procedure selects nothing.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only the path without a transaction closes the connection, because the caller's
            ' transaction owns its connection and closing it here would end the caller's work. The
            ' Nothing and Open checks make this a no-op when no connection was attached or it is
            ' already closed.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_HundiBillCollectionSave"

    ''' <summary>
    ''' Default-connection form of the bill collection save, run outside any transaction.
    ''' p_out_billno travels both ways alongside return_value and [error].
    ''' </summary>
    Public Shared Function pr_x_HundiBillCollectionSave(ByRef return_value As Nullable(Of Integer), p_billcollectionid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_amount As Nullable(Of Decimal), p_postage As Nullable(Of Decimal), p_ourcommission As Nullable(Of Decimal), p_servicecharges As Nullable(Of Decimal), p_othercharges As Nullable(Of Decimal), p_frompartyname As [String], p_frompartyaddress As [String], p_topartyname As [String], p_topartyaddress As [String], p_lorrynumber As Nullable(Of Integer), p_lrdate As Nullable(Of DateTime), p_invoicenumber As Nullable(Of Integer), p_invoicedate As Nullable(Of DateTime), p_otherinfo As [String], p_duedate As Nullable(Of DateTime), p_discountcash As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_interestchargedfromdate As Nullable(Of DateTime), p_extraamount As Nullable(Of Decimal), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef p_out_billno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_HundiBillCollectionSave(Nothing, return_value, p_billcollectionid, p_accountid, p_amount, p_postage, p_ourcommission, p_servicecharges, p_othercharges, p_frompartyname, p_frompartyaddress, p_topartyname, p_topartyaddress, p_lorrynumber, p_lrdate, p_invoicenumber, p_invoicedate, p_otherinfo, p_duedate, p_discountcash, p_interestrate, p_interestchargedfromdate, p_extraamount, p_orgelementid, p_enteredby, p_out_billno, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form. Nothing or "" for connectionStringName falls back to ConfigManager's
    ''' default name in the full overload.
    ''' </summary>
    Public Shared Function pr_x_HundiBillCollectionSave(ByRef return_value As Nullable(Of Integer), p_billcollectionid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_amount As Nullable(Of Decimal), p_postage As Nullable(Of Decimal), p_ourcommission As Nullable(Of Decimal), p_servicecharges As Nullable(Of Decimal), p_othercharges As Nullable(Of Decimal), p_frompartyname As [String], p_frompartyaddress As [String], p_topartyname As [String], p_topartyaddress As [String], p_lorrynumber As Nullable(Of Integer), p_lrdate As Nullable(Of DateTime), p_invoicenumber As Nullable(Of Integer), p_invoicedate As Nullable(Of DateTime), p_otherinfo As [String], p_duedate As Nullable(Of DateTime), p_discountcash As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_interestchargedfromdate As Nullable(Of DateTime), p_extraamount As Nullable(Of Decimal), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef p_out_billno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_HundiBillCollectionSave(Nothing, return_value, p_billcollectionid, p_accountid, p_amount, p_postage, p_ourcommission, p_servicecharges, p_othercharges, p_frompartyname, p_frompartyaddress, p_topartyname, p_topartyaddress, p_lorrynumber, p_lrdate, p_invoicenumber, p_invoicedate, p_otherinfo, p_duedate, p_discountcash, p_interestrate, p_interestchargedfromdate, p_extraamount, p_orgelementid, p_enteredby, p_out_billno, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form on the default connection. Anything the procedure changes stays inside the
    ''' caller's transaction until the caller commits or rolls back.
    ''' </summary>
    Public Shared Function pr_x_HundiBillCollectionSave(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_billcollectionid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_amount As Nullable(Of Decimal), p_postage As Nullable(Of Decimal), p_ourcommission As Nullable(Of Decimal), p_servicecharges As Nullable(Of Decimal), p_othercharges As Nullable(Of Decimal), p_frompartyname As [String], p_frompartyaddress As [String], p_topartyname As [String], p_topartyaddress As [String], p_lorrynumber As Nullable(Of Integer), p_lrdate As Nullable(Of DateTime), p_invoicenumber As Nullable(Of Integer), p_invoicedate As Nullable(Of DateTime), p_otherinfo As [String], p_duedate As Nullable(Of DateTime), p_discountcash As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_interestchargedfromdate As Nullable(Of DateTime), p_extraamount As Nullable(Of Decimal), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef p_out_billno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_HundiBillCollectionSave(transaction, return_value, p_billcollectionid, p_accountid, p_amount, p_postage, p_ourcommission, p_servicecharges, p_othercharges, p_frompartyname, p_frompartyaddress, p_topartyname, p_topartyaddress, p_lorrynumber, p_lrdate, p_invoicenumber, p_invoicedate, p_otherinfo, p_duedate, p_discountcash, p_interestrate, p_interestchargedfromdate, p_extraamount, p_orgelementid, p_enteredby, p_out_billno, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Builds one parameter per argument in the same shape as the voucher lookup. Nullable inputs
    ''' become DBNull when they have no value, and strings become DBNull when they are Nothing. The
    ''' three ByRef values are refreshed after execution only when the database returns a non-NULL
    ''' value.
    ''' </summary>
    Public Shared Function pr_x_HundiBillCollectionSave(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_billcollectionid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_amount As Nullable(Of Decimal), p_postage As Nullable(Of Decimal), p_ourcommission As Nullable(Of Decimal), p_servicecharges As Nullable(Of Decimal), p_othercharges As Nullable(Of Decimal), p_frompartyname As [String], p_frompartyaddress As [String], p_topartyname As [String], p_topartyaddress As [String], p_lorrynumber As Nullable(Of Integer), p_lrdate As Nullable(Of DateTime), p_invoicenumber As Nullable(Of Integer), p_invoicedate As Nullable(Of DateTime), p_otherinfo As [String], p_duedate As Nullable(Of DateTime), p_discountcash As Nullable(Of Decimal), p_interestrate As Nullable(Of Decimal), p_interestchargedfromdate As Nullable(Of DateTime), p_extraamount As Nullable(Of Decimal), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef p_out_billno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' Same fallback rule as the voucher lookup: Nothing or an empty name selects
        ' ConfigManager's connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_HundiBillCollectionSave")
        ' As before, the incoming return_value is ignored by the ReturnValue direction and only
        ' the procedure's RETURN code comes back.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_billcollectionid.HasValue Then
            db.AddParameter(dbCommand, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
        Else
            db.AddParameter(dbCommand, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Money amounts use DbType.Currency. An amount with no value is sent as NULL while zero is
        ' sent as 0, so a caller meaning "not given" must pass Nothing rather than 0.
        If p_amount.HasValue Then
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
        Else
            db.AddParameter(dbCommand, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_postage.HasValue Then
            db.AddParameter(dbCommand, "@p_Postage", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_postage)
        Else
            db.AddParameter(dbCommand, "@p_Postage", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_ourcommission.HasValue Then
            db.AddParameter(dbCommand, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ourcommission)
        Else
            db.AddParameter(dbCommand, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_servicecharges.HasValue Then
            db.AddParameter(dbCommand, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_servicecharges)
        Else
            db.AddParameter(dbCommand, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_othercharges.HasValue Then
            db.AddParameter(dbCommand, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_othercharges)
        Else
            db.AddParameter(dbCommand, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Strings are tested against Nothing rather than with HasValue. An empty string is not
        ' Nothing, so "" reaches the procedure as an empty string and only Nothing becomes NULL.
        If p_frompartyname IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_FromPartyName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_frompartyname)
        Else
            db.AddParameter(dbCommand, "@p_FromPartyName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Declares the party name as up to 100 characters. It is set after the add because this
        ' overload has no size argument and the lookup by name needs the parameter to exist.
        dbCommand.Parameters("@p_FromPartyName").Size = 100

        If p_frompartyaddress IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_FromPartyAddress", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_frompartyaddress)
        Else
            db.AddParameter(dbCommand, "@p_FromPartyAddress", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        dbCommand.Parameters("@p_FromPartyAddress").Size = 100

        If p_topartyname IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ToPartyName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_topartyname)
        Else
            db.AddParameter(dbCommand, "@p_ToPartyName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        dbCommand.Parameters("@p_ToPartyName").Size = 100

        If p_topartyaddress IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ToPartyAddress", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_topartyaddress)
        Else
            db.AddParameter(dbCommand, "@p_ToPartyAddress", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        dbCommand.Parameters("@p_ToPartyAddress").Size = 100

        If p_lorrynumber.HasValue Then
            db.AddParameter(dbCommand, "@p_LorryNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lorrynumber)
        Else
            db.AddParameter(dbCommand, "@p_LorryNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_lrdate.HasValue Then
            db.AddParameter(dbCommand, "@p_LRDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_lrdate)
        Else
            db.AddParameter(dbCommand, "@p_LRDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_invoicenumber.HasValue Then
            db.AddParameter(dbCommand, "@p_InvoiceNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_invoicenumber)
        Else
            db.AddParameter(dbCommand, "@p_InvoiceNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_invoicedate.HasValue Then
            db.AddParameter(dbCommand, "@p_InvoiceDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_invoicedate)
        Else
            db.AddParameter(dbCommand, "@p_InvoiceDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_otherinfo IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_OtherInfo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_otherinfo)
        Else
            db.AddParameter(dbCommand, "@p_OtherInfo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' OtherInfo is declared with a 50-character limit, smaller than the 100 used for the four
        ' party name and address fields.
        dbCommand.Parameters("@p_OtherInfo").Size = 50

        If p_duedate.HasValue Then
            db.AddParameter(dbCommand, "@p_DueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_duedate)
        Else
            db.AddParameter(dbCommand, "@p_DueDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_discountcash.HasValue Then
            db.AddParameter(dbCommand, "@p_DiscountCash", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_discountcash)
        Else
            db.AddParameter(dbCommand, "@p_DiscountCash", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The interest rate uses DbType.Decimal rather than Currency so that its scale can be
        ' declared explicitly just below.
        If p_interestrate.HasValue Then
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        Else
            db.AddParameter(dbCommand, "@p_InterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Scale is set through the IDbDataParameter interface. A scale of 2 declares two digits
        ' after the decimal point, so a rate of 12.5 is described to the database as 12.50.
        DirectCast(dbCommand.Parameters("@p_InterestRate"), IDbDataParameter).Scale = 2

        If p_interestchargedfromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_InterestChargedFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_interestchargedfromdate)
        Else
            db.AddParameter(dbCommand, "@p_InterestChargedFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_extraamount.HasValue Then
            db.AddParameter(dbCommand, "@p_ExtraAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_extraamount)
        Else
            db.AddParameter(dbCommand, "@p_ExtraAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' p_orgelementid and p_enteredby follow the same rule as the other optional integers: no
        ' value means NULL, while 0 is sent as 0.
        If p_enteredby.HasValue Then
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The bill number travels both ways. The caller's current value is sent in and is later
        ' replaced by the procedure's value, unless that comes back NULL.
        db.AddParameter(dbCommand, "@p_out_billNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_billno)
        ' @error follows the same 4000-character InputOutput pattern as in the voucher lookup, set
        ' after the add for the same reason.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim dataSet As DataSet
        Try
            ' Uses the same configured timeout as the other procedures, and it is set inside the
            ' Try so the Finally still runs if the execution that follows fails.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The RETURN code is copied back only when it is not DBNull, exactly as in the voucher
            ' lookup.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' Worked case: a caller that passes 0 and gets NULL back still sees 0 afterwards,
            ' while a returned 57 overwrites it with 57. The order of these three reads does not
            ' matter, since each reads its own parameter.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_billNo")) Then
                p_out_billno = db.GetParameterValue(dbCommand, "@p_out_billNo")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' The outputs have already been copied into the ByRef arguments by the time the
            ' DataSet is handed back.
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as above: the connection is closed here only when this call was
            ' not given a transaction.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "pr_x_InsertAbnormalBalancesBRanchHoConnSame"

    ''' <summary>
    ''' Default form of the abnormal-balances insert. It forwards to the overload that takes a
    ''' transaction and a connection name, passing Nothing for each.
    ''' </summary>
    Public Shared Function pr_x_InsertAbnormalBalancesBRanchHoConnSame(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_workingdate As Nullable(Of DateTime), p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_InsertAbnormalBalancesBRanchHoConnSame(Nothing, return_value, p_orgelementid, p_workingdate, p_userid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form. Only the transaction slot is filled with Nothing, so the given
    ''' connectionStringName is passed through unchanged.
    ''' </summary>
    Public Shared Function pr_x_InsertAbnormalBalancesBRanchHoConnSame(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_workingdate As Nullable(Of DateTime), p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_InsertAbnormalBalancesBRanchHoConnSame(Nothing, return_value, p_orgelementid, p_workingdate, p_userid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction form. Only the connection name is filled with Nothing, and the caller's
    ''' transaction is handed on as given, so the caller stays responsible for committing it and
    ''' closing its connection.
    ''' </summary>
    Public Shared Function pr_x_InsertAbnormalBalancesBRanchHoConnSame(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_workingdate As Nullable(Of DateTime), p_userid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_InsertAbnormalBalancesBRanchHoConnSame(transaction, return_value, p_orgelementid, p_workingdate, p_userid, [error], debug, Nothing)
    End Function

#End Region

End Class
