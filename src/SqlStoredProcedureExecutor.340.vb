' Wraps three stored procedures as shared methods, each taking nullable arguments, with several
' overloads per procedure. The fullest overload picks a database from a connection string name, or
' from ConfigManager.ConnectionStringName when none is given. It builds a stored procedure
' command, turns each missing argument into DBNull and fixes lengths on text parameters. It then
' runs the procedure into a DataSet, inside the caller's transaction if one is given. Output and
' return values are copied back into the ByRef arguments only when the database sent a non-null
' value. The shorter overloads fill in Nothing for the transaction and/or connection name and
' forward the call.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_saveIbtTranDrBranchV1"

    Public Shared Function pr_x_saveIbtTranDrBranchV1(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_trananywhereid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_trandescid As Nullable(Of Int32), ByVal p_remarks As String, ByVal p_accnofordisplay As String, ByVal p_custname As String, ByVal p_transactionmode As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_instrumenttypeid As Nullable(Of Int32), ByVal p_instrumentdate As Nullable(Of DateTime), ByVal p_instrumentno As String, ByVal p_tokenno As String, ByVal p_trantype As Nullable(Of Int32), ByVal p_ibtorgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef p_out_tranidac As Nullable(Of Int32), ByRef p_out_tranidibt As Nullable(Of Int32), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Both Nothing and "" fall back to the configured default name, so an empty string never
        ' reaches CreateDatabase.
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command only names the procedure. Every parameter below is attached by name, so the
        ' names must match the procedure's declared parameter names exactly.
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_saveIbtTranDrBranchV1")
        ' A ReturnValue parameter ignores the value passed in here. return_value is overwritten
        ' only when the procedure's return code comes back non-null.
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each nullable argument follows the same pattern. With a value it is sent as is, for
        ' example p_trananywhereid = 42 sends 42. With no value it is sent as DBNull.Value, so the
        ' procedure sees SQL NULL rather than its own parameter default.
        If (p_trananywhereid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trananywhereid)
        Else
            db.AddParameter(dbCmd, "@p_tranAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_accountheadid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_accountid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_trandescid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trandescid)
        Else
            db.AddParameter(dbCmd, "@p_TranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' For strings only Nothing maps to NULL. An empty string "" is sent as an empty value, not
        ' as NULL.
        If (p_remarks Is Nothing = False) Then
            db.AddParameter(dbCmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(dbCmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after AddParameter and looked up by the same name, so a rename must
        ' change both lines. The 100 here declares the parameter length sent to the provider for
        ' @p_Remarks.
        dbCmd.Parameters("@p_Remarks").Size = 100

        If (p_accnofordisplay Is Nothing = False) Then
            db.AddParameter(dbCmd, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accnofordisplay)
        Else
            db.AddParameter(dbCmd, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Account number display text is declared with a length of 15, much shorter than the 100
        ' used for remarks and customer name.
        dbCmd.Parameters("@p_accNoForDisplay").Size = 15

        If (p_custname Is Nothing = False) Then
            db.AddParameter(dbCmd, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_custname)
        Else
            db.AddParameter(dbCmd, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCmd.Parameters("@p_custName").Size = 100

        If (p_transactionmode.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionmode)
        Else
            db.AddParameter(dbCmd, "@p_transactionMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_transactiondate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Amounts go as DbType.Currency, while the .NET argument is a Decimal. The
        ' Nothing-to-DBNull rule is the same as for the integer arguments.
        If (p_transactionamount.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(dbCmd, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_instrumenttypeid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)
        Else
            db.AddParameter(dbCmd, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_instrumentdate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)
        Else
            db.AddParameter(dbCmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_instrumentno Is Nothing = False) Then
            db.AddParameter(dbCmd, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentno)
        Else
            db.AddParameter(dbCmd, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        dbCmd.Parameters("@p_InstrumentNo").Size = 15

        If (p_tokenno Is Nothing = False) Then
            db.AddParameter(dbCmd, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(dbCmd, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Token number is declared with length 12, the shortest text parameter in this call.
        dbCmd.Parameters("@p_tokenNo").Size = 12

        If (p_trantype.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_tranType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trantype)
        Else
            db.AddParameter(dbCmd, "@p_tranType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_ibtorgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_IbtOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ibtorgelementid)
        Else
            db.AddParameter(dbCmd, "@p_IbtOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_enteredby.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(dbCmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_passedby.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_passedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
        Else
            db.AddParameter(dbCmd, "@p_passedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Both transaction ids are InputOutput, so the caller's current values are sent in as well
        ' as read back. After execution they are replaced only if the procedure leaves a non-null
        ' value.
        db.AddParameter(dbCmd, "@p_out_tranIdAc", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_tranidac)

        db.AddParameter(dbCmd, "@p_out_tranIdIbt", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_tranidibt)

        ' The warning text is also InputOutput and sends the caller's string in. Its declared size
        ' of 1000 bounds how much text the parameter carries.
        db.AddParameter(dbCmd, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
        dbCmd.Parameters("@warning").Size = 1000

        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The error text gets 4000 here, while pr_x_saveIbtTranServiceBranch declares 8000 for its
        ' own @error.
        dbCmd.Parameters("@error").Size = 4000

        ' When debug has no value, NULL is sent; what the procedure does with a NULL flag is
        ' decided in the database.
        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager on every call, so one setting governs all these
            ' procedures.
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetVariable As DataSet
            ' With no transaction the database object runs the command on its own connection. With
            ' a transaction the command joins that transaction's connection and commit or rollback
            ' stays with the caller.
            If (transaction Is Nothing) Then
                dataSetVariable = db.ExecuteDataSet(dbCmd)
            Else
                dataSetVariable = db.ExecuteDataSet(dbCmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has returned. Each is checked with
            ' IsDBNull first, because casting DBNull to Nullable(Of Int32) or String would throw.
            If (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (IsDBNull(db.GetParameterValue(dbCmd, "@p_out_tranIdAc")) = False) Then
                p_out_tranidac = CType(db.GetParameterValue(dbCmd, "@p_out_tranIdAc"), Nullable(Of Int32))
            End If
            If (IsDBNull(db.GetParameterValue(dbCmd, "@p_out_tranIdIbt")) = False) Then
                p_out_tranidibt = CType(db.GetParameterValue(dbCmd, "@p_out_tranIdIbt"), Nullable(Of Int32))
            End If
            ' warning and [error] carry the procedure's messages back; a caller should inspect
            ' them as well as return_value to judge the outcome.
            If (IsDBNull(db.GetParameterValue(dbCmd, "@warning")) = False) Then
                warning = CType(db.GetParameterValue(dbCmd, "@warning"), String)
            End If
            If (IsDBNull(db.GetParameterValue(dbCmd, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If
            Return dataSetVariable
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method did not receive a transaction. A
            ' connection belonging to the caller's transaction must stay open for later commands
            ' and the final commit or rollback.
            If (transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open) Then
                dbCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_saveIbtTranServiceBranch"

    ''' <summary>
    ''' Shortest overload: no transaction and the default connection string. It forwards to the full
    ''' overload with Nothing for both.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranServiceBranch(ByRef return_value As Nullable(Of Int32), ByVal p_loginorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trforgelementid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_trantype As Nullable(Of Int32), ByVal p_tranamount As Nullable(Of Decimal), ByVal p_anywhereid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_headid As Nullable(Of Int32), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_saveIbtTranServiceBranch(Nothing, return_value, p_loginorgelementid, p_orgelementid, p_trforgelementid, p_workingdate, p_trantype, p_tranamount, p_anywhereid, p_userid, p_headid, isnestedcalling, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload but lets the caller choose the connection string name, still
    ''' without a transaction.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranServiceBranch(ByRef return_value As Nullable(Of Int32), ByVal p_loginorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trforgelementid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_trantype As Nullable(Of Int32), ByVal p_tranamount As Nullable(Of Decimal), ByVal p_anywhereid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_headid As Nullable(Of Int32), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_saveIbtTranServiceBranch(Nothing, return_value, p_loginorgelementid, p_orgelementid, p_trforgelementid, p_workingdate, p_trantype, p_tranamount, p_anywhereid, p_userid, p_headid, isnestedcalling, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the configured default connection string. The
    ''' transaction's connection is left open afterwards.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranServiceBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_loginorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trforgelementid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_trantype As Nullable(Of Int32), ByVal p_tranamount As Nullable(Of Decimal), ByVal p_anywhereid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_headid As Nullable(Of Int32), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_saveIbtTranServiceBranch(transaction, return_value, p_loginorgelementid, p_orgelementid, p_trforgelementid, p_workingdate, p_trantype, p_tranamount, p_anywhereid, p_userid, p_headid, isnestedcalling, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs pr_x_saveIbtTranServiceBranch and returns its result sets. The only values copied back
    ''' are return_value and [error], each only when non-null. Unlike pr_x_saveIbtTranDrBranchV1
    ''' there are no output ids and no warning text, so the return code and error text are the only
    ''' outcome signals.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranServiceBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_loginorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_trforgelementid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of DateTime), ByVal p_trantype As Nullable(Of Int32), ByVal p_tranamount As Nullable(Of Decimal), ByVal p_anywhereid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_headid As Nullable(Of Int32), ByVal isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing
        ' Same fallback as above: Nothing or "" selects ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name string is the link to the database. It must match the stored
        ' procedure exactly.
        Dim dbCmd As DbCommand = db.GetStoredProcCommand("pr_x_saveIbtTranServiceBranch")
        ' The procedure's return code is read back after execution; the value passed in here is
        ' not sent.
        db.AddParameter(dbCmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_loginorgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_loginOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loginorgelementid)
        Else
            db.AddParameter(dbCmd, "@p_loginOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_trforgelementid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_trfOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trforgelementid)
        Else
            db.AddParameter(dbCmd, "@p_trfOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_workingdate.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(dbCmd, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_trantype.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_tranType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trantype)
        Else
            db.AddParameter(dbCmd, "@p_tranType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The amount uses DbType.Currency. A Nothing amount sends NULL rather than zero, so 0 and
        ' no value reach the procedure differently.
        If (p_tranamount.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_tranAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_tranamount)
        Else
            db.AddParameter(dbCmd, "@p_tranAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_anywhereid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_AnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_anywhereid)
        Else
            db.AddParameter(dbCmd, "@p_AnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_userid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_headid.HasValue = True) Then
            db.AddParameter(dbCmd, "@p_headId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_headid)
        Else
            db.AddParameter(dbCmd, "@p_headId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' isnestedcalling follows the same pattern as debug: True or False is sent as a bit, and
        ' no value is sent as NULL.
        If (isnestedcalling.HasValue = True) Then
            db.AddParameter(dbCmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(dbCmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The error text is InputOutput, so a non-empty [error] passed in is also sent to the
        ' procedure and stays in the variable if the procedure returns NULL.
        db.AddParameter(dbCmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Declared with size 8000, twice the length used for @error in pr_x_saveIbtTranDrBranchV1.
        dbCmd.Parameters("@error").Size = 8000

        If (debug.HasValue = True) Then
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetVariable As DataSet
            ' As above, a Nothing transaction means a standalone execution and a passed
            ' transaction means the caller owns commit, rollback and the connection.
            If (transaction Is Nothing) Then
                dataSetVariable = db.ExecuteDataSet(dbCmd)
            Else
                dataSetVariable = db.ExecuteDataSet(dbCmd, transaction)
            End If
            ' A null return code leaves return_value as the caller passed it, which matters if a
            ' caller reuses the variable across calls.
            If (IsDBNull(db.GetParameterValue(dbCmd, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' [error] is overwritten only when the procedure sets a non-null @error. A caller that
            ' passes Nothing and gets Nothing back received no error text.
            If (IsDBNull(db.GetParameterValue(dbCmd, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCmd, "@error"), String)
            End If
            Return dataSetVariable
        Catch ex As Exception
            Throw ex
        Finally
            ' Same rule as above: only a connection this call opened itself, outside any
            ' transaction, is closed here.
            If (transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open) Then
                dbCmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_x_saveIbtTranThisBranchV1"

    ''' <summary>
    ''' Shortest overload for pr_x_saveIbtTranThisBranchV1. It passes Nothing for both the
    ''' transaction and the connection string name, so the default database runs it without a
    ''' transaction. The ByRef outputs return_value, p_out_tranidibtcr, p_out_tranidibtdr, warning
    ''' and [error] are passed straight through, so the forwarded call's write-backs reach this
    ''' caller.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranThisBranchV1(ByRef return_value As Nullable(Of Int32), ByVal p_anywheretranid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_tokenno As String, ByVal p_ibtorgelementidcr As Nullable(Of Int32), ByVal p_ibtorgelementiddr As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef p_out_tranidibtcr As Nullable(Of Int32), ByRef p_out_tranidibtdr As Nullable(Of Int32), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_saveIbtTranThisBranchV1(Nothing, return_value, p_anywheretranid, p_orgelementid, p_transactiondate, p_transactionamount, p_tokenno, p_ibtorgelementidcr, p_ibtorgelementiddr, p_enteredby, p_passedby, p_out_tranidibtcr, p_out_tranidibtdr, warning, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Chooses the connection string by name but runs without a transaction. A Nothing or empty
    ''' name makes the forwarded call use the configured default.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranThisBranchV1(ByRef return_value As Nullable(Of Int32), ByVal p_anywheretranid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_tokenno As String, ByVal p_ibtorgelementidcr As Nullable(Of Int32), ByVal p_ibtorgelementiddr As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef p_out_tranidibtcr As Nullable(Of Int32), ByRef p_out_tranidibtdr As Nullable(Of Int32), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_saveIbtTranThisBranchV1(Nothing, return_value, p_anywheretranid, p_orgelementid, p_transactiondate, p_transactionamount, p_tokenno, p_ibtorgelementidcr, p_ibtorgelementiddr, p_enteredby, p_passedby, p_out_tranidibtcr, p_out_tranidibtdr, warning, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs pr_x_saveIbtTranThisBranchV1 inside the caller's transaction on the default connection
    ''' string. All ByRef outputs are forwarded unchanged, and the connection tied to the
    ''' transaction remains the caller's to close.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranThisBranchV1(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_anywheretranid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactionamount As Nullable(Of Decimal), ByVal p_tokenno As String, ByVal p_ibtorgelementidcr As Nullable(Of Int32), ByVal p_ibtorgelementiddr As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_passedby As Nullable(Of Int32), ByRef p_out_tranidibtcr As Nullable(Of Int32), ByRef p_out_tranidibtdr As Nullable(Of Int32), ByRef warning As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_saveIbtTranThisBranchV1(transaction, return_value, p_anywheretranid, p_orgelementid, p_transactiondate, p_transactionamount, p_tokenno, p_ibtorgelementidcr, p_ibtorgelementiddr, p_enteredby, p_passedby, p_out_tranidibtcr, p_out_tranidibtdr, warning, [error], debug, Nothing)
    End Function

#End Region

End Class
