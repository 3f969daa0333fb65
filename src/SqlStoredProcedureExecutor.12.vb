' Runs SQL Server stored procedures as shared functions: each call returns the procedure's result
' sets as a DataSet and copies its return code and output parameters back through ByRef arguments.
' Procedures are exposed through overloads. The shorter overloads fill in a missing transaction or
' connection string name with Nothing and forward to the longest one. The longest overload picks a
' Database through the Enterprise Library factory, builds a stored-procedure command, adds
' parameters in a fixed order, executes it with or without the caller's transaction, and then
' reads the output values. Whether the connection is closed afterwards depends on whether a
' transaction was passed, so a caller that passes one keeps control of its connection.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_DDPOReconcileTransaction"

#Region "Pr_x_DDPOReconcileTransaction(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), ByRef System.String, System.Nullable(Of System.Boolean), System.String)"

    ''' <summary>
    ''' Sends every argument of the procedure call, including those for DemandDraftPayOrderId,
    ''' DemandDraftPayOrderRealisationId, Mode, org element, transfer account head and account,
    ''' bank, branch, user and PassedOn date. It returns the filled DataSet and updates return_value
    ''' and [error] in place. Pass a transaction to enlist the call in it, or Nothing to run on a
    ''' connection of its own. Pass a connection string name, or Nothing or an empty string to use
    ''' the configured default.
    ''' </summary>
    Public Overloads Shared Function Pr_x_DDPOReconcileTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_demanddraftpayorderid As System.Nullable(Of Int32), ByVal p_demanddraftpayorderrealisationid As System.Nullable(Of Int32), ByVal p_mode As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_accountheadidtrf As System.Nullable(Of Int32), ByVal p_accountidtrf As System.Nullable(Of Int32), ByVal p_bankid As System.Nullable(Of Int32), ByVal p_branchid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_passedon As System.Nullable(Of Date), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike. For example, the wrappers pass CType(Nothing,
        ' String), so they always fall through to the connection string name held by the
        ' configuration manager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command type is stored procedure, so the name given here must match the database
        ' object exactly. Parameters are then bound by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_DDPOReconcileTransaction")
        ' A ReturnValue parameter ignores the value sent with it. The server fills it with the
        ' procedure's RETURN code, and the code reads that back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable argument is sent as its value when HasValue is True. Otherwise it is sent
        ' as DBNull.Value, so the procedure receives an explicit SQL NULL and the caller's Nothing
        ' is never left as a missing parameter value.
        If p_demanddraftpayorderid.HasValue Then
            db.AddParameter(dbCommand, "@p_DemandDraftPayOrderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_demanddraftpayorderid)
        Else
            db.AddParameter(dbCommand, "@p_DemandDraftPayOrderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_demanddraftpayorderrealisationid.HasValue Then
            db.AddParameter(dbCommand, "@p_DemandDraftPayOrderRealisationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_demanddraftpayorderrealisationid)
        Else
            db.AddParameter(dbCommand, "@p_DemandDraftPayOrderRealisationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_mode.HasValue Then
            db.AddParameter(dbCommand, "@p_Mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mode)
        Else
            db.AddParameter(dbCommand, "@p_Mode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadidtrf.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadidtrf)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountidtrf.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidtrf)
        Else
            db.AddParameter(dbCommand, "@p_AccountIdTrf", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_bankid.HasValue Then
            db.AddParameter(dbCommand, "@p_BankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_bankid)
        Else
            db.AddParameter(dbCommand, "@p_BankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_branchid.HasValue Then
            db.AddParameter(dbCommand, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
        Else
            db.AddParameter(dbCommand, "@p_BranchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' PassedOn is bound as DbType.DateTime, so the procedure receives the date and its time
        ' part. A date with no time reaches it as midnight.
        If p_passedon.HasValue Then
            db.AddParameter(dbCommand, "@p_PassedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_passedon)
        Else
            db.AddParameter(dbCommand, "@p_PassedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current text is sent in and the procedure may
        ' replace it. The replacement is copied back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set after AddParameter because the overload used takes no size. Variable-length
        ' output parameters need a size to hold the returned text, and 4000 caps how many
        ' characters can come back.
        dbCommand.Parameters("@error").Size = 4000
        ' Debug follows the same rule as the other nullable inputs: with no value it is sent as
        ' SQL NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        ' The timeout is applied inside Try, so a failure while configuring or executing still
        ' reaches the Finally cleanup.
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnValue As Data.DataSet
            ' With no transaction, ExecuteDataSet gets a connection of its own. With one, the
            ' command runs on the transaction's connection, so its changes commit or roll back
            ' with the caller's other work.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are only filled once execution has finished, so they are
            ' read after ExecuteDataSet. When the procedure yields DBNull, return_value keeps
            ' whatever the caller passed in. Otherwise the boxed Int32 is unboxed straight into a
            ' Nullable(Of Int32).
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            ' If the procedure leaves @error NULL, the caller's [error] string is left as it was.
            ' Otherwise it is overwritten with the returned text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@error"))

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method chose it, that is, when no
            ' transaction was passed. A connection that belongs to a transaction must stay open
            ' for later commands and for the caller's commit or rollback. The State check avoids
            ' closing a connection that is already closed.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#End Region

#Region "Pr_x_DeleteDDPayableBatchTran"

#Region "Pr_x_DeleteDDPayableBatchTran(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), System.Nullable(Of System.Int32))"

    ''' <summary>
    ''' Shortest form: no transaction and the default connection string. It forwards to the full
    ''' overload, and because return_value is passed ByRef along the chain, the value set there
    ''' reaches this caller.
    ''' </summary>
    Public Shared Function Pr_x_DeleteDDPayableBatchTran(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByVal p_batchtransactionid As System.Nullable(Of Int32)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_DeleteDDPayableBatchTran(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_transactiondate, p_batchtransactionid, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_DeleteDDPayableBatchTran(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), System.Nullable(Of System.Int32), System.String)"

    ''' <summary>
    ''' Runs without a transaction against the named connection string. Nothing or "" still selects
    ''' the default.
    ''' </summary>
    Public Shared Function Pr_x_DeleteDDPayableBatchTran(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByVal p_batchtransactionid As System.Nullable(Of Int32), ByVal connectionStringName As String) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_DeleteDDPayableBatchTran(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_transactiondate, p_batchtransactionid, connectionStringName)
        Return returnValue
    End Function

#End Region

#Region "Pr_x_DeleteDDPayableBatchTran(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), System.Nullable(Of System.Int32))"

    ''' <summary>
    ''' Enlists the call in the caller's transaction and uses the default connection string name.
    ''' </summary>
    Public Shared Function Pr_x_DeleteDDPayableBatchTran(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByVal p_batchtransactionid As System.Nullable(Of Int32)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_DeleteDDPayableBatchTran(transaction, return_value, p_transactiondate, p_batchtransactionid, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_DeleteDDPayableBatchTran(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), System.Nullable(Of System.Int32), System.String)"

    Public Shared Function Pr_x_DeleteDDPayableBatchTran(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByVal p_batchtransactionid As System.Nullable(Of Int32), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        ' The same connection choice as above: an empty or missing name selects the configured
        ' default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_DeleteDDPayableBatchTran")
        ' The procedure's RETURN code comes back here. Its incoming value is not used by the
        ' server.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A date with no value becomes SQL NULL rather than DateTime.MinValue or another default.
        ' The procedure therefore decides how a missing date is handled.
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The batch transaction id follows the same null rule. For example, Nothing is sent as
        ' NULL, while 0 is sent as the number 0.
        If p_batchtransactionid.HasValue Then
            db.AddParameter(dbCommand, "@p_batchTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchtransactionid)
        Else
            db.AddParameter(dbCommand, "@p_batchTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Dim returnValue As Data.DataSet

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' A transaction makes the command run on that transaction's connection. Without one,
            ' the Database object supplies a connection.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value changes only when the procedure actually returned a value. Otherwise
            ' the caller's earlier value survives the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' As in the other procedures, only a connection obtained without a caller's
            ' transaction is closed here.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#End Region

#Region "Pr_x_GetAccounts"

#Region "Pr_x_GetAccounts(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.String, System.String, ByRef System.String, System.Nullable(Of System.Boolean))"

    ''' <summary>
    ''' Lists accounts using a default connection and no transaction. The ByRef return_value and
    ''' [error] pass through the chain, so both are updated after the call.
    ''' </summary>
    Public Shared Function Pr_x_GetAccounts(ByRef return_value As System.Nullable(Of Int32), ByVal p_accounttypecode As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_isshowunpassedaccounts As System.Nullable(Of Boolean), ByVal p_isshowclosedaccounts As System.Nullable(Of Boolean), ByVal p_isshowaccountnozero As System.Nullable(Of Boolean), ByVal p_criteria As System.String, ByVal p_extracolumnstring As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetAccounts(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_accounttypecode, p_accountheadid, p_isshowunpassedaccounts, p_isshowclosedaccounts, p_isshowaccountnozero, p_criteria, p_extracolumnstring, [error], debug, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetAccounts(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.String, System.String, ByRef System.String, System.Nullable(Of System.Boolean), System.String)"

    ''' <summary>
    ''' Same call as the shorter form but against the named connection string. An empty or missing
    ''' name falls back to the default.
    ''' </summary>
    Public Shared Function Pr_x_GetAccounts(ByRef return_value As System.Nullable(Of Int32), ByVal p_accounttypecode As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_isshowunpassedaccounts As System.Nullable(Of Boolean), ByVal p_isshowclosedaccounts As System.Nullable(Of Boolean), ByVal p_isshowaccountnozero As System.Nullable(Of Boolean), ByVal p_criteria As System.String, ByVal p_extracolumnstring As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetAccounts(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_accounttypecode, p_accountheadid, p_isshowunpassedaccounts, p_isshowclosedaccounts, p_isshowaccountnozero, p_criteria, p_extracolumnstring, [error], debug, connectionStringName)
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetAccounts(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.String, System.String, ByRef System.String, System.Nullable(Of System.Boolean))"

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name. The caller
    ''' keeps responsibility for the connection and for committing.
    ''' </summary>
    Public Shared Function Pr_x_GetAccounts(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accounttypecode As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_isshowunpassedaccounts As System.Nullable(Of Boolean), ByVal p_isshowclosedaccounts As System.Nullable(Of Boolean), ByVal p_isshowaccountnozero As System.Nullable(Of Boolean), ByVal p_criteria As System.String, ByVal p_extracolumnstring As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetAccounts(transaction, return_value, p_accounttypecode, p_accountheadid, p_isshowunpassedaccounts, p_isshowclosedaccounts, p_isshowaccountnozero, p_criteria, p_extracolumnstring, [error], debug, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetAccounts(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.Nullable(Of System.Boolean), System.String, System.String, ByRef System.String, System.Nullable(Of System.Boolean), System.String)"

    Public Shared Function Pr_x_GetAccounts(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accounttypecode As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_isshowunpassedaccounts As System.Nullable(Of Boolean), ByVal p_isshowclosedaccounts As System.Nullable(Of Boolean), ByVal p_isshowaccountnozero As System.Nullable(Of Boolean), ByVal p_criteria As System.String, ByVal p_extracolumnstring As System.String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetAccounts")
        ' The return code slot is added first, ahead of the inputs. The value passed in is ignored
        ' by the server.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accounttypecode.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
        Else
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The three show flags are nullable Booleans. True or False is sent as a bit, and no value
        ' is sent as NULL, which gives the procedure three distinct states per flag.
        If p_isshowunpassedaccounts.HasValue Then
            db.AddParameter(dbCommand, "@p_IsShowUnPassedAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowunpassedaccounts)
        Else
            db.AddParameter(dbCommand, "@p_IsShowUnPassedAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isshowclosedaccounts.HasValue Then
            db.AddParameter(dbCommand, "@p_IsShowClosedAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowclosedaccounts)
        Else
            db.AddParameter(dbCommand, "@p_IsShowClosedAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_isshowaccountnozero.HasValue Then
            db.AddParameter(dbCommand, "@p_IsShowAccountNoZero", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowaccountnozero)
        Else
            db.AddParameter(dbCommand, "@p_IsShowAccountNoZero", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Strings are checked against Nothing, not emptiness. Nothing becomes SQL NULL, while ""
        ' is sent as an empty string, so the procedure can tell the two apart.
        If (p_criteria IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' An input string longer than Size is cut to Size characters before sending. For example,
        ' a 1200-character criteria string reaches the procedure as its first 1000 characters.
        dbCommand.Parameters("@p_Criteria").Size = 1000
        If (p_extracolumnstring IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_ExtraColumnString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_extracolumnstring)
        Else
            db.AddParameter(dbCommand, "@p_ExtraColumnString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The extra column text has the same 1000-character limit: anything past that length never
        ' reaches the procedure.
        dbCommand.Parameters("@p_ExtraColumnString").Size = 1000
        ' @error is both sent and received. Its size of 4000 limits how much text the procedure
        ' can return into it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' Debug with no value is sent as NULL, and the procedure decides what NULL means.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Dim returnValue As Data.DataSet

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' The same transaction rule applies: with a transaction the command joins it, and
            ' without one the command runs on its own connection.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Read after execution, because output values are only filled once the command
            ' completes. A NULL return leaves the caller's value untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            ' [error] is overwritten only when the procedure sets @error to a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@error"))

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. A transaction's
            ' connection is left open for its owner.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#End Region

#Region "Pr_x_GetAccountsByClientId"

#Region "Pr_x_GetAccountsByClientId(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), ByRef System.String, ByRef System.String, System.Nullable(Of System.Boolean))"

    ''' <summary>
    ''' Looks up accounts for a client id with the default connection and no transaction.
    ''' return_value, [error] and p_out_customername are ByRef, so the output values reach this
    ''' caller.
    ''' </summary>
    Public Shared Function Pr_x_GetAccountsByClientId(ByRef return_value As System.Nullable(Of Int32), ByVal p_clientid As System.Nullable(Of Int32), ByRef [error] As System.String, ByRef p_out_customername As System.String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetAccountsByClientId(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_clientid, [error], p_out_customername, debug, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetAccountsByClientId(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), ByRef System.String, ByRef System.String, System.Nullable(Of System.Boolean), System.String)"

    ''' <summary>
    ''' Same as the shorter form but against a named connection string. Nothing or "" selects the
    ''' default.
    ''' </summary>
    Public Shared Function Pr_x_GetAccountsByClientId(ByRef return_value As System.Nullable(Of Int32), ByVal p_clientid As System.Nullable(Of Int32), ByRef [error] As System.String, ByRef p_out_customername As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetAccountsByClientId(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_clientid, [error], p_out_customername, debug, connectionStringName)
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetAccountsByClientId(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), ByRef System.String, ByRef System.String, System.Nullable(Of System.Boolean))"

    ''' <summary>
    ''' Runs inside the caller's transaction and uses the default connection string name.
    ''' </summary>
    Public Shared Function Pr_x_GetAccountsByClientId(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_clientid As System.Nullable(Of Int32), ByRef [error] As System.String, ByRef p_out_customername As System.String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetAccountsByClientId(transaction, return_value, p_clientid, [error], p_out_customername, debug, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetAccountsByClientId(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.Int32), ByRef System.String, ByRef System.String, System.Nullable(Of System.Boolean), System.String)"

    Public Shared Function Pr_x_GetAccountsByClientId(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_clientid As System.Nullable(Of Int32), ByRef [error] As System.String, ByRef p_out_customername As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetAccountsByClientId")
        ' A ReturnValue parameter: its incoming value is ignored, and the procedure's RETURN code
        ' is read from it after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_clientid.HasValue Then
            db.AddParameter(dbCommand, "@p_ClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clientid)
        Else
            db.AddParameter(dbCommand, "@p_ClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput with room for 4000 characters of returned text.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' Although the name marks it as an output, it is added as InputOutput, so the caller's
        ' current p_out_customername is also sent to the procedure.
        db.AddParameter(dbCommand, "@p_Out_CustomerName", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_customername)
        ' Size 1000 caps the customer name that can be returned. Any longer value would not fit
        ' the parameter.
        dbCommand.Parameters("@p_Out_CustomerName").Size = 1000
        ' This procedure's debug parameter is named @debug in lower case. The flag is sent as NULL
        ' when it has no value.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Dim returnValue As Data.DataSet

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied only when it is not DBNull. Otherwise the caller's
            ' return_value stays unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            ' [error] is copied back only when the procedure set @error to a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            ' The customer name follows the same rule: a NULL output leaves the caller's string as
            ' it was, so a caller that needs to detect "no name" should clear the variable before
            ' the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_Out_CustomerName")) Then p_out_customername = CStr(db.GetParameterValue(dbCommand, "@p_Out_CustomerName"))

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped when a transaction was passed, because that connection belongs to
            ' the caller's transaction.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region


#End Region

#Region "Pr_x_GetBackDatedEntries"

#Region "Pr_x_GetBackDatedEntries(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), ByRef System.Nullable(Of System.Int32), ByRef System.Nullable(Of System.Int32), ByRef System.String, System.Nullable(Of System.Boolean))"

    ''' <summary>
    ''' Fetches back-dated entries for a transaction date using the default connection and no
    ''' transaction. It passes return_value, both total outputs and [error] ByRef, so whatever the
    ''' next overload stores in them flows back here.
    ''' </summary>
    Public Shared Function Pr_x_GetBackDatedEntries(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByRef p_out_totalcreditamount As System.Nullable(Of Int32), ByRef p_out_totaldebitamount As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetBackDatedEntries(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_transactiondate, p_out_totalcreditamount, p_out_totaldebitamount, [error], debug, CType(Nothing, String))
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetBackDatedEntries(ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), ByRef System.Nullable(Of System.Int32), ByRef System.Nullable(Of System.Int32), ByRef System.String, System.Nullable(Of System.Boolean), System.String)"

    ''' <summary>
    ''' Same call but against the named connection string, forwarded with no transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetBackDatedEntries(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByRef p_out_totalcreditamount As System.Nullable(Of Int32), ByRef p_out_totaldebitamount As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetBackDatedEntries(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_transactiondate, p_out_totalcreditamount, p_out_totaldebitamount, [error], debug, connectionStringName)
        Return returnValue
    End Function

#End Region

#Region "Pr_x_GetBackDatedEntries(System.Data.Common.DbTransaction, ByRef System.Nullable(Of System.Int32), System.Nullable(Of System.DateTime), ByRef System.Nullable(Of System.Int32), ByRef System.Nullable(Of System.Int32), ByRef System.String, System.Nullable(Of System.Boolean))"

    ''' <summary>
    ''' Runs inside the caller's transaction and forwards Nothing as the connection string name. The
    ''' ByRef totals and [error] are handed on unchanged, so they carry back any values assigned
    ''' further down the chain.
    ''' </summary>
    Public Shared Function Pr_x_GetBackDatedEntries(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of Date), ByRef p_out_totalcreditamount As System.Nullable(Of Int32), ByRef p_out_totaldebitamount As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Dim returnValue As Data.DataSet = SqlStoredProcedureExecutor.Pr_x_GetBackDatedEntries(transaction, return_value, p_transactiondate, p_out_totalcreditamount, p_out_totaldebitamount, [error], debug, CType(Nothing, String))
        Return returnValue
    End Function

#End Region


#End Region

End Class
