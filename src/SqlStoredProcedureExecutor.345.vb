' Calls the stored procedure pr_x_transaction through the Enterprise Library data access block and
' returns whatever result sets it selects as a DataSet. The first two overloads only forward to
' the third, filling in either a Nothing transaction or a Nothing connection-string name. The
' third overload picks the database, adds every procedure parameter, and sends SQL NULL for each
' input the caller leaves empty. It runs the command either on its own connection or inside the
' caller's transaction. It then copies the return value and the five output parameters back into
' the caller's ByRef arguments, and closes the connection afterwards only when it did not receive
' a transaction.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_x_transaction "

    ''' <summary>
    ''' Entry point for callers without a transaction who may name a connection string. Passing
    ''' Nothing as the transaction makes the full overload run the procedure on a connection of its
    ''' own and close that connection when it finishes. Every ByRef argument is passed straight
    ''' through, so return_value, both new transaction numbers, warning and error come back to this
    ''' caller unchanged from what the full overload writes.
    ''' </summary>
    Public Shared Function pr_x_transaction( _
                          ByRef return_value As Nullable(Of System.Int32) _
                         , ByVal p_batchnumber As Nullable(Of System.Int32) _
                         , ByVal p_trno As Nullable(Of System.Int32) _
                         , ByVal p_branchcode As Nullable(Of System.Int32) _
                         , ByVal p_accountheadid As Nullable(Of System.Int32) _
                         , ByVal p_accountnumber As Nullable(Of System.Int32) _
                         , ByVal p_tokennumber As System.String _
                         , ByVal p_trdate As Nullable(Of System.DateTime) _
                         , ByVal p_trtype As Nullable(Of System.Int32) _
                         , ByVal p_mode As Nullable(Of System.Int32) _
                         , ByVal p_description As Nullable(Of System.Int32) _
                         , ByVal p_remarks As System.String _
                         , ByVal p_username As Nullable(Of System.Int32) _
                         , ByVal p_chequenumber As Nullable(Of System.Int32) _
                         , ByVal p_chequedate As Nullable(Of System.DateTime) _
                         , ByVal p_chequepaidto As System.String _
                         , ByVal p_tramount As Nullable(Of System.Decimal) _
                         , ByVal p_source As Nullable(Of System.Int32) _
                         , ByVal p_contratransno As Nullable(Of System.Int32) _
                         , ByVal p_accountheadidtrf As Nullable(Of System.Int32) _
                         , ByVal p_accountnumbertrf As Nullable(Of System.Int32) _
                         , ByVal p_trtypetrf As Nullable(Of System.Int32) _
                         , ByVal p_descriptiontrf As Nullable(Of System.Int32) _
                         , ByVal p_remarkstrf As System.String _
                         , ByVal p_slipnumber As System.String _
                         , ByVal p_iscontraentry As Nullable(Of System.Boolean) _
                         , ByVal p_docontraentry As Nullable(Of System.Boolean) _
                         , ByVal p_dopass As Nullable(Of System.Boolean) _
                         , ByRef p_out_newtransactionno As Nullable(Of System.Int32) _
                         , ByRef p_out_newcontratransactionno As Nullable(Of System.Int32) _
                         , ByVal isnestedcalling As Nullable(Of System.Boolean) _
                         , ByVal p_banklistid As Nullable(Of System.Int32) _
                         , ByVal p_branchlistid As Nullable(Of System.Int32) _
                         , ByVal p_instrumenttypeid As Nullable(Of System.Int32) _
                         , ByVal p_instrumentid As Nullable(Of System.Int32) _
                         , ByVal p_otherreceivableid As Nullable(Of System.Int32) _
                         , ByVal p_otherreceivableidtrf As Nullable(Of System.Int32) _
                         , ByVal p_agentclientid As Nullable(Of System.Int32) _
                         , ByVal p_chequenumbertrf As Nullable(Of System.Int32) _
                         , ByVal p_chequedatetrf As Nullable(Of System.DateTime) _
                         , ByVal p_currencycode As System.String _
                         , ByVal p_conversionfactor As Nullable(Of System.Decimal) _
                         , ByVal p_guid As Nullable(Of System.Guid) _
                         , ByRef warning As System.String _
                         , ByRef [error] As System.String _
                         , ByVal debug As Nullable(Of System.Boolean) _
                         , ByVal connectionStringName As String _
                          ) As DataSet

        ' The call has 48 arguments, with Nothing first, so it resolves to the full overload that
        ' takes both a transaction and a connection-string name. It cannot resolve to the
        ' 47-argument transaction overload.
        return pr_x_transaction(Nothing, return_value, p_batchnumber, p_trno, p_branchcode, p_accountheadid, p_accountnumber, p_tokennumber, p_trdate, p_trtype, p_mode, p_description, p_remarks, p_username, p_chequenumber, p_chequedate, p_chequepaidto, p_tramount, p_source, p_contratransno, p_accountheadidtrf, p_accountnumbertrf, p_trtypetrf, p_descriptiontrf, p_remarkstrf, p_slipnumber, p_iscontraentry, p_docontraentry, p_dopass, p_out_newtransactionno, p_out_newcontratransactionno, isnestedcalling, p_banklistid, p_branchlistid, p_instrumenttypeid, p_instrumentid, p_otherreceivableid, p_otherreceivableidtrf, p_agentclientid, p_chequenumbertrf, p_chequedatetrf, p_currencycode, p_conversionfactor, p_guid, warning, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Entry point for callers that already hold a DbTransaction and want the configured default
    ''' connection string. The command then runs inside that transaction, and this code neither
    ''' commits nor rolls it back.
    ''' </summary>
    Public Shared Function pr_x_transaction( _
                          ByVal transaction As DbTransaction _
                         , ByRef return_value As Nullable(Of System.Int32) _
                         , ByVal p_batchnumber As Nullable(Of System.Int32) _
                         , ByVal p_trno As Nullable(Of System.Int32) _
                         , ByVal p_branchcode As Nullable(Of System.Int32) _
                         , ByVal p_accountheadid As Nullable(Of System.Int32) _
                         , ByVal p_accountnumber As Nullable(Of System.Int32) _
                         , ByVal p_tokennumber As System.String _
                         , ByVal p_trdate As Nullable(Of System.DateTime) _
                         , ByVal p_trtype As Nullable(Of System.Int32) _
                         , ByVal p_mode As Nullable(Of System.Int32) _
                         , ByVal p_description As Nullable(Of System.Int32) _
                         , ByVal p_remarks As System.String _
                         , ByVal p_username As Nullable(Of System.Int32) _
                         , ByVal p_chequenumber As Nullable(Of System.Int32) _
                         , ByVal p_chequedate As Nullable(Of System.DateTime) _
                         , ByVal p_chequepaidto As System.String _
                         , ByVal p_tramount As Nullable(Of System.Decimal) _
                         , ByVal p_source As Nullable(Of System.Int32) _
                         , ByVal p_contratransno As Nullable(Of System.Int32) _
                         , ByVal p_accountheadidtrf As Nullable(Of System.Int32) _
                         , ByVal p_accountnumbertrf As Nullable(Of System.Int32) _
                         , ByVal p_trtypetrf As Nullable(Of System.Int32) _
                         , ByVal p_descriptiontrf As Nullable(Of System.Int32) _
                         , ByVal p_remarkstrf As System.String _
                         , ByVal p_slipnumber As System.String _
                         , ByVal p_iscontraentry As Nullable(Of System.Boolean) _
                         , ByVal p_docontraentry As Nullable(Of System.Boolean) _
                         , ByVal p_dopass As Nullable(Of System.Boolean) _
                         , ByRef p_out_newtransactionno As Nullable(Of System.Int32) _
                         , ByRef p_out_newcontratransactionno As Nullable(Of System.Int32) _
                         , ByVal isnestedcalling As Nullable(Of System.Boolean) _
                         , ByVal p_banklistid As Nullable(Of System.Int32) _
                         , ByVal p_branchlistid As Nullable(Of System.Int32) _
                         , ByVal p_instrumenttypeid As Nullable(Of System.Int32) _
                         , ByVal p_instrumentid As Nullable(Of System.Int32) _
                         , ByVal p_otherreceivableid As Nullable(Of System.Int32) _
                         , ByVal p_otherreceivableidtrf As Nullable(Of System.Int32) _
                         , ByVal p_agentclientid As Nullable(Of System.Int32) _
                         , ByVal p_chequenumbertrf As Nullable(Of System.Int32) _
                         , ByVal p_chequedatetrf As Nullable(Of System.DateTime) _
                         , ByVal p_currencycode As System.String _
                         , ByVal p_conversionfactor As Nullable(Of System.Decimal) _
                         , ByVal p_guid As Nullable(Of System.Guid) _
                         , ByRef warning As System.String _
                         , ByRef [error] As System.String _
                         , ByVal debug As Nullable(Of System.Boolean) _
                          ) As DataSet

        ' Passes Nothing as the last argument, which is connectionStringName, so the full overload
        ' falls back to ConfigManager.ConnectionStringName to build the Database object. The
        ' command itself executes on the connection that belongs to the supplied transaction.
        return pr_x_transaction(transaction, return_value, p_batchnumber, p_trno, p_branchcode, p_accountheadid, p_accountnumber, p_tokennumber, p_trdate, p_trtype, p_mode, p_description, p_remarks, p_username, p_chequenumber, p_chequedate, p_chequepaidto, p_tramount, p_source, p_contratransno, p_accountheadidtrf, p_accountnumbertrf, p_trtypetrf, p_descriptiontrf, p_remarkstrf, p_slipnumber, p_iscontraentry, p_docontraentry, p_dopass, p_out_newtransactionno, p_out_newcontratransactionno, isnestedcalling, p_banklistid, p_branchlistid, p_instrumenttypeid, p_instrumentid, p_otherreceivableid, p_otherreceivableidtrf, p_agentclientid, p_chequenumbertrf, p_chequedatetrf, p_currencycode, p_conversionfactor, p_guid, warning, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Does the actual work. Nullable inputs with no value and String inputs that are Nothing
    ''' become SQL NULL. The ByRef outputs are written only after a successful execution, and only
    ''' for parameters the procedure returns as non-NULL. If the call throws, every ByRef argument
    ''' keeps the value the caller passed in.
    ''' </summary>
    Public Shared Function pr_x_transaction( _
                          ByVal transaction As DbTransaction _
                         , ByRef return_value As Nullable(Of System.Int32) _
                         , ByVal p_batchnumber As Nullable(Of System.Int32) _
                         , ByVal p_trno As Nullable(Of System.Int32) _
                         , ByVal p_branchcode As Nullable(Of System.Int32) _
                         , ByVal p_accountheadid As Nullable(Of System.Int32) _
                         , ByVal p_accountnumber As Nullable(Of System.Int32) _
                         , ByVal p_tokennumber As System.String _
                         , ByVal p_trdate As Nullable(Of System.DateTime) _
                         , ByVal p_trtype As Nullable(Of System.Int32) _
                         , ByVal p_mode As Nullable(Of System.Int32) _
                         , ByVal p_description As Nullable(Of System.Int32) _
                         , ByVal p_remarks As System.String _
                         , ByVal p_username As Nullable(Of System.Int32) _
                         , ByVal p_chequenumber As Nullable(Of System.Int32) _
                         , ByVal p_chequedate As Nullable(Of System.DateTime) _
                         , ByVal p_chequepaidto As System.String _
                         , ByVal p_tramount As Nullable(Of System.Decimal) _
                         , ByVal p_source As Nullable(Of System.Int32) _
                         , ByVal p_contratransno As Nullable(Of System.Int32) _
                         , ByVal p_accountheadidtrf As Nullable(Of System.Int32) _
                         , ByVal p_accountnumbertrf As Nullable(Of System.Int32) _
                         , ByVal p_trtypetrf As Nullable(Of System.Int32) _
                         , ByVal p_descriptiontrf As Nullable(Of System.Int32) _
                         , ByVal p_remarkstrf As System.String _
                         , ByVal p_slipnumber As System.String _
                         , ByVal p_iscontraentry As Nullable(Of System.Boolean) _
                         , ByVal p_docontraentry As Nullable(Of System.Boolean) _
                         , ByVal p_dopass As Nullable(Of System.Boolean) _
                         , ByRef p_out_newtransactionno As Nullable(Of System.Int32) _
                         , ByRef p_out_newcontratransactionno As Nullable(Of System.Int32) _
                         , ByVal isnestedcalling As Nullable(Of System.Boolean) _
                         , ByVal p_banklistid As Nullable(Of System.Int32) _
                         , ByVal p_branchlistid As Nullable(Of System.Int32) _
                         , ByVal p_instrumenttypeid As Nullable(Of System.Int32) _
                         , ByVal p_instrumentid As Nullable(Of System.Int32) _
                         , ByVal p_otherreceivableid As Nullable(Of System.Int32) _
                         , ByVal p_otherreceivableidtrf As Nullable(Of System.Int32) _
                         , ByVal p_agentclientid As Nullable(Of System.Int32) _
                         , ByVal p_chequenumbertrf As Nullable(Of System.Int32) _
                         , ByVal p_chequedatetrf As Nullable(Of System.DateTime) _
                         , ByVal p_currencycode As System.String _
                         , ByVal p_conversionfactor As Nullable(Of System.Decimal) _
                         , ByVal p_guid As Nullable(Of System.Guid) _
                         , ByRef warning As System.String _
                         , ByRef [error] As System.String _
                         , ByVal debug As Nullable(Of System.Boolean) _
                         , ByVal connectionStringName As String _
                          ) As DataSet

        ' Created on every call. No Database or DbCommand is cached between calls, so concurrent
        ' calls share no state here.
        Dim db As Database

        ' An empty string and Nothing both select the configured default. A caller cannot pick a
        ' connection string whose name is the empty string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is built as a stored-procedure call by name. At this point it has no
        ' connection; one is attached only when ExecuteDataSet runs below.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_transaction")

        ' The ReturnValue direction means the value passed in here is never sent to the server.
        ' The integer the procedure returns is read back after execution and written into
        ' return_value only when it is not DBNull.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' This HasValue/DBNull pattern repeats for every Nullable input below. Each parameter is
        ' always added, so the procedure always receives it: with the value when present,
        ' otherwise as an explicit NULL. For example, a p_batchnumber of Nothing reaches the
        ' procedure as @p_batchNumber = NULL rather than being left out.
        If p_batchnumber.HasValue Then
            db.AddParameter(cmd, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchnumber)
        Else
            db.AddParameter(cmd, "@p_batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_trno.HasValue Then
            db.AddParameter(cmd, "@p_trNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trno)
        Else
            db.AddParameter(cmd, "@p_trNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_branchcode.HasValue Then
            db.AddParameter(cmd, "@p_branchCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchcode)
        Else
            db.AddParameter(cmd, "@p_branchCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountnumber.HasValue Then
            db.AddParameter(cmd, "@p_accountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(cmd, "@p_accountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' String inputs are tested with Is Nothing instead of HasValue. Only Nothing becomes NULL;
        ' an empty string "" is sent as an empty AnsiString, not as NULL.
        If Not p_tokennumber Is Nothing Then
            db.AddParameter(cmd, "@p_tokenNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokennumber)
        Else
            db.AddParameter(cmd, "@p_tokenNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The AddParameter overload used here has no size argument, so the size is set afterwards
        ' by looking the parameter up by name. The name in this lookup must match the one in the
        ' AddParameter call above it exactly. The same add-then-size step recurs for every string
        ' parameter below.
        cmd.Parameters("@p_tokenNumber").Size = 12

        If p_trdate.HasValue Then
            db.AddParameter(cmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
        Else
            db.AddParameter(cmd, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_trtype.HasValue Then
            db.AddParameter(cmd, "@p_trType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trtype)
        Else
            db.AddParameter(cmd, "@p_trType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_mode.HasValue Then
            db.AddParameter(cmd, "@p_mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
        Else
            db.AddParameter(cmd, "@p_mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_description.HasValue Then
            db.AddParameter(cmd, "@p_description", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_description)
        Else
            db.AddParameter(cmd, "@p_description", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_remarks Is Nothing Then
            db.AddParameter(cmd, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(cmd, "@p_remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Remarks may be up to 1000 characters, far longer than the 12 allowed for the token and
        ' slip numbers.
        cmd.Parameters("@p_remarks").Size = 1000

        If p_username.HasValue Then
            db.AddParameter(cmd, "@p_userName", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_username)
        Else
            db.AddParameter(cmd, "@p_userName", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_chequenumber.HasValue Then
            db.AddParameter(cmd, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(cmd, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_chequedate.HasValue Then
            db.AddParameter(cmd, "@p_chequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_chequedate)
        Else
            db.AddParameter(cmd, "@p_chequeDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_chequepaidto Is Nothing Then
            db.AddParameter(cmd, "@p_chequePaidTo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_chequepaidto)
        Else
            db.AddParameter(cmd, "@p_chequePaidTo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Caps the payee text at 50 characters.
        cmd.Parameters("@p_chequePaidTo").Size = 50

        If p_tramount.HasValue Then
            ' The amount is declared as Currency, while the conversion factor further down is a
            ' plain Decimal with its own scale. Changing either DbType changes how the server
            ' receives the value.
            db.AddParameter(cmd, "@p_trAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_tramount)
        Else
            db.AddParameter(cmd, "@p_trAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_source.HasValue Then
            db.AddParameter(cmd, "@p_Source", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(cmd, "@p_Source", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_contratransno.HasValue Then
            db.AddParameter(cmd, "@p_contraTransNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_contratransno)
        Else
            db.AddParameter(cmd, "@p_contraTransNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadidtrf.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadidtrf)
        Else
            db.AddParameter(cmd, "@p_accountHeadIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountnumbertrf.HasValue Then
            db.AddParameter(cmd, "@p_accountNumberTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumbertrf)
        Else
            db.AddParameter(cmd, "@p_accountNumberTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_trtypetrf.HasValue Then
            db.AddParameter(cmd, "@p_trTypeTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trtypetrf)
        Else
            db.AddParameter(cmd, "@p_trTypeTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_descriptiontrf.HasValue Then
            db.AddParameter(cmd, "@p_descriptionTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_descriptiontrf)
        Else
            db.AddParameter(cmd, "@p_descriptionTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_remarkstrf Is Nothing Then
            db.AddParameter(cmd, "@p_remarksTrf", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarkstrf)
        Else
            db.AddParameter(cmd, "@p_remarksTrf", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The transfer remarks get the same 1000-character limit as the main remarks.
        cmd.Parameters("@p_remarksTrf").Size = 1000

        If Not p_slipnumber Is Nothing Then
            db.AddParameter(cmd, "@p_slipNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_slipnumber)
        Else
            db.AddParameter(cmd, "@p_slipNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The slip number has the same 12-character limit as the token number.
        cmd.Parameters("@p_slipNumber").Size = 12

        ' Boolean flags follow the same rule as the other inputs: a Nullable with no value is sent
        ' as NULL, not as False.
        If p_iscontraentry.HasValue Then
            db.AddParameter(cmd, "@p_isContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_iscontraentry)
        Else
            db.AddParameter(cmd, "@p_isContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_docontraentry.HasValue Then
            db.AddParameter(cmd, "@p_doContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_docontraentry)
        Else
            db.AddParameter(cmd, "@p_doContraEntry", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_dopass.HasValue Then
            db.AddParameter(cmd, "@p_doPass", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_dopass)
        Else
            db.AddParameter(cmd, "@p_doPass", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Unlike the inputs above, the InputOutput parameters get no DBNull substitution; the
        ' caller's current value is sent as it is. The procedure's result is copied back after
        ' execution. If the procedure leaves it NULL, the caller's variable keeps its original
        ' value, so a caller passing Nothing gets Nothing back.
        db.AddParameter(cmd, "@p_out_newTransactionNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_newtransactionno)

        ' Same rule for the second new number: it is overwritten only when the procedure returns a
        ' non-NULL value for @p_out_newContraTransactionNo.
        db.AddParameter(cmd, "@p_out_newContraTransactionNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_newcontratransactionno)

        ' Sent as NULL when the caller gives no value, in the same way as the other Boolean flags.
        If isnestedcalling.HasValue Then
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The bank list, branch list, instrument and receivable identifiers all follow the same
        ' HasValue/DBNull pattern as the inputs above.
        If p_banklistid.HasValue Then
            db.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
        Else
            db.AddParameter(cmd, "@p_BankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_branchlistid.HasValue Then
            db.AddParameter(cmd, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchlistid)
        Else
            db.AddParameter(cmd, "@p_BranchListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_instrumenttypeid.HasValue Then
            db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)
        Else
            db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_instrumentid.HasValue Then
            db.AddParameter(cmd, "@p_InstrumentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentid)
        Else
            db.AddParameter(cmd, "@p_InstrumentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_otherreceivableid.HasValue Then
            db.AddParameter(cmd, "@p_OtherReceivableId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_otherreceivableid)
        Else
            db.AddParameter(cmd, "@p_OtherReceivableId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_otherreceivableidtrf.HasValue Then
            db.AddParameter(cmd, "@p_OtherReceivableIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_otherreceivableidtrf)
        Else
            db.AddParameter(cmd, "@p_OtherReceivableIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_agentclientid.HasValue Then
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(cmd, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The transfer-side cheque number and date mirror @p_chequeNumber and @p_chequeDate, with
        ' the same NULL handling.
        If p_chequenumbertrf.HasValue Then
            db.AddParameter(cmd, "@p_chequeNumberTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumbertrf)
        Else
            db.AddParameter(cmd, "@p_chequeNumberTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_chequedatetrf.HasValue Then
            db.AddParameter(cmd, "@p_chequeDateTrf", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_chequedatetrf)
        Else
            db.AddParameter(cmd, "@p_chequeDateTrf", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If Not p_currencycode Is Nothing Then
            db.AddParameter(cmd, "@p_currencyCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_currencycode)
        Else
            db.AddParameter(cmd, "@p_currencyCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Caps the currency code at 10 characters.
        cmd.Parameters("@p_currencyCode").Size = 10

        If p_conversionfactor.HasValue Then
            db.AddParameter(cmd, "@p_conversionFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_conversionfactor)
        Else
            db.AddParameter(cmd, "@p_conversionFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Sets the Scale through the IDbDataParameter interface, which declares 10 digits after
        ' the decimal point for the conversion factor. Precision is not set here and stays at the
        ' provider's default.
        CType(cmd.Parameters("@p_conversionFactor"), IDbDataParameter).Scale = 10

        If p_guid.HasValue Then
            db.AddParameter(cmd, "@p_guid", DbType.Guid, ParameterDirection.Input, "", DataRowVersion.Current, p_guid)
        Else
            db.AddParameter(cmd, "@p_guid", DbType.Guid, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Warning and error are InputOutput strings. Their size sets how much text the procedure
        ' can hand back, so a longer message would not fit: 1000 characters for the warning and,
        ' below, 4000 for the error. Whatever the caller passes in is also sent as the input
        ' value.
        db.AddParameter(cmd, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
        cmd.Parameters("@warning").Size = 1000

        ' The error text comes back through this parameter rather than as an exception. A caller
        ' must check [error] after a call that did not throw.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        ' Sent as NULL when no debug flag is supplied, the same as every other Nullable input.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try

            ' The timeout from ConfigManager applies to both execution paths below, whether or not
            ' a transaction is supplied.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As System.Data.DataSet
            ' Without a transaction, the data block opens a connection to run the command. With a
            ' transaction, the command runs on that transaction's connection, and commit or
            ' rollback stays with the caller.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If


            ' Output values exist only after execution, so this read must come after
            ' ExecuteDataSet. Each value arrives as Object and is assigned directly to the
            ' Nullable or String variable, a conversion that compiles only with Option Strict Off.
            ' The DBNull check keeps a NULL result from overwriting the caller's value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_newTransactionNo")) Then p_out_newtransactionno = db.GetParameterValue(cmd, "@p_out_newTransactionNo")

            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_newContraTransactionNo")) Then p_out_newcontratransactionno = db.GetParameterValue(cmd, "@p_out_newContraTransactionNo")

            ' Warning and error are copied back the same way. A NULL from the procedure leaves the
            ' caller's original string, even Nothing, unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@warning")) Then warning = db.GetParameterValue(cmd, "@warning")

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then [error] = db.GetParameterValue(cmd, "@error")

            ' The DataSet holds one DataTable for each result set the procedure selects. It has no
            ' tables if the procedure selects nothing.
            Return returnDataSet

        Catch ex As Exception

            ' Any exception from execution or from reading outputs reaches the caller after the
            ' Finally block runs. ByRef outputs not yet copied keep the values the caller passed
            ' in.
            Throw ex

        Finally

            ' Only a connection this method obtained for itself is closed. With a transaction, the
            ' connection belongs to the caller and must stay open for later commands and for
            ' commit or rollback. The null check covers a failure that happens before any
            ' connection was attached to the command.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If

        End Try

    End Function
#End Region

End Class
