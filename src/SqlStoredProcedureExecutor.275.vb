' Wraps stored procedures in shared functions that build a command, bind typed parameters, run it
' into a DataSet and copy the values the procedure reports back into ByRef arguments. Most
' procedures get a chain of overloads: the shorter forms pass Nothing for the transaction, the
' connection string name or both, and forward to the longest form, which does the work. An empty
' or missing connection string name selects the database named by
' ConfigManager.ConnectionStringName. A supplied transaction makes the command run on that
' transaction's connection, which is then left open for the caller. The shown functions use only
' local variables, so calls do not depend on each other's order.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_getDenominationWithChestCashierOpening"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getDenominationWithChestCashierOpening</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="p_cashierid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="p_orgelementid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    Public Shared Function pr_x_getDenominationWithChestCashierOpening(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_cashierid As Nullable(Of System.Int32), ByVal p_orgelementid As Nullable(Of System.Int32), ByVal connectionStringName As String) As DataSet


        ' db stays Nothing only until one of the two branches below assigns it; every later step,
        ' from building the command to reading output values, goes through this object.
        Dim db As Database = Nothing

        ' IsNullOrEmpty treats Nothing and an empty name the same way, so both fall back to the
        ' configured default; a caller that passes a real name such as one from its own config
        ' reaches the else branch instead.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand marks the command as a stored procedure call, so the parameters
        ' added below are matched to the procedure's declared parameters by name, and each name
        ' string must match a name the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getDenominationWithChestCashierOpening")
        ' With ReturnValue direction this parameter is output-only in ADO.NET: whatever
        ' return_value holds on entry is not sent, and the slot exists only so the integer RETURN
        ' result of the procedure can be read after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input is sent as DBNull.Value when it has no value, because ADO.NET treats
        ' a parameter whose value is Nothing as not supplied, which would let the procedure's own
        ' default apply instead of an explicit NULL. Example: p_cashierid = 5 and p_orgelementid =
        ' Nothing bind @p_cashierId = 5 and @p_orgElementId = NULL.
        If p_cashierid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashierid)
        Else
            db.AddParameter(dbCommand, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and is set on this command alone, immediately
            ' before execution, so every call picks up the current configured value.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction the library opens a connection just for this call; with one,
            ' the command runs on the transaction's connection, so it sees work already done in
            ' that transaction but not yet committed.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values become readable only after ExecuteDataSet has read every
            ' result set. return_value is replaced only when the server gave a non-null value;
            ' otherwise it keeps what the caller passed in. Example: a procedure ending in RETURN
            ' 0 leaves return_value = 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            Return returnValue
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Closing is limited to the no-transaction case because a supplied transaction's
            ' connection belongs to the caller, and closing it here would leave that transaction
            ' unusable for later commands; the Connection and State checks keep this from failing
            ' when no connection was ever assigned or it is already closed.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function


#End Region


#Region "pr_x_getDepositAccountHeadAnalysis"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getDepositAccountHeadAnalysis</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="p_orgelementid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="p_uptodate" type="System.DateTime">
    ''' <para> db type: DateTime input type  </para>
    ''' </param>
    ''' <param name="debug" type="System.Boolean">
    ''' <para> db type: Boolean input type  </para>
    ''' </param>
    Public Shared Function pr_x_getDepositAccountHeadAnalysis(ByRef return_value As Nullable(Of System.Int32), ByVal p_orgelementid As Nullable(Of System.Int32), ByVal p_uptodate As Nullable(Of System.DateTime), ByVal debug As Nullable(Of System.Boolean)) As DataSet
        ' Shortest form: no transaction and no connection string name, so the call runs on its own
        ' connection against the default database.
        Return pr_x_getDepositAccountHeadAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, Nothing)
    End Function

    ''' <summary>
    ''' Supplying connectionStringName selects a named database; passing Nothing or an empty string
    ''' here still ends at the default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_getDepositAccountHeadAnalysis(ByRef return_value As Nullable(Of System.Int32), ByVal p_orgelementid As Nullable(Of System.Int32), ByVal p_uptodate As Nullable(Of System.DateTime), ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDepositAccountHeadAnalysis(Nothing, return_value, p_orgelementid, p_uptodate, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction against the default database; commit, rollback and
    ''' closing the connection stay with the caller.
    ''' </summary>
    Public Shared Function pr_x_getDepositAccountHeadAnalysis(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_orgelementid As Nullable(Of System.Int32), ByVal p_uptodate As Nullable(Of System.DateTime), ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_getDepositAccountHeadAnalysis(transaction, return_value, p_orgelementid, p_uptodate, debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form reached by all three shorter overloads; p_orgelementid, p_uptodate and debug are
    ''' each sent as NULL when they have no value, and the result sets come back as one DataSet.
    ''' </summary>
    Public Shared Function pr_x_getDepositAccountHeadAnalysis(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_orgelementid As Nullable(Of System.Int32), ByVal p_uptodate As Nullable(Of System.DateTime), ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        ' Same database choice as every full form in this class: a non-empty name wins, otherwise
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getDepositAccountHeadAnalysis")
        ' The value of return_value on entry plays no part in the call; only the value read back
        ' after execution can change it.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_uptodate is bound as DbType.DateTime, so both the date and the time of day are sent; a
        ' caller wanting a whole-day cut-off has to set the time part itself.
        If p_uptodate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Leaving debug as Nothing sends NULL rather than False, so the procedure can tell "not
        ' given" from an explicit False.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Both branches return the same kind of DataSet; only the connection used differs.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return value leaves the caller's return_value untouched, so a caller that
            ' needs to tell "no value" apart should set it to Nothing before calling.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            Return returnValue
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The DataSet has already been filled at this point, so closing the connection does
            ' not affect the returned data.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function


#End Region


#Region "pr_x_getDepositDetails"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getDepositDetails</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="p_accountid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="error" type="System.String">
    ''' <para> db type: AnsiString input/ouput type  </para>
    ''' </param>
    ''' <param name="debug" type="System.Boolean">
    ''' <para> db type: Boolean input type  </para>
    ''' </param>
    Public Shared Function pr_x_getDepositDetails(ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        ' Shortest form for pr_x_getDepositDetails; [error] is ByRef in every overload so text the
        ' procedure writes to @error reaches the caller through each forwarding step.
        Return pr_x_getDepositDetails(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds only the connection string name; the transaction stays Nothing, so the call manages its
    ''' own connection.
    ''' </summary>
    Public Shared Function pr_x_getDepositDetails(ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDepositDetails(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Adds only the transaction; the default database is used and the connection stays open for
    ''' the caller afterwards.
    ''' </summary>
    Public Shared Function pr_x_getDepositDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_getDepositDetails(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_x_getDepositDetails: one account id input, one text parameter that goes in
    ''' and comes back, and a debug flag.
    ''' </summary>
    Public Shared Function pr_x_getDepositDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getDepositDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_accountid = Nothing is sent as NULL, not left out, so the procedure receives an
        ' explicit NULL for @p_accountId.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's current [error] text is sent in and the procedure
        ' may overwrite it. AnsiString sends it as non-Unicode text.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size must be set after AddParameter because the indexer looks the parameter up by
        ' name. An output string needs an explicit size to hold returned text; output longer than
        ' 4000 characters is cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Same execution choice as the other full forms: own connection when transaction is
            ' Nothing, caller's connection otherwise.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value and [error] are read in separate steps; each is written back only when
            ' its own value is non-null.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' When the procedure leaves @error as NULL, [error] keeps the caller's input text.
            ' Example: passing Nothing and getting back a message sets [error] to that message;
            ' getting NULL back leaves it Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Skipped when a transaction was given, since that connection must stay open for the
            ' caller's remaining work.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function


#End Region


#Region "pr_x_getDrawingPowerbyStockDetails"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getDrawingPowerbyStockDetails</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="p_accountid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="p_workingdate" type="System.DateTime">
    ''' <para> db type: DateTime input type  </para>
    ''' </param>
    ''' <param name="error" type="System.String">
    ''' <para> db type: AnsiString input/ouput type  </para>
    ''' </param>
    ''' <param name="debug" type="System.Boolean">
    ''' <para> db type: Boolean input type  </para>
    ''' </param>
    Public Shared Function pr_x_getDrawingPowerbyStockDetails(ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByVal p_workingdate As Nullable(Of System.DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        ' Shortest form for pr_x_getDrawingPowerbyStockDetails; it passes Nothing for both the
        ' transaction and the connection string name.
        Return pr_x_getDrawingPowerbyStockDetails(Nothing, return_value, p_accountid, p_workingdate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Only the database choice is added; execution still uses a connection opened for this call
    ''' alone.
    ''' </summary>
    Public Shared Function pr_x_getDrawingPowerbyStockDetails(ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByVal p_workingdate As Nullable(Of System.DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDrawingPowerbyStockDetails(Nothing, return_value, p_accountid, p_workingdate, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Only the transaction is added; the command joins the caller's transaction on the default
    ''' database.
    ''' </summary>
    Public Shared Function pr_x_getDrawingPowerbyStockDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByVal p_workingdate As Nullable(Of System.DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_getDrawingPowerbyStockDetails(transaction, return_value, p_accountid, p_workingdate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_x_getDrawingPowerbyStockDetails: account id, working date, the two-way
    ''' [error] text and a debug flag, bound in that order.
    ''' </summary>
    Public Shared Function pr_x_getDrawingPowerbyStockDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_accountid As Nullable(Of System.Int32), ByVal p_workingdate As Nullable(Of System.DateTime), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getDrawingPowerbyStockDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_workingdate is sent as @p_WorkingDate with DbType.DateTime; a missing date is sent as
        ' NULL.
        If p_workingdate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(dbCommand, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same two-way text parameter as the other procedures, sent with the caller's current
        ' [error] value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Returned text longer than 4000 characters is cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            ' This procedure's flag is spelled @Debug, unlike the @debug used elsewhere in this
            ' class; the name is passed exactly as written and has to match this procedure's
            ' declaration.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Both branches fill the DataSet completely before output parameters are read below.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are copied back only after the DataSet is filled, since they are
            ' available only once every result set has been read.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves [error] as the caller passed it; otherwise the returned text
            ' replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The connection is closed here only when this call opened it, that is, when no
            ' transaction was supplied.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function


#End Region


#Region "pr_x_getFDAutoTransferDetails"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getFDAutoTransferDetails</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="accountid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="error" type="System.String">
    ''' <para> db type: AnsiString input/ouput type  </para>
    ''' </param>
    ''' <param name="debug" type="System.Boolean">
    ''' <para> db type: Boolean input type  </para>
    ''' </param>
    Public Shared Function pr_x_getFDAutoTransferDetails(ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        ' Shortest form for pr_x_getFDAutoTransferDetails; the account id parameter is named
        ' accountid here, without the p_ prefix.
        Return pr_x_getFDAutoTransferDetails(Nothing, return_value, accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds the connection string name; an empty string behaves the same as Nothing in the full
    ''' form.
    ''' </summary>
    Public Shared Function pr_x_getFDAutoTransferDetails(ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getFDAutoTransferDetails(Nothing, return_value, accountid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Adds the transaction; the caller owns its connection before and after the call.
    ''' </summary>
    Public Shared Function pr_x_getFDAutoTransferDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_getFDAutoTransferDetails(transaction, return_value, accountid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_x_getFDAutoTransferDetails with inputs accountid and debug plus the two-way
    ''' [error] text.
    ''' </summary>
    Public Shared Function pr_x_getFDAutoTransferDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getFDAutoTransferDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' accountid is bound to @accountId; a missing id is sent as NULL.
        If accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] value is sent as input as well as being a slot for the returned
        ' text.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Returned text is limited to 4000 characters; anything longer is cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction the library opens and manages its own connection for this
            ' call.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return value and [error] are each copied back only when the server returned a
            ' non-null value for them.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Runs on success and on failure alike, so a connection opened for this call is closed
            ' even when execution throws.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function


#End Region


#Region "pr_x_getFDAutoTransferInterest"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getFDAutoTransferInterest</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="accountid" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="periodcount" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="periodunit" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="error" type="System.String">
    ''' <para> db type: AnsiString input/ouput type  </para>
    ''' </param>
    ''' <param name="debug" type="System.Boolean">
    ''' <para> db type: Boolean input type  </para>
    ''' </param>
    Public Shared Function pr_x_getFDAutoTransferInterest(ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByVal periodcount As Nullable(Of System.Int32), ByVal periodunit As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        ' Shortest form for pr_x_getFDAutoTransferInterest; it forwards accountid, periodcount,
        ' periodunit, [error] and debug unchanged.
        Return pr_x_getFDAutoTransferInterest(Nothing, return_value, accountid, periodcount, periodunit, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds the connection string name and keeps the transaction as Nothing.
    ''' </summary>
    Public Shared Function pr_x_getFDAutoTransferInterest(ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByVal periodcount As Nullable(Of System.Int32), ByVal periodunit As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getFDAutoTransferInterest(Nothing, return_value, accountid, periodcount, periodunit, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Adds the transaction and keeps the connection string name as Nothing, so the default
    ''' database is used.
    ''' </summary>
    Public Shared Function pr_x_getFDAutoTransferInterest(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByVal periodcount As Nullable(Of System.Int32), ByVal periodunit As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_getFDAutoTransferInterest(transaction, return_value, accountid, periodcount, periodunit, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_x_getFDAutoTransferInterest: three integer inputs, the two-way [error] text
    ''' and a debug flag.
    ''' </summary>
    Public Shared Function pr_x_getFDAutoTransferInterest(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal accountid As Nullable(Of System.Int32), ByVal periodcount As Nullable(Of System.Int32), ByVal periodunit As Nullable(Of System.Int32), ByRef [error] As System.String, ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getFDAutoTransferInterest")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' periodcount and periodunit are sent as separate integers; this code does not interpret
        ' or check them, so any value, zero or negative included, reaches the procedure unchanged.
        If periodcount IsNot Nothing Then
            db.AddParameter(dbCommand, "@PeriodCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, periodcount)
        Else
            db.AddParameter(dbCommand, "@PeriodCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If periodunit IsNot Nothing Then
            db.AddParameter(dbCommand, "@PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, periodunit)
        Else
            db.AddParameter(dbCommand, "@PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Sent with the caller's current [error] text; after execution it may carry text written
        ' by the procedure.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sets the room for returned text to 4000 characters; set after AddParameter because the
        ' lookup needs the parameter to exist.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Chooses between a connection opened for this call and the caller's transaction
            ' connection.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value keeps the caller's value when the procedure produced no return value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A returned NULL leaves [error] as passed in; any other value replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), System.String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Closes only a connection opened for this call; a caller's transaction connection
            ' stays open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function


#End Region


#Region "pr_x_getFdInterestRateForDoubleBenifit"


    ''' <summary>
    ''' <para>Executes procedure pr_x_getFdInterestRateForDoubleBenifit</para>
    ''' </summary>
    ''' <param name="return_value" type="System.Int32">
    ''' <para> db type: Int32 output type  </para>
    ''' </param>
    ''' <param name="p_period" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="p_periodunit" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="p_compoundingfrequency" type="System.Int32">
    ''' <para> db type: Int32 input type  </para>
    ''' </param>
    ''' <param name="p_out_interestrate" type="System.Decimal">
    ''' <para> db type: Decimal input/ouput type  </para>
    ''' </param>
    ''' <param name="debug" type="System.Boolean">
    ''' <para> db type: Boolean input type  </para>
    ''' </param>
    Public Shared Function pr_x_getFdInterestRateForDoubleBenifit(ByRef return_value As Nullable(Of System.Int32), ByVal p_period As Nullable(Of System.Int32), ByVal p_periodunit As Nullable(Of System.Int32), ByVal p_compoundingfrequency As Nullable(Of System.Int32), ByRef p_out_interestrate As Nullable(Of System.Decimal), ByVal debug As Nullable(Of System.Boolean)) As DataSet
        ' Shortest form for pr_x_getFdInterestRateForDoubleBenifit; p_out_interestrate is ByRef so
        ' a rate written back during the forwarded call reaches the caller, and the transaction
        ' and connection string name are passed as Nothing.
        Return pr_x_getFdInterestRateForDoubleBenifit(Nothing, return_value, p_period, p_periodunit, p_compoundingfrequency, p_out_interestrate, debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds only the connection string name; the transaction stays Nothing, so the call does not
    ''' join any caller transaction.
    ''' </summary>
    Public Shared Function pr_x_getFdInterestRateForDoubleBenifit(ByRef return_value As Nullable(Of System.Int32), ByVal p_period As Nullable(Of System.Int32), ByVal p_periodunit As Nullable(Of System.Int32), ByVal p_compoundingfrequency As Nullable(Of System.Int32), ByRef p_out_interestrate As Nullable(Of System.Decimal), ByVal debug As Nullable(Of System.Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getFdInterestRateForDoubleBenifit(Nothing, return_value, p_period, p_periodunit, p_compoundingfrequency, p_out_interestrate, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Adds only the transaction and passes Nothing for the connection string name; p_period,
    ''' p_periodunit and p_compoundingfrequency are forwarded unchanged.
    ''' </summary>
    Public Shared Function pr_x_getFdInterestRateForDoubleBenifit(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_period As Nullable(Of System.Int32), ByVal p_periodunit As Nullable(Of System.Int32), ByVal p_compoundingfrequency As Nullable(Of System.Int32), ByRef p_out_interestrate As Nullable(Of System.Decimal), ByVal debug As Nullable(Of System.Boolean)) As DataSet
        Return pr_x_getFdInterestRateForDoubleBenifit(transaction, return_value, p_period, p_periodunit, p_compoundingfrequency, p_out_interestrate, debug, Nothing)
    End Function



#End Region



End Class
