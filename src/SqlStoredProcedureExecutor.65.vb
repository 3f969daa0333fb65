' Wraps several stored procedures in shared functions. Each full overload builds a command, binds
' typed parameters, runs it into a DataSet, and copies the procedure's return code and error text
' back to the caller. The shorter overloads of each procedure fill a missing transaction or
' connection string name with Nothing and delegate to the full overload, which does all the work.
' Results come back three ways: the DataSet as the function result, plus the ByRef return_value
' and error arguments. When a transaction is passed, the command joins it and the connection stays
' open for the caller; otherwise any connection still open on the command is closed before
' returning.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

   ''' <summary>
   ''' Full overload for the balance calculation procedure. It takes both an optional transaction
   ''' and an optional connection string name, and every argument except the transaction and name
   ''' maps to one procedure parameter. Callers must pass every argument explicitly because no
   ''' shorter overload of this procedure is declared here.
   ''' </summary>
   Public Overloads Shared Function pr_c_DailyReverseBalancesCalWithLimit(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_sdate As System.Nullable(Of DateTime), ByVal p_edate As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
     Dim returnSet As DataSet
     Dim db As Database
     ' A null or empty name falls back to the configured default. For example, passing "" connects
     ' exactly as passing Nothing does, not to a database with an empty name.
     If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If
     ' The command is a stored-procedure command, so the procedure name must match the server's
     ' name. Parameters are then matched by name, not by the order they are added.
     Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_DailyReverseBalancesCalWithLimit")
     ' The return-value slot must exist before execution so the procedure's integer result has
     ' somewhere to land. For a ReturnValue parameter, the incoming value is not sent to the
     ' server.
     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     ' Every nullable argument follows this pattern: with no value, it is bound as DBNull. The
     ' procedure therefore receives an explicit SQL NULL, and any default the procedure declares
     ' for that parameter does not apply.
     If p_sdate.HasValue Then
      db.AddParameter(dbCommand, "@p_SDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_sdate)
     Else
      db.AddParameter(dbCommand, "@p_SDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If p_edate.HasValue Then
      db.AddParameter(dbCommand, "@p_EDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_edate)
     Else
      db.AddParameter(dbCommand, "@p_EDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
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
     If p_calculateunpostedinterest.HasValue Then
      db.AddParameter(dbCommand, "@p_CalculateUnpostedInterest", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_calculateunpostedinterest)
     Else
      db.AddParameter(dbCommand, "@p_CalculateUnpostedInterest", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If isnestedcalling.HasValue Then
      db.AddParameter(dbCommand, "@isNestedCalling", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
     Else
      db.AddParameter(dbCommand, "@isNestedCalling", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' The error text is sent in both directions. The caller's current string goes to the
     ' procedure, and the procedure's possibly rewritten message is read back after execution.
     db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
     ' The size is fixed here instead of being inferred from the incoming string. This lets the
     ' procedure return a message of up to 4000 characters even when the caller passed a short or
     ' empty string.
     dbCommand.Parameters("@error").Size = 4000
     If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
     Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     Try
      ' The timeout is set before the branch, so it applies whether or not the call runs inside a
      ' caller's transaction.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      ' With no transaction, the library opens its own connection for the call. With a
      ' transaction, the command runs on that transaction's connection, so the procedure's work
      ' commits or rolls back with the caller's other statements.
      If transaction Is Nothing Then
       returnSet = db.ExecuteDataSet(dbCommand)
      Else
       returnSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' The outputs are read only after the DataSet is filled. A DBNull leaves the caller's
      ' variable unchanged. For example, if the caller passed return_value = 5 and the procedure
      ' returned 0, the caller sees 0; if the slot came back DBNull, the caller still sees 5.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
       return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      ' The error text follows the same rule as the return value: the caller's string is replaced
      ' only when the procedure produced a non-null message.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
       [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If

      Return returnSet
     Catch e As Exception
      Throw e
     Finally
      ' Closing is skipped when a transaction was supplied. That connection belongs to the caller,
      ' and closing it here would end the caller's transaction before it could commit.
      If transaction Is Nothing Then
       ' The state check means a connection the library already closed, or one never opened, is
       ' left alone.
       If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
       End If
      End If
     End Try
   End Function

   ''' <summary>
   ''' Convenience overload for the lien-info update. It uses no transaction and the default
   ''' connection string. The ByRef return_value and error arguments are forwarded as ByRef, so
   ''' results written by the full overload reach this caller's variables.
   ''' </summary>
   Public Shared Function pr_c_FdLienInfoIsActiveUpdate(ByRef  return_value As System.Nullable(Of Integer), ByVal p_fdlieninfoid As System.Nullable(Of Integer), ByVal p_loanaccountid As System.Nullable(Of Integer), ByVal p_selectiontype As System.Nullable(Of Boolean), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_FdLienInfoIsActiveUpdate(Nothing, return_value, p_fdlieninfoid, p_loanaccountid, p_selectiontype, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Runs outside any transaction against the named connection. A null or empty name still selects
   ''' the configured default.
   ''' </summary>
   Public Shared Function pr_c_FdLienInfoIsActiveUpdate(ByRef  return_value As System.Nullable(Of Integer), ByVal p_fdlieninfoid As System.Nullable(Of Integer), ByVal p_loanaccountid As System.Nullable(Of Integer), ByVal p_selectiontype As System.Nullable(Of Boolean), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_c_FdLienInfoIsActiveUpdate(Nothing, return_value, p_fdlieninfoid, p_loanaccountid, p_selectiontype, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' Joins the caller's transaction using the default connection string name. The transaction's
   ''' connection should therefore point at the same database the default name resolves to.
   ''' </summary>
   Public Shared Function pr_c_FdLienInfoIsActiveUpdate(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_fdlieninfoid As System.Nullable(Of Integer), ByVal p_loanaccountid As System.Nullable(Of Integer), ByVal p_selectiontype As System.Nullable(Of Boolean), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_FdLienInfoIsActiveUpdate(transaction, return_value, p_fdlieninfoid, p_loanaccountid, p_selectiontype, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Full overload for the lien-info procedure. It binds two integer ids and a Boolean selection
   ''' flag, plus the shared return-value, error and debug parameters, then executes with the same
   ''' transaction and cleanup rules as the other full overloads.
   ''' </summary>
   Public Shared Function pr_c_FdLienInfoIsActiveUpdate(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_fdlieninfoid As System.Nullable(Of Integer), ByVal p_loanaccountid As System.Nullable(Of Integer), ByVal p_selectiontype As System.Nullable(Of Boolean), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
     Dim returnSet As DataSet
     Dim db As Database
     If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If
     ' The procedure name passed here must match the server's.
     Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_FdLienInfoIsActiveUpdate")
     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If p_fdlieninfoid.HasValue Then
      db.AddParameter(dbCommand, "@p_fdLienInfoId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fdlieninfoid)
     Else
      db.AddParameter(dbCommand, "@p_fdLienInfoId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If p_loanaccountid.HasValue Then
      db.AddParameter(dbCommand, "@p_loanAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanaccountid)
     Else
      db.AddParameter(dbCommand, "@p_loanAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' A Boolean with no value becomes SQL NULL rather than False, so the procedure can tell "not
     ' specified" apart from an explicit False.
     If p_selectiontype.HasValue Then
      db.AddParameter(dbCommand, "@p_selectionType", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_selectiontype)
     Else
      db.AddParameter(dbCommand, "@p_selectionType", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' The same 4000-character in/out error channel used by every full overload here.
     db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
     dbCommand.Parameters("@error").Size = 4000
     If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
     Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
       returnSet = db.ExecuteDataSet(dbCommand)
      Else
       returnSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
       return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
       [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If

      ' The DataSet holds whatever result sets the procedure selects. It may contain no tables if
      ' the procedure only performs updates.
      Return returnSet
     Catch e As Exception
      Throw e
     Finally
      ' Only a connection opened for this call is closed; a caller's transaction keeps its
      ' connection.
      If transaction Is Nothing Then
       If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
       End If
      End If
     End Try
   End Function

   ''' <summary>
   ''' Simplest repayment-schedule overload: no transaction and the default connection string name.
   ''' Everything else passes straight through to the full overload.
   ''' </summary>
   Public Shared Function pr_c_GenerateRepaymentSchedule(ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_installmentamount As System.Nullable(Of Decimal), ByVal p_effectivedate As System.Nullable(Of DateTime), ByVal p_saverecord As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_GenerateRepaymentSchedule(Nothing, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, p_installmentamount, p_effectivedate, p_saverecord, p_userid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Same as the simplest overload, but against a named connection. Nothing or "" still means the
   ''' configured default.
   ''' </summary>
   Public Shared Function pr_c_GenerateRepaymentSchedule(ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_installmentamount As System.Nullable(Of Decimal), ByVal p_effectivedate As System.Nullable(Of DateTime), ByVal p_saverecord As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_c_GenerateRepaymentSchedule(Nothing, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, p_installmentamount, p_effectivedate, p_saverecord, p_userid, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' Joins the caller's transaction on the default connection string name, so schedule rows
   ''' written by the procedure are part of the caller's unit of work.
   ''' </summary>
   Public Shared Function pr_c_GenerateRepaymentSchedule(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_installmentamount As System.Nullable(Of Decimal), ByVal p_effectivedate As System.Nullable(Of DateTime), ByVal p_saverecord As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_GenerateRepaymentSchedule(transaction, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, p_installmentamount, p_effectivedate, p_saverecord, p_userid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Full repayment-schedule overload. It binds an account-head id, a from/to account id pair, an
   ''' installment amount, an effective date, a save flag and a user id, then executes and reads
   ''' back the return code and error text.
   ''' </summary>
   Public Shared Function pr_c_GenerateRepaymentSchedule(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_toaccountid As System.Nullable(Of Integer), ByVal p_installmentamount As System.Nullable(Of Decimal), ByVal p_effectivedate As System.Nullable(Of DateTime), ByVal p_saverecord As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
     Dim returnSet As DataSet
     Dim db As Database
     If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If
     ' The procedure name passed here must match the server's.
     Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GenerateRepaymentSchedule")
     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If p_accountheadid.HasValue Then
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
     Else
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' The from and to account ids are bound independently. Either one can be sent as NULL while
     ' the other carries a value.
     If p_fromaccountid.HasValue Then
      db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
     Else
      db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If p_toaccountid.HasValue Then
      db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
     Else
      db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' An installment amount with no value is sent as NULL, so the procedure decides what amount
     ' applies.
     If p_installmentamount.HasValue Then
      ' The amount is bound as DbType.Currency rather than Decimal. The value is therefore carried
      ' in the provider's currency type, with that type's range and scale.
      db.AddParameter(dbCommand, "@p_InstallmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
     Else
      db.AddParameter(dbCommand, "@p_InstallmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If p_effectivedate.HasValue Then
      db.AddParameter(dbCommand, "@p_EffectiveDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_effectivedate)
     Else
      db.AddParameter(dbCommand, "@p_EffectiveDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' A save flag with no value arrives as NULL. This is distinct from both True and False for
     ' the procedure.
     If p_saverecord.HasValue Then
      db.AddParameter(dbCommand, "@p_SaveRecord", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, p_saverecord)
     Else
      db.AddParameter(dbCommand, "@p_SaveRecord", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If p_userid.HasValue Then
      db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
     Else
      db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' Error text round-trips as in the other procedures. A message of up to 4000 characters is
     ' read back after execution.
     db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
     dbCommand.Parameters("@error").Size = 4000
     If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
     Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      ' Without a transaction, the library manages the connection for this call alone.
      If transaction Is Nothing Then
       returnSet = db.ExecuteDataSet(dbCommand)
      Else
       returnSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' The return code overwrites the caller's variable only when it is non-null.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
       return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
       [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If

      Return returnSet
     Catch e As Exception
      Throw e
     Finally
      ' Cleanup runs even when execution throws, but only for connections this call owns.
      If transaction Is Nothing Then
       If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
       End If
      End If
     End Try
   End Function

   ''' <summary>
   ''' Simplest sub-account schedule overload: no transaction and the default connection string
   ''' name. It forwards the three ids and the ByRef outputs unchanged.
   ''' </summary>
   Public Shared Function pr_c_GenerateSubAccountRepaymentSchedule(ByRef  return_value As System.Nullable(Of Integer), ByVal p_subaccountid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_GenerateSubAccountRepaymentSchedule(Nothing, return_value, p_subaccountid, p_userid, p_orgelementid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Runs against a named connection outside any transaction.
   ''' </summary>
   Public Shared Function pr_c_GenerateSubAccountRepaymentSchedule(ByRef  return_value As System.Nullable(Of Integer), ByVal p_subaccountid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_c_GenerateSubAccountRepaymentSchedule(Nothing, return_value, p_subaccountid, p_userid, p_orgelementid, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' Joins the caller's transaction using the default connection string name.
   ''' </summary>
   Public Shared Function pr_c_GenerateSubAccountRepaymentSchedule(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_subaccountid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_GenerateSubAccountRepaymentSchedule(transaction, return_value, p_subaccountid, p_userid, p_orgelementid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Full sub-account schedule overload. It binds a sub-account id, a user id and an org-element
   ''' id, each sent as NULL when empty, plus the shared error and debug parameters.
   ''' </summary>
   Public Shared Function pr_c_GenerateSubAccountRepaymentSchedule(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_subaccountid As System.Nullable(Of Integer), ByVal p_userid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
     Dim returnSet As DataSet
     Dim db As Database
     If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
     Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
     End If
     ' The procedure name passed here must match the server's.
     Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GenerateSubAccountRepaymentSchedule")
     db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
     If p_subaccountid.HasValue Then
      db.AddParameter(dbCommand, "@p_SubAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_subaccountid)
     Else
      db.AddParameter(dbCommand, "@p_SubAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     If p_userid.HasValue Then
      db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
     Else
      db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' The org-element id becomes SQL NULL when it has no value, like every other nullable input
     ' here.
     If p_orgelementid.HasValue Then
      db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
     Else
      db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     ' The caller's error string is sent in and may be replaced by the procedure's message.
     db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
     dbCommand.Parameters("@error").Size = 4000
     If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
     Else
      db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
     End If
     Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
       returnSet = db.ExecuteDataSet(dbCommand)
      Else
       returnSet = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' If the return slot comes back DBNull, return_value keeps whatever the caller passed in.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
       return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
       [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
      End If

      Return returnSet
     Catch e As Exception
      Throw e
     Finally
      ' With a caller's transaction, the connection is left open so the caller can commit or roll
      ' back.
      If transaction Is Nothing Then
       If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
        dbCommand.Connection.Close()
       End If
      End If
     End Try
   End Function

   ''' <summary>
   ''' Amortization-chart overload taking only an account id. It passes Nothing for both the
   ''' transaction and the connection string name, so the default connection is used outside any
   ''' transaction.
   ''' </summary>
   Public Shared Function pr_c_GetAmortizationChart(ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_GetAmortizationChart(Nothing, return_value, p_accountid, [error], debug, Nothing)
   End Function

   ''' <summary>
   ''' Named-connection variant. Passing Nothing or "" as the name behaves the same as the shorter
   ''' overload.
   ''' </summary>
   Public Shared Function pr_c_GetAmortizationChart(ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
       Return pr_c_GetAmortizationChart(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
   End Function

   ''' <summary>
   ''' Transaction variant. It forwards Nothing as the connection string name, so the default name
   ''' is used while the command runs on the caller's transaction.
   ''' </summary>
   Public Shared Function pr_c_GetAmortizationChart(ByVal transaction As DbTransaction, ByRef  return_value As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByRef  [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
      Return pr_c_GetAmortizationChart(transaction, return_value, p_accountid, [error], debug, Nothing)
   End Function

End Class
