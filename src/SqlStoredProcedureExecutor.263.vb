' Wraps three stored procedures, pr_x_billCollectionReturnPass, pr_x_billCollectionSave and
' pr_x_calcIntForFdPreMature, in shared functions that call them through the Enterprise Library
' Database abstraction and return their result sets as a DataSet. Each procedure has thin
' overloads that fill in a missing transaction or connection string name with Nothing and forward
' to a fuller overload. For the return-pass and save procedures, the fullest overload picks a
' Database from the given connection string name or the configured default. It then adds one
' parameter per argument, using DBNull for absent values, runs inside the caller's transaction
' when one is given, and copies output and return values back into the ByRef arguments. Those
' overloads close the connection afterwards only when no transaction was passed, so a
' transactional connection stays with its caller.
Imports System.Data.Common
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary
Imports EDS.DBConnection
Imports EDS.DBAccessComponent
Imports EDS.BusinessEntities
Imports AdDataAccessComponent

Partial Public Class SqlStoredProcedureExecutor


''' <summary>
''' Entry point with no transaction. It forwards Nothing as the transaction, so the full overload
''' runs the procedure on a connection of its own and closes it afterwards.
''' </summary>
Public Shared Function pr_x_billCollectionReturnPass(ByRef return_value as  Nullable(Of Integer), _
        p_billcollectionid as  Nullable(Of Integer), _
        p_enteredby as  Nullable(Of Integer), _
        ByRef [error] as  String, _
        debug as  Nullable(Of Boolean), _
        ByVal connectionStringName as String _
        ) As System.Data.DataSet
	Return pr_x_billCollectionReturnPass(Nothing, return_value, _
        p_billcollectionid, _
        p_enteredby, _
        [error], _
        debug, _
        connectionStringName)
End Function

''' <summary>
''' Runs the procedure inside the caller's transaction and forwards Nothing as the connection string
''' name, so the Database is created from ConfigManager.ConnectionStringName. The transaction is
''' never committed or rolled back here; that stays with the caller.
''' </summary>
Public Shared Function pr_x_billCollectionReturnPass(ByVal transaction as DbTransaction, _
            ByRef return_value as  Nullable(Of Integer), _
            p_billcollectionid as  Nullable(Of Integer), _
            p_enteredby as  Nullable(Of Integer), _
            ByRef [error] as  String, _
            debug as  Nullable(Of Boolean) _
        ) As System.Data.DataSet
	Return pr_x_billCollectionReturnPass(transaction, return_value, _
        p_billcollectionid, _
        p_enteredby, _
        [error], _
        debug, _
        Nothing)
End Function

''' <summary>
''' Does the work for the return-pass procedure. return_value and [error] are ByRef so the caller
''' receives the procedure's return code and error text. Either one keeps its incoming value when
''' the database reports DBNull for it.
''' </summary>
Public Shared Function pr_x_billCollectionReturnPass(ByVal transaction as DbTransaction, _
            ByRef return_value as  Nullable(Of Integer), _
            p_billcollectionid as  Nullable(Of Integer), _
            p_enteredby as  Nullable(Of Integer), _
            ByRef [error] as  String, _
            debug as  Nullable(Of Boolean), _
			ByVal connectionStringName As String _
        ) As System.Data.DataSet
			
    Dim db As Database
    ' Nothing and an empty string are treated alike: both fall back to
    ' ConfigManager.ConnectionStringName, so passing "" selects the configured default connection
    ' rather than failing.
    If (String.IsNullOrEmpty(connectionStringName)) Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    ' The parameter names added below must match the procedure's own parameter names, since each
    ' value is attached to the command under that name.
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_billCollectionReturnPass")
      ' A ReturnValue parameter only receives the procedure's integer return code on the way back.
      ' Whatever return_value holds on entry is not sent to the server.
      db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Each Nullable input follows this pattern: with a value it is sent as is, otherwise
    ' DBNull.Value is sent so the procedure sees SQL NULL. For example, p_billcollectionid = 42
    ' sends 42, while Nothing sends NULL.
    If p_billcollectionid.HasValue Then
        db.AddParameter(cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
    Else
        db.AddParameter(cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_enteredby.HasValue Then
        db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
        db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
        ' @error is both sent and read back. Unlike the optional inputs, it is passed as given,
        ' with no DBNull substitution when [error] is Nothing.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A string parameter that flows back from the server needs an explicit size. 4000 bounds
        ' the error text sent in or returned, and longer text is cut to that length.
        cmd.Parameters("@error").Size = 4000
    ' Nothing sends NULL rather than False, so the procedure, not this code, decides what an unset
    ' debug flag means.
    If debug.HasValue Then
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
        ' The timeout comes from ConfigManager rather than the provider default. It is set inside
        ' the Try so that a failure here still reaches the Finally block.
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        Dim dataSetReturnValue As System.Data.DataSet
        ' Without a transaction, the Database opens and manages its own connection. With one, the
        ' command runs on the transaction's connection, so its work commits or rolls back together
        ' with the caller's other statements.
        If transaction Is Nothing Then
            dataSetReturnValue = db.ExecuteDataSet(cmd)
        Else
            dataSetReturnValue = db.ExecuteDataSet(cmd, transaction)
        End If
        ' Output values are read only after ExecuteDataSet has consumed the result sets. A DBNull
        ' result leaves the caller's variable as it was rather than clearing it, and the Object
        ' value is converted implicitly to the ByRef type.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = db.GetParameterValue(cmd, "@error")
        End If
        Return dataSetReturnValue
    Catch e As Exception
        ' Any failure during execution or while reading parameters reaches the caller. The Finally
        ' block runs first, so a non-transactional connection is not left open.
        Throw e
    Finally
        ' A caller-supplied transaction owns its connection, so that connection is not closed
        ' here. Closing it would end the transaction before the caller could commit.
        If transaction Is Nothing Then
            ' Each link is checked in turn because the command may carry no connection, or the
            ' connection may already be closed after ExecuteDataSet. Close is called only on an
            ' open connection.
            If (Not cmd Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End If
    End Try
End Function

''' <summary>
''' Saves a bill collection with no transaction and the default connection string name. Any Nullable
''' or string input may be Nothing and is then sent as SQL NULL by the fullest overload.
''' </summary>
Public Shared Function pr_x_billCollectionSave(ByRef return_value as  Nullable(Of Integer), _
        p_billcollectionid as  Nullable(Of Integer), _
        p_dateofreceipt as  Nullable(Of DateTime), _
        p_instrumenttypeid as  Nullable(Of Integer), _
        p_instrumentdate as  Nullable(Of DateTime), _
        p_instrumentno as  String, _
        p_accountid as  Nullable(Of Integer), _
        p_senton as  Nullable(Of DateTime), _
        p_drawnbank as  String, _
        p_collectingbank as  String, _
        p_place as  String, _
        p_amount as  Nullable(Of Decimal), _
        p_postage as  Nullable(Of Decimal), _
        p_ourcommission as  Nullable(Of Decimal), _
        p_servicecharges as  Nullable(Of Decimal), _
        p_othercharges as  Nullable(Of Decimal), _
        p_isrealised as  Nullable(Of Boolean), _
        p_realisationdate as  Nullable(Of DateTime), _
        p_isreturned as  Nullable(Of Boolean), _
        p_returndate as  Nullable(Of DateTime), _
        p_returncode as  Nullable(Of Integer), _
        p_passflag as  Nullable(Of Boolean), _
        p_ibcobcflag as  Nullable(Of Boolean), _
        p_debitaccountid as  Nullable(Of Integer), _
        p_remarks as  String, _
        p_orgelementid as  Nullable(Of Integer), _
        p_enteredby as  Nullable(Of Integer), _
        ByRef p_out_billno as  Nullable(Of Integer), _
        ByRef [error] as  String, _
        debug as  Nullable(Of Boolean) _
        ) As System.Data.DataSet
	Return pr_x_billCollectionSave(Nothing, return_value, _
        p_billcollectionid, _
        p_dateofreceipt, _
        p_instrumenttypeid, _
        p_instrumentdate, _
        p_instrumentno, _
        p_accountid, _
        p_senton, _
        p_drawnbank, _
        p_collectingbank, _
        p_place, _
        p_amount, _
        p_postage, _
        p_ourcommission, _
        p_servicecharges, _
        p_othercharges, _
        p_isrealised, _
        p_realisationdate, _
        p_isreturned, _
        p_returndate, _
        p_returncode, _
        p_passflag, _
        p_ibcobcflag, _
        p_debitaccountid, _
        p_remarks, _
        p_orgelementid, _
        p_enteredby, _
        p_out_billno, _
        [error], _
        debug, _
        Nothing)
End Function

''' <summary>
''' Same as the previous overload, but with an explicit connection string name. Nothing or an empty
''' string still falls back to the configured default.
''' </summary>
Public Shared Function pr_x_billCollectionSave(ByRef return_value as  Nullable(Of Integer), _
        p_billcollectionid as  Nullable(Of Integer), _
        p_dateofreceipt as  Nullable(Of DateTime), _
        p_instrumenttypeid as  Nullable(Of Integer), _
        p_instrumentdate as  Nullable(Of DateTime), _
        p_instrumentno as  String, _
        p_accountid as  Nullable(Of Integer), _
        p_senton as  Nullable(Of DateTime), _
        p_drawnbank as  String, _
        p_collectingbank as  String, _
        p_place as  String, _
        p_amount as  Nullable(Of Decimal), _
        p_postage as  Nullable(Of Decimal), _
        p_ourcommission as  Nullable(Of Decimal), _
        p_servicecharges as  Nullable(Of Decimal), _
        p_othercharges as  Nullable(Of Decimal), _
        p_isrealised as  Nullable(Of Boolean), _
        p_realisationdate as  Nullable(Of DateTime), _
        p_isreturned as  Nullable(Of Boolean), _
        p_returndate as  Nullable(Of DateTime), _
        p_returncode as  Nullable(Of Integer), _
        p_passflag as  Nullable(Of Boolean), _
        p_ibcobcflag as  Nullable(Of Boolean), _
        p_debitaccountid as  Nullable(Of Integer), _
        p_remarks as  String, _
        p_orgelementid as  Nullable(Of Integer), _
        p_enteredby as  Nullable(Of Integer), _
        ByRef p_out_billno as  Nullable(Of Integer), _
        ByRef [error] as  String, _
        debug as  Nullable(Of Boolean), _
        ByVal connectionStringName as String _
        ) As System.Data.DataSet
	Return pr_x_billCollectionSave(Nothing, return_value, _
        p_billcollectionid, _
        p_dateofreceipt, _
        p_instrumenttypeid, _
        p_instrumentdate, _
        p_instrumentno, _
        p_accountid, _
        p_senton, _
        p_drawnbank, _
        p_collectingbank, _
        p_place, _
        p_amount, _
        p_postage, _
        p_ourcommission, _
        p_servicecharges, _
        p_othercharges, _
        p_isrealised, _
        p_realisationdate, _
        p_isreturned, _
        p_returndate, _
        p_returncode, _
        p_passflag, _
        p_ibcobcflag, _
        p_debitaccountid, _
        p_remarks, _
        p_orgelementid, _
        p_enteredby, _
        p_out_billno, _
        [error], _
        debug, _
        connectionStringName)
End Function

''' <summary>
''' Transactional form that uses the configured default connection string name. The command runs on
''' the transaction's connection and leaves it open for the caller.
''' </summary>
Public Shared Function pr_x_billCollectionSave(ByVal transaction as DbTransaction, _
            ByRef return_value as  Nullable(Of Integer), _
            p_billcollectionid as  Nullable(Of Integer), _
            p_dateofreceipt as  Nullable(Of DateTime), _
            p_instrumenttypeid as  Nullable(Of Integer), _
            p_instrumentdate as  Nullable(Of DateTime), _
            p_instrumentno as  String, _
            p_accountid as  Nullable(Of Integer), _
            p_senton as  Nullable(Of DateTime), _
            p_drawnbank as  String, _
            p_collectingbank as  String, _
            p_place as  String, _
            p_amount as  Nullable(Of Decimal), _
            p_postage as  Nullable(Of Decimal), _
            p_ourcommission as  Nullable(Of Decimal), _
            p_servicecharges as  Nullable(Of Decimal), _
            p_othercharges as  Nullable(Of Decimal), _
            p_isrealised as  Nullable(Of Boolean), _
            p_realisationdate as  Nullable(Of DateTime), _
            p_isreturned as  Nullable(Of Boolean), _
            p_returndate as  Nullable(Of DateTime), _
            p_returncode as  Nullable(Of Integer), _
            p_passflag as  Nullable(Of Boolean), _
            p_ibcobcflag as  Nullable(Of Boolean), _
            p_debitaccountid as  Nullable(Of Integer), _
            p_remarks as  String, _
            p_orgelementid as  Nullable(Of Integer), _
            p_enteredby as  Nullable(Of Integer), _
            ByRef p_out_billno as  Nullable(Of Integer), _
            ByRef [error] as  String, _
            debug as  Nullable(Of Boolean) _
        ) As System.Data.DataSet
	Return pr_x_billCollectionSave(transaction, return_value, _
        p_billcollectionid, _
        p_dateofreceipt, _
        p_instrumenttypeid, _
        p_instrumentdate, _
        p_instrumentno, _
        p_accountid, _
        p_senton, _
        p_drawnbank, _
        p_collectingbank, _
        p_place, _
        p_amount, _
        p_postage, _
        p_ourcommission, _
        p_servicecharges, _
        p_othercharges, _
        p_isrealised, _
        p_realisationdate, _
        p_isreturned, _
        p_returndate, _
        p_returncode, _
        p_passflag, _
        p_ibcobcflag, _
        p_debitaccountid, _
        p_remarks, _
        p_orgelementid, _
        p_enteredby, _
        p_out_billno, _
        [error], _
        debug, _
        Nothing)
End Function

''' <summary>
''' Builds and runs the save procedure with 27 input-only values including debug, plus p_out_billno
''' and [error], which travel both ways, and the return code. The three ByRef results are updated
''' only when the server returns a non-DBNull value for them.
''' </summary>
Public Shared Function pr_x_billCollectionSave(ByVal transaction as DbTransaction, _
            ByRef return_value as  Nullable(Of Integer), _
            p_billcollectionid as  Nullable(Of Integer), _
            p_dateofreceipt as  Nullable(Of DateTime), _
            p_instrumenttypeid as  Nullable(Of Integer), _
            p_instrumentdate as  Nullable(Of DateTime), _
            p_instrumentno as  String, _
            p_accountid as  Nullable(Of Integer), _
            p_senton as  Nullable(Of DateTime), _
            p_drawnbank as  String, _
            p_collectingbank as  String, _
            p_place as  String, _
            p_amount as  Nullable(Of Decimal), _
            p_postage as  Nullable(Of Decimal), _
            p_ourcommission as  Nullable(Of Decimal), _
            p_servicecharges as  Nullable(Of Decimal), _
            p_othercharges as  Nullable(Of Decimal), _
            p_isrealised as  Nullable(Of Boolean), _
            p_realisationdate as  Nullable(Of DateTime), _
            p_isreturned as  Nullable(Of Boolean), _
            p_returndate as  Nullable(Of DateTime), _
            p_returncode as  Nullable(Of Integer), _
            p_passflag as  Nullable(Of Boolean), _
            p_ibcobcflag as  Nullable(Of Boolean), _
            p_debitaccountid as  Nullable(Of Integer), _
            p_remarks as  String, _
            p_orgelementid as  Nullable(Of Integer), _
            p_enteredby as  Nullable(Of Integer), _
            ByRef p_out_billno as  Nullable(Of Integer), _
            ByRef [error] as  String, _
            debug as  Nullable(Of Boolean), _
			ByVal connectionStringName As String _
        ) As System.Data.DataSet
			
    Dim db As Database
    ' Same fallback as in the return-pass overload: Nothing or "" selects
    ' ConfigManager.ConnectionStringName.
    If (String.IsNullOrEmpty(connectionStringName)) Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    ' The parameters below are added one per procedure argument, each under the name the procedure
    ' expects.
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_billCollectionSave")
      ' As in the return-pass call, only the return code comes back through this slot. The
      ' incoming return_value is ignored by the server.
      db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_billcollectionid.HasValue Then
        db.AddParameter(cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_billcollectionid)
    Else
        db.AddParameter(cmd, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Dates are sent as DbType.DateTime, so the date and the time of day of each value are passed.
    ' Nothing becomes NULL.
    If p_dateofreceipt.HasValue Then
        db.AddParameter(cmd, "@p_DateOfReceipt", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateofreceipt)
    Else
        db.AddParameter(cmd, "@p_DateOfReceipt", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_instrumenttypeid.HasValue Then
        db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)
    Else
        db.AddParameter(cmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_instrumentdate.HasValue Then
        db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)
    Else
        db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Strings are tested only for Nothing, not for emptiness. p_instrumentno = "" reaches the
    ' procedure as an empty string, while Nothing reaches it as NULL.
    If Not (p_instrumentno Is Nothing) Then
        db.AddParameter(cmd, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentno)
    Else
        db.AddParameter(cmd, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
      ' The size is set after either branch has added the parameter, so it applies to both the
      ' value and the NULL case. An input longer than 50 characters is cut when sent; a
      ' 60-character instrument number would lose its last 10.
      cmd.Parameters("@p_InstrumentNo").Size = 50
    If p_accountid.HasValue Then
        db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
        db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_senton.HasValue Then
        db.AddParameter(cmd, "@p_SentOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_senton)
    Else
        db.AddParameter(cmd, "@p_SentOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not (p_drawnbank Is Nothing) Then
        db.AddParameter(cmd, "@p_DrawnBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_drawnbank)
    Else
        db.AddParameter(cmd, "@p_DrawnBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
      ' The drawn-bank and collecting-bank names share a 100-character limit, twice that of the
      ' instrument number and the place.
      cmd.Parameters("@p_DrawnBank").Size = 100
    If Not (p_collectingbank Is Nothing) Then
        db.AddParameter(cmd, "@p_CollectingBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_collectingbank)
    Else
        db.AddParameter(cmd, "@p_CollectingBank", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
      cmd.Parameters("@p_CollectingBank").Size = 100
    If Not (p_place Is Nothing) Then
        db.AddParameter(cmd, "@p_Place", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_place)
    Else
        db.AddParameter(cmd, "@p_Place", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
      cmd.Parameters("@p_Place").Size = 50
    ' The five money inputs that follow, starting with this one, are Nullable(Of Decimal) values
    ' sent as DbType.Currency. Nothing becomes NULL, not zero, so an absent postage is not the
    ' same as a postage of 0.
    If p_amount.HasValue Then
        db.AddParameter(cmd, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_amount)
    Else
        db.AddParameter(cmd, "@p_Amount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_postage.HasValue Then
        db.AddParameter(cmd, "@p_Postage", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_postage)
    Else
        db.AddParameter(cmd, "@p_Postage", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_ourcommission.HasValue Then
        db.AddParameter(cmd, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ourcommission)
    Else
        db.AddParameter(cmd, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_servicecharges.HasValue Then
        db.AddParameter(cmd, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_servicecharges)
    Else
        db.AddParameter(cmd, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_othercharges.HasValue Then
        db.AddParameter(cmd, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_othercharges)
    Else
        db.AddParameter(cmd, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Flags are three-valued on this side: True, False, or Nothing sent as NULL. This lets the
    ' procedure tell an unset flag apart from False.
    If p_isrealised.HasValue Then
        db.AddParameter(cmd, "@p_IsRealised", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isrealised)
    Else
        db.AddParameter(cmd, "@p_IsRealised", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_realisationdate.HasValue Then
        db.AddParameter(cmd, "@p_RealisationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_realisationdate)
    Else
        db.AddParameter(cmd, "@p_RealisationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_isreturned.HasValue Then
        db.AddParameter(cmd, "@p_IsReturned", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isreturned)
    Else
        db.AddParameter(cmd, "@p_IsReturned", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_returndate.HasValue Then
        db.AddParameter(cmd, "@p_ReturnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_returndate)
    Else
        db.AddParameter(cmd, "@p_ReturnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' p_returncode is an ordinary input value, separate from the @RETURN_VALUE slot that carries
    ' the procedure's own return code.
    If p_returncode.HasValue Then
        db.AddParameter(cmd, "@p_ReturnCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_returncode)
    Else
        db.AddParameter(cmd, "@p_ReturnCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_passflag.HasValue Then
        db.AddParameter(cmd, "@p_PassFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_passflag)
    Else
        db.AddParameter(cmd, "@p_PassFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_ibcobcflag.HasValue Then
        db.AddParameter(cmd, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ibcobcflag)
    Else
        db.AddParameter(cmd, "@p_IBCOBCFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_debitaccountid.HasValue Then
        db.AddParameter(cmd, "@p_DebitAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountid)
    Else
        db.AddParameter(cmd, "@p_DebitAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not (p_remarks Is Nothing) Then
        db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
    Else
        db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
      ' Remarks are limited to 100 characters, and longer text is cut when sent.
      cmd.Parameters("@p_Remarks").Size = 100
    If p_orgelementid.HasValue Then
        db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If p_enteredby.HasValue Then
        db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
        db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
        ' p_out_billNo is InputOutput: the caller's current value goes in, and the number the
        ' procedure leaves in it comes back into the ByRef p_out_billno after execution. Like
        ' @error, it is passed without a DBNull substitution.
        db.AddParameter(cmd, "@p_out_billNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_billno)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character bound on the error text as in the return-pass call.
        cmd.Parameters("@error").Size = 4000
    ' The same Nullable rule applies: Nothing sends NULL rather than False.
    If debug.HasValue Then
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
        ' The timeout is taken from configuration, as in the return-pass call, before either
        ' execution path runs.
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        Dim dataSetReturnValue As System.Data.DataSet
        ' The choice of path decides the connection: a fresh one managed by the Database, or the
        ' transaction's connection shared with the caller's other work.
        If transaction Is Nothing Then
            dataSetReturnValue = db.ExecuteDataSet(cmd)
        Else
            dataSetReturnValue = db.ExecuteDataSet(cmd, transaction)
        End If
        ' Three values are copied back: the return code, the bill number and the error text. Each
        ' is left untouched if the server returned DBNull. For example, a caller that pre-set
        ' p_out_billno to 7 still sees 7 if the procedure sets that parameter to NULL.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
            return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_billNo")) Then
            p_out_billno = db.GetParameterValue(cmd, "@p_out_billNo")
        End If
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
            [error] = db.GetParameterValue(cmd, "@error")
        End If
        Return dataSetReturnValue
    Catch e As Exception
        ' A failure reaches the caller only after the Finally block below has had its chance to
        ' close a non-transactional connection.
        Throw e
    Finally
        ' As in the return-pass call, a transaction's connection is left open for its owner to
        ' commit or roll back.
        If transaction Is Nothing Then
            If (Not cmd Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End If
    End Try
End Function

''' <summary>
''' Calls pr_x_calcIntForFdPreMature with no transaction and the default connection string name. The
''' four p_out_ arguments and return_value are ByRef, so the forwarded call can fill them for the
''' caller.
''' </summary>
Public Shared Function pr_x_calcIntForFdPreMature(ByRef return_value as  Nullable(Of Integer), _
        p_accountid as  Nullable(Of Integer), _
        p_interestrate as  Nullable(Of Decimal), _
        ByRef p_out_interestamount as  Nullable(Of Decimal), _
        ByRef p_out_interestamountqtrs as  Nullable(Of Decimal), _
        ByRef p_out_interestamountmonths as  Nullable(Of Decimal), _
        ByRef p_out_interestamountdays as  Nullable(Of Decimal), _
        debug as  Nullable(Of Boolean) _
        ) As System.Data.DataSet
	Return pr_x_calcIntForFdPreMature(Nothing, return_value, _
        p_accountid, _
        p_interestrate, _
        p_out_interestamount, _
        p_out_interestamountqtrs, _
        p_out_interestamountmonths, _
        p_out_interestamountdays, _
        debug, _
        Nothing)
End Function

''' <summary>
''' Same call with an explicit connection string name. The ByRef results are passed straight through
''' to the overload that takes a transaction.
''' </summary>
Public Shared Function pr_x_calcIntForFdPreMature(ByRef return_value as  Nullable(Of Integer), _
        p_accountid as  Nullable(Of Integer), _
        p_interestrate as  Nullable(Of Decimal), _
        ByRef p_out_interestamount as  Nullable(Of Decimal), _
        ByRef p_out_interestamountqtrs as  Nullable(Of Decimal), _
        ByRef p_out_interestamountmonths as  Nullable(Of Decimal), _
        ByRef p_out_interestamountdays as  Nullable(Of Decimal), _
        debug as  Nullable(Of Boolean), _
        ByVal connectionStringName as String _
        ) As System.Data.DataSet
	Return pr_x_calcIntForFdPreMature(Nothing, return_value, _
        p_accountid, _
        p_interestrate, _
        p_out_interestamount, _
        p_out_interestamountqtrs, _
        p_out_interestamountmonths, _
        p_out_interestamountdays, _
        debug, _
        connectionStringName)
End Function

''' <summary>
''' Transactional form that forwards Nothing as the connection string name. The caller's transaction
''' is handed on unchanged, and committing or rolling it back remains the caller's job.
''' </summary>
Public Shared Function pr_x_calcIntForFdPreMature(ByVal transaction as DbTransaction, _
            ByRef return_value as  Nullable(Of Integer), _
            p_accountid as  Nullable(Of Integer), _
            p_interestrate as  Nullable(Of Decimal), _
            ByRef p_out_interestamount as  Nullable(Of Decimal), _
            ByRef p_out_interestamountqtrs as  Nullable(Of Decimal), _
            ByRef p_out_interestamountmonths as  Nullable(Of Decimal), _
            ByRef p_out_interestamountdays as  Nullable(Of Decimal), _
            debug as  Nullable(Of Boolean) _
        ) As System.Data.DataSet
	Return pr_x_calcIntForFdPreMature(transaction, return_value, _
        p_accountid, _
        p_interestrate, _
        p_out_interestamount, _
        p_out_interestamountqtrs, _
        p_out_interestamountmonths, _
        p_out_interestamountdays, _
        debug, _
        Nothing)
End Function

End Class
