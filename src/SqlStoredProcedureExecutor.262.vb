' Wraps four bill-collection stored procedures (realise, realise pass, return and return pass) as
' shared functions that hand back the procedure's result sets as a DataSet. Each full overload
' first picks an Enterprise Library Database, using the given connection string name or, when that
' name is null or empty, the default from ConfigManager. It then builds a stored-procedure command
' whose parameters mirror the procedure's arguments, sending DBNull for any argument the caller
' leaves as Nothing. The command runs inside the caller's DbTransaction when one is passed, or on
' a connection the Database manages itself when none is. Afterwards the RETURN code and the @error
' text are copied back through the ByRef arguments. The shorter overloads fill in Nothing for the
' transaction, the connection string name or both, and forward to the overload that takes them.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full overload for the realise procedure. Every argument except transaction,
    ''' connectionStringName and the two ByRef values becomes one input parameter, named exactly as
    ''' the procedure declares it. Adding or renaming a procedure argument therefore means editing
    ''' the matching block here. Pass Nothing for transaction to run on a connection opened for this
    ''' call alone.
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealise(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_modeoftransactioncode As System.Nullable(Of Integer), ByVal p_debitaccountid As System.Nullable(Of Integer), ByVal p_ourcommission As System.Nullable(Of Decimal), ByVal p_postage As System.Nullable(Of Decimal), ByVal p_servicecharges As System.Nullable(Of Decimal), ByVal p_othercharges As System.Nullable(Of Decimal), ByVal p_chequenumber As System.Nullable(Of Integer), ByVal p_chequedate As System.Nullable(Of Date), ByVal p_realisedamount As System.Nullable(Of Decimal), ByVal p_realisationdate As System.Nullable(Of Date), ByVal p_ddaccountheadid As System.Nullable(Of Integer), ByVal p_ddaccountid As System.Nullable(Of Integer), ByVal p_ddbanklistid As System.Nullable(Of Integer), ByVal p_ddbranchname As String, ByVal p_ddnumber As System.Nullable(Of Integer), ByVal p_ddamount As System.Nullable(Of Decimal), ByVal p_ddinfavourof As String, ByVal p_ddpostage As System.Nullable(Of Decimal), ByVal p_ddourcommission As System.Nullable(Of Decimal), ByVal p_ddservicecharges As System.Nullable(Of Decimal), ByVal p_ddothercharges As System.Nullable(Of Decimal), ByVal p_ddtheircommission As System.Nullable(Of Decimal), ByVal p_directrealisation As System.Nullable(Of Boolean), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' String.IsNullOrEmpty treats Nothing and an empty name alike, so both fall back to the
        ' default name from ConfigManager. Any other name goes to DatabaseFactory unchanged and
        ' must exist in the connection configuration, or creating the Database fails before any
        ' parameter is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand sets the command type to StoredProcedure with the procedure name as
        ' its text. Parameters are then bound by name, not by the order in which they are added.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_billCollectionRealise")
        ' Added as a ReturnValue parameter, so the value passed in through return_value is not
        ' sent to the server. This slot only receives the procedure's RETURN code, which is read
        ' back after execution.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        ' Every nullable argument follows this pattern: a present value is sent as is, while
        ' Nothing is replaced by DBNull.Value. The procedure then receives SQL NULL, rather than a
        ' parameter with no value, which ADO.NET would leave out of the call.
        If p_billcollectionid.HasValue Then
            database.AddParameter(command, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_billcollectionid)
        Else
            database.AddParameter(command, "@p_billCollectionId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The mode-of-transaction code is sent as a plain Int32. No range check is made here, so
        ' any integer, including zero or a negative value, reaches the procedure unchanged.
        If p_modeoftransactioncode.HasValue Then
            database.AddParameter(command, "@p_modeOfTransactionCode", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_modeoftransactioncode)
        Else
            database.AddParameter(command, "@p_modeOfTransactionCode", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_debitaccountid.HasValue Then
            database.AddParameter(command, "@p_debitAccountId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_debitaccountid)
        Else
            database.AddParameter(command, "@p_debitAccountId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Decimal amounts go as DbType.Currency, which the SQL Server provider maps to its money
        ' type. The same mapping is used for every charge and amount argument below.
        If p_ourcommission.HasValue Then
            database.AddParameter(command, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ourcommission)
        Else
            database.AddParameter(command, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_postage.HasValue Then
            database.AddParameter(command, "@p_Postage", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_postage)
        Else
            database.AddParameter(command, "@p_Postage", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_servicecharges.HasValue Then
            database.AddParameter(command, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_servicecharges)
        Else
            database.AddParameter(command, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_othercharges.HasValue Then
            database.AddParameter(command, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_othercharges)
        Else
            database.AddParameter(command, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The cheque number is typed as Int32, so a cheque number larger than Integer.MaxValue
        ' cannot be represented by the caller in the first place.
        If p_chequenumber.HasValue Then
            database.AddParameter(command, "@p_ChequeNumber", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_chequenumber)
        Else
            database.AddParameter(command, "@p_ChequeNumber", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Dates go as DbType.DateTime, so any time-of-day part in p_chequedate is passed along
        ' with the date rather than stripped here.
        If p_chequedate.HasValue Then
            database.AddParameter(command, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_chequedate)
        Else
            database.AddParameter(command, "@p_ChequeDate", DbType.DateTime, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_realisedamount.HasValue Then
            database.AddParameter(command, "@p_realisedAmount", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_realisedamount)
        Else
            database.AddParameter(command, "@p_realisedAmount", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_realisationdate.HasValue Then
            database.AddParameter(command, "@p_realisationDate", DbType.DateTime, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_realisationdate)
        Else
            database.AddParameter(command, "@p_realisationDate", DbType.DateTime, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The Dd-prefixed arguments, from here down to p_ddtheircommission, form a second group
        ' sent the same way. The procedure receives NULL for any of them the caller leaves as
        ' Nothing.
        If p_ddaccountheadid.HasValue Then
            database.AddParameter(command, "@p_DdAccountHeadid", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddaccountheadid)
        Else
            database.AddParameter(command, "@p_DdAccountHeadid", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddaccountid.HasValue Then
            database.AddParameter(command, "@p_DdAccountid", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddaccountid)
        Else
            database.AddParameter(command, "@p_DdAccountid", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddbanklistid.HasValue Then
            database.AddParameter(command, "@p_DdBankListId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddbanklistid)
        Else
            database.AddParameter(command, "@p_DdBankListId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Strings are reference types, so they are tested with IsNot Nothing instead of HasValue.
        ' An empty string is not Nothing, so it is sent as an empty AnsiString, not as NULL.
        If p_ddbranchname IsNot Nothing Then
            database.AddParameter(command, "@p_DdBranchName", DbType.AnsiString, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddbranchname)
        Else
            database.AddParameter(command, "@p_DdBranchName", DbType.AnsiString, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The size can only be set after AddParameter has created the parameter, because the
        ' indexer looks it up by name. The value 100 fixes the declared length of this non-Unicode
        ' argument.
        command.Parameters("@p_DdBranchName").Size = 100
        If p_ddnumber.HasValue Then
            database.AddParameter(command, "@p_DdNumber", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddnumber)
        Else
            database.AddParameter(command, "@p_DdNumber", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddamount.HasValue Then
            database.AddParameter(command, "@p_DdAmount", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddamount)
        Else
            database.AddParameter(command, "@p_DdAmount", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Same null handling as the branch name: only Nothing becomes NULL, and any other string,
        ' including an empty one, is sent as given.
        If p_ddinfavourof IsNot Nothing Then
            database.AddParameter(command, "@p_DdInFavourOf", DbType.AnsiString, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddinfavourof)
        Else
            database.AddParameter(command, "@p_DdInFavourOf", DbType.AnsiString, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Applies the same fixed length of 100 to the in-favour-of text as was applied to the
        ' branch name.
        command.Parameters("@p_DdInFavourOf").Size = 100
        If p_ddpostage.HasValue Then
            database.AddParameter(command, "@p_DdPostage", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddpostage)
        Else
            database.AddParameter(command, "@p_DdPostage", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddourcommission.HasValue Then
            database.AddParameter(command, "@p_DdOurCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddourcommission)
        Else
            database.AddParameter(command, "@p_DdOurCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddservicecharges.HasValue Then
            database.AddParameter(command, "@p_DdServiceCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddservicecharges)
        Else
            database.AddParameter(command, "@p_DdServiceCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddothercharges.HasValue Then
            database.AddParameter(command, "@p_DdOtherCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddothercharges)
        Else
            database.AddParameter(command, "@p_DdOtherCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ddtheircommission.HasValue Then
            database.AddParameter(command, "@p_DdTheirCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ddtheircommission)
        Else
            database.AddParameter(command, "@p_DdTheirCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' DbType.Boolean maps to a bit parameter. Nothing becomes NULL rather than False, so the
        ' procedure can tell an omitted flag from a False one.
        If p_directrealisation.HasValue Then
            database.AddParameter(command, "@p_DirectRealisation", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_directrealisation)
        Else
            database.AddParameter(command, "@p_DirectRealisation", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The same @p_enteredBy name is used by each full overload shown here, so the procedures
        ' share the convention of receiving the acting user's id.
        If p_enteredby.HasValue Then
            database.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_enteredby)
        Else
            database.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput direction means the caller's current [error] string travels in, and whatever
        ' the procedure leaves in @error is copied back into [error] after execution.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size so the provider can reserve room
        ' for the returned text. The value 4000 caps how many characters of the message can come
        ' back.
        command.Parameters("@error").Size = 4000
        ' @debug is forwarded unchanged and becomes NULL when the caller passes Nothing. Any
        ' meaning it has is decided inside the procedure.
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Declared outside the Try so it is in scope for the Return inside the Try block.
        Dim __result As DataSet
        Try
            ' The timeout is set per command from ConfigManager rather than left at the provider's
            ' default.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the Database opens its own connection for this call. With
            ' one, the command runs on the transaction's connection and inside that transaction,
            ' so its work commits or rolls back together with the caller's other commands.
            If transaction Is Nothing Then
                __result = database.ExecuteDataSet(command)
            Else
                __result = database.ExecuteDataSet(command, transaction)
            End If
            ' Output values are populated only after ExecuteDataSet has consumed every result set,
            ' which is why they are read here and not earlier. When the slot holds DBNull,
            ' return_value keeps the value the caller passed in.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The boxed Integer converts directly to Nullable(Of Integer). For example, a
                ' procedure that finishes with RETURN 0 leaves return_value holding 0.
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error leaves [error] exactly as the caller passed it. A caller that reuses
            ' one variable across calls can therefore still see an earlier message unless it
            ' resets the variable first.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            ' The DataSet holds every result set the procedure produced, in the order it produced
            ' them. It may contain no tables if the procedure selects nothing.
            Return __result
        Catch e As Exception
            Throw e
        Finally
            ' Only a connection this method obtained on its own is closed. A connection reached
            ' through the caller's transaction stays open, so the caller can go on to commit, roll
            ' back or issue further commands.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for the realise-pass procedure that uses no transaction and the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealisePass(ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_billCollectionRealisePass(DirectCast(Nothing, DbTransaction), return_value, p_billcollectionid, p_enteredby, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Forwards with no transaction but an explicit connection string name. A Nothing or empty name
    ''' still falls back to the default from ConfigManager.
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealisePass(ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_billCollectionRealisePass(DirectCast(Nothing, DbTransaction), return_value, p_billcollectionid, p_enteredby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards inside the caller's transaction while using the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_billCollectionRealisePass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_billCollectionRealisePass(transaction, return_value, p_billcollectionid, p_enteredby, [error], debug, DirectCast(Nothing, String))
    End Function

    Public Shared Function pr_x_billCollectionRealisePass(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameter names must match the procedure's own declarations. This procedure's id is
        ' spelled @p_BillCollectionId, cased differently from @p_billCollectionId in the realise
        ' wrapper.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_billCollectionRealisePass")
        ' As in the realise wrapper, the server ignores the incoming return_value, and only the
        ' RETURN code flows back through this slot.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        If p_billcollectionid.HasValue Then
            database.AddParameter(command, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_billcollectionid)
        Else
            database.AddParameter(command, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            database.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_enteredby)
        Else
            database.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' @error works as in the realise wrapper: the caller's string is sent in and the result is
        ' read back, with at most 4000 characters.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Dim __result As DataSet
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Whether a transaction is passed decides who owns the connection, and the Finally
            ' block depends on that choice.
            If transaction Is Nothing Then
                __result = database.ExecuteDataSet(command)
            Else
                __result = database.ExecuteDataSet(command, transaction)
            End If
            ' Checked against DBNull before the cast, so a NULL return slot does not overwrite the
            ' caller's return_value.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return __result
        Catch e As Exception
            Throw e
        Finally
            ' Closes the connection only when there is no transaction, using the same rule as the
            ' realise wrapper.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Return overload with no transaction and the default connection string name. All four charge
    ''' amounts pass through unchanged to the full overload.
    ''' </summary>
    Public Shared Function pr_x_billCollectionReturn(ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_returndate As System.Nullable(Of Date), ByVal p_returncode As System.Nullable(Of Integer), ByVal p_postage As System.Nullable(Of Decimal), ByVal p_ourcommission As System.Nullable(Of Decimal), ByVal p_servicecharges As System.Nullable(Of Decimal), ByVal p_othercharges As System.Nullable(Of Decimal), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_billCollectionReturn(DirectCast(Nothing, DbTransaction), return_value, p_billcollectionid, p_returndate, p_returncode, p_postage, p_ourcommission, p_servicecharges, p_othercharges, p_enteredby, [error], debug, DirectCast(Nothing, String))
    End Function

    ''' <summary>
    ''' Forwards with no transaction but with the caller's connection string name. An empty name
    ''' still resolves to the default.
    ''' </summary>
    Public Shared Function pr_x_billCollectionReturn(ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_returndate As System.Nullable(Of Date), ByVal p_returncode As System.Nullable(Of Integer), ByVal p_postage As System.Nullable(Of Decimal), ByVal p_ourcommission As System.Nullable(Of Decimal), ByVal p_servicecharges As System.Nullable(Of Decimal), ByVal p_othercharges As System.Nullable(Of Decimal), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_billCollectionReturn(DirectCast(Nothing, DbTransaction), return_value, p_billcollectionid, p_returndate, p_returncode, p_postage, p_ourcommission, p_servicecharges, p_othercharges, p_enteredby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards inside the caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_billCollectionReturn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_returndate As System.Nullable(Of Date), ByVal p_returncode As System.Nullable(Of Integer), ByVal p_postage As System.Nullable(Of Decimal), ByVal p_ourcommission As System.Nullable(Of Decimal), ByVal p_servicecharges As System.Nullable(Of Decimal), ByVal p_othercharges As System.Nullable(Of Decimal), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_billCollectionReturn(transaction, return_value, p_billcollectionid, p_returndate, p_returncode, p_postage, p_ourcommission, p_servicecharges, p_othercharges, p_enteredby, [error], debug, DirectCast(Nothing, String))
    End Function


    ''' <summary>
    ''' Full overload that records a returned bill collection. It sends the id, the return date and
    ''' code, four charge amounts and the user, and shares the realise wrapper's execution and
    ''' copy-back steps.
    ''' </summary>
    Public Shared Function pr_x_billCollectionReturn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_returndate As System.Nullable(Of Date), ByVal p_returncode As System.Nullable(Of Integer), ByVal p_postage As System.Nullable(Of Decimal), ByVal p_ourcommission As System.Nullable(Of Decimal), ByVal p_servicecharges As System.Nullable(Of Decimal), ByVal p_othercharges As System.Nullable(Of Decimal), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_billCollectionReturn")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, System.Data.DataRowVersion.Current, return_value)
        If p_billcollectionid.HasValue Then
            database.AddParameter(command, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_billcollectionid)
        Else
            database.AddParameter(command, "@p_BillCollectionId", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' p_returndate goes as DateTime and p_returncode as Int32, and each becomes NULL when
        ' Nothing. No check of either value is made on this side.
        If p_returndate.HasValue Then
            database.AddParameter(command, "@p_ReturnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_returndate)
        Else
            database.AddParameter(command, "@p_ReturnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_returncode.HasValue Then
            database.AddParameter(command, "@p_ReturnCode", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_returncode)
        Else
            database.AddParameter(command, "@p_ReturnCode", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The charge parameters here are added in a different order from the realise wrapper, with
        ' postage before our commission. Because stored-procedure parameters bind by name, only
        ' the names have to match.
        If p_postage.HasValue Then
            database.AddParameter(command, "@p_Postage", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_postage)
        Else
            database.AddParameter(command, "@p_Postage", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_ourcommission.HasValue Then
            database.AddParameter(command, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_ourcommission)
        Else
            database.AddParameter(command, "@p_OurCommission", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_servicecharges.HasValue Then
            database.AddParameter(command, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_servicecharges)
        Else
            database.AddParameter(command, "@p_ServiceCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_othercharges.HasValue Then
            database.AddParameter(command, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_othercharges)
        Else
            database.AddParameter(command, "@p_OtherCharges", DbType.Currency, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            database.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, p_enteredby)
        Else
            database.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Dim __result As DataSet
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Same connection-ownership split as the other full overloads: a caller-supplied
            ' transaction keeps the connection open after the call.
            If transaction Is Nothing Then
                __result = database.ExecuteDataSet(command)
            Else
                __result = database.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CStr(database.GetParameterValue(command, "@error"))
            End If

            Return __result
        Catch e As Exception
            Throw e
        Finally
            ' Leaves a transaction's connection open for the caller and closes only a connection
            ' opened for this call.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Return-pass convenience overload. It forwards with no transaction and no connection string
    ''' name, so the default from ConfigManager is used.
    ''' </summary>
    Public Shared Function pr_x_billCollectionReturnPass(ByRef return_value As System.Nullable(Of Integer), ByVal p_billcollectionid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_billCollectionReturnPass(DirectCast(Nothing, DbTransaction), return_value, p_billcollectionid, p_enteredby, [error], debug, DirectCast(Nothing, String))
    End Function

End Class
