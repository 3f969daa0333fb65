' Wraps database stored procedures as shared functions of the partial SqlStoredProcedureExecutor
' class, each returning the procedure's result sets as a DataSet. Every full overload picks a
' Database from an explicit or configured connection string name and builds a stored-procedure
' command. It adds a return-value parameter, one input per argument with DBNull for missing values
' and, where present, an @error in/out text parameter. It then executes inside the caller's
' transaction or on its own connection, and copies the return value and any non-null @error back
' into the ByRef arguments. Shorter overloads only supply Nothing for the transaction or
' connection string name and forward to a fuller one.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor


''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_accountheadid"></param>
''' <param name="p_orgelementid"></param>
''' <param name="p_fromdate"></param>
''' <param name="p_todate"></param>
''' <param name="p_passofficer"></param>
''' <param name="p_mappedincomehead"></param>
''' <param name="p_accountid"></param>
Public Shared Function pr_x_StockPenaltyPosting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_passofficer As Nullable(Of Int32), ByVal p_mappedincomehead As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' A null or empty connectionStringName, for example "", falls back to
' ConfigManager.ConnectionStringName. A caller only needs to name a connection to use something
' other than the configured default.
Dim dbname As Database
If String.IsNullOrEmpty(connectionStringName) Then
    dbname = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
dbname = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' Creates a stored-procedure command for pr_x_StockPenaltyPosting. Every parameter added below is
' attached to this one command before it runs.
Dim cmd As DbCommand = dbname.GetStoredProcCommand("pr_x_StockPenaltyPosting")
' Registered with ReturnValue direction, so the incoming return_value is not sent to the server.
' The slot only receives the procedure's integer return code, which is read back after execution.
dbname.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' Each optional argument follows the same pattern. A Nullable with no value is sent as
' DBNull.Value rather than left out, so the parameter is still present and the procedure sees
' NULL; for example, p_accountheadid = Nothing arrives as @p_accountHeadId NULL.
If p_accountheadid.HasValue Then
dbname.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
Else
dbname.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If p_orgelementid.HasValue Then
dbname.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
Else
dbname.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' The two date bounds are passed through unchanged, and this method never compares p_fromdate with
' p_todate.
If p_fromdate.HasValue Then
dbname.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
Else
dbname.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If p_todate.HasValue Then
dbname.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
Else
dbname.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If p_passofficer.HasValue Then
dbname.AddParameter(cmd, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
Else
dbname.AddParameter(cmd, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If p_mappedincomehead.HasValue Then
dbname.AddParameter(cmd, "@p_mappedIncomeHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_mappedincomehead)
Else
dbname.AddParameter(cmd, "@p_mappedIncomeHead", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
If p_accountid.HasValue Then
dbname.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
Else
dbname.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' @error is InputOutput, so the caller's current [error] text is passed in and the procedure may
' overwrite it. It is declared as AnsiString, a non-Unicode string type.
dbname.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' A variable-length output parameter needs a Size so the provider reserves room for the returned
' text. Messages coming back are therefore capped at 4000 characters.
cmd.Parameters("@error").Size = 4000
' The debug flag uses the same pattern: True or False is sent as given, and Nothing becomes NULL.
If debug.HasValue Then
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
Try
' The timeout comes from configuration on every call and applies to this command only.
cmd.CommandTimeout = ConfigManager.CommandTimeOut
Dim _result As DataSet
' Without a transaction the library opens and closes its own connection. With one, the command
' runs on the transaction's connection, so its work commits or rolls back together with the
' caller's other commands.
If transaction Is Nothing Then
_result =  dbname.ExecuteDataSet(cmd)
Else
_result =  dbname.ExecuteDataSet(cmd, transaction)
End If
' Output values are read only after ExecuteDataSet has filled every result set, which is when
' ADO.NET populates them. A DBNull return code leaves the caller's return_value as it was instead
' of being converted.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@RETURN_VALUE"))	Then
return_value = dbname.GetParameterValue(cmd, "@RETURN_VALUE")
End If
' Same guard for @error: if the procedure leaves it NULL, the caller's original text is kept, so
' [error] = "x" going in stays "x" coming out.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@error"))	Then
[error] = CType(dbname.GetParameterValue(cmd, "@error"),String)
End If
Return _result
Catch ex As Exception
' If ExecuteDataSet throws, neither ByRef argument has been updated yet, and the exception reaches
' the caller after the Finally block has run.
Throw ex
Finally
' The connection is closed only when this method owned it. A connection belonging to a
' caller-supplied transaction must stay open so the caller can run more commands and then commit
' or roll back.
If transaction Is Nothing Then
' The null and state checks make this a no-op when no connection is attached to the command or it
' is already closed.
If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)  Then
cmd.Connection.Close()
End If
End If
End Try
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_xml"></param>
Public Shared Function pr_x_SvingInterestUpdateRemarksForInterestNotPosted(ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Shortest overload: no transaction and the configured default connection, passing Nothing for
' both to the full overload.
Return pr_x_SvingInterestUpdateRemarksForInterestNotPosted(Nothing, return_value, p_xml, debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_xml"></param>
Public Shared Function pr_x_SvingInterestUpdateRemarksForInterestNotPosted(ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' Uses the named connection string without a transaction. Passing Nothing or "" as the name still
' falls back to the configured default.
Return pr_x_SvingInterestUpdateRemarksForInterestNotPosted(Nothing, return_value, p_xml, debug, connectionStringName)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_xml"></param>
Public Shared Function pr_x_SvingInterestUpdateRemarksForInterestNotPosted(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Runs inside the caller's transaction with the default connection string name. The full overload
' leaves that transaction's connection open.
Return pr_x_SvingInterestUpdateRemarksForInterestNotPosted(transaction, return_value, p_xml, debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_xml"></param>
Public Shared Function pr_x_SvingInterestUpdateRemarksForInterestNotPosted(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' Connection choice matches the other full overloads: a null or empty name means
' ConfigManager.ConnectionStringName.
Dim dbname As Database
If String.IsNullOrEmpty(connectionStringName) Then
    dbname = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
dbname = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' This procedure has no @error parameter. The wrapper reports results only through return_value,
' the returned DataSet or an exception.
Dim cmd As DbCommand = dbname.GetStoredProcCommand("pr_x_SvingInterestUpdateRemarksForInterestNotPosted")
dbname.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' p_xml is checked against Nothing, not emptiness. A "" value is sent as an empty string, while
' Nothing becomes NULL.
If p_xml IsNot Nothing Then
dbname.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
Else
dbname.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' The size is set after either branch, so it applies in both cases. For an input string it limits
' what the provider transmits, so text longer than 8000 characters is cut to 8000.
cmd.Parameters("@p_xml").Size = 8000
If debug.HasValue Then
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
Try
' Same configured timeout as every other full overload here.
cmd.CommandTimeout = ConfigManager.CommandTimeOut
Dim _result As DataSet
If transaction Is Nothing Then
_result =  dbname.ExecuteDataSet(cmd)
Else
_result =  dbname.ExecuteDataSet(cmd, transaction)
End If
' Read after the DataSet is filled. A DBNull return keeps the caller's value.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@RETURN_VALUE"))	Then
return_value = dbname.GetParameterValue(cmd, "@RETURN_VALUE")
End If
Return _result
Catch ex As Exception
Throw ex
Finally
' Only a connection this method opened itself is closed; a transaction's connection is left to its
' owner.
If transaction Is Nothing Then
If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)  Then
cmd.Connection.Close()
End If
End If
End Try
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_accountid"></param>
''' <param name="p_isinterestunapplied"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedInterestStatusUpdate(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_isinterestunapplied As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' return_value and [error] are ByRef in both signatures. Values written by the full overload
' therefore reach the original caller's variables through this forwarding call.
Return pr_x_UnAppliedInterestStatusUpdate(Nothing, return_value, p_accountid, p_isinterestunapplied, [error], debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_accountid"></param>
''' <param name="p_isinterestunapplied"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedInterestStatusUpdate(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_isinterestunapplied As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' Named connection, no transaction. A null or empty name is resolved to the default by the full
' overload.
Return pr_x_UnAppliedInterestStatusUpdate(Nothing, return_value, p_accountid, p_isinterestunapplied, [error], debug, connectionStringName)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_accountid"></param>
''' <param name="p_isinterestunapplied"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedInterestStatusUpdate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_isinterestunapplied As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Caller's transaction with the default connection string name.
Return pr_x_UnAppliedInterestStatusUpdate(transaction, return_value, p_accountid, p_isinterestunapplied, [error], debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_accountid"></param>
''' <param name="p_isinterestunapplied"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedInterestStatusUpdate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_isinterestunapplied As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' A null or empty name selects ConfigManager.ConnectionStringName; anything else is used as given.
Dim dbname As Database
If String.IsNullOrEmpty(connectionStringName) Then
    dbname = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
dbname = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' Stored-procedure command for pr_x_UnAppliedInterestStatusUpdate.
Dim cmd As DbCommand = dbname.GetStoredProcCommand("pr_x_UnAppliedInterestStatusUpdate")
' ReturnValue direction: only the procedure's return code flows back into this slot.
dbname.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
If p_accountid.HasValue Then
dbname.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
Else
dbname.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' The flag uses the Nullable pattern: True or False is sent as given, and Nothing becomes NULL.
' This lets the procedure tell an unset flag apart from False.
If p_isinterestunapplied.HasValue Then
dbname.AddParameter(cmd, "@p_IsInterestUnApplied", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinterestunapplied)
Else
dbname.AddParameter(cmd, "@p_IsInterestUnApplied", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' In/out error text with a 4000-character capacity for the returned message, as in the other full
' overloads.
dbname.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
cmd.Parameters("@error").Size = 4000
If debug.HasValue Then
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
Try
cmd.CommandTimeout = ConfigManager.CommandTimeOut
Dim _result As DataSet
' With no transaction the library manages its own connection. Otherwise the call joins the
' caller's transaction.
If transaction Is Nothing Then
_result =  dbname.ExecuteDataSet(cmd)
Else
_result =  dbname.ExecuteDataSet(cmd, transaction)
End If
' The return code is copied back only when it is not DBNull.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@RETURN_VALUE"))	Then
return_value = dbname.GetParameterValue(cmd, "@RETURN_VALUE")
End If
' A NULL @error keeps whatever text the caller passed in.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@error"))	Then
[error] = CType(dbname.GetParameterValue(cmd, "@error"),String)
End If
Return _result
Catch ex As Exception
Throw ex
Finally
' With a transaction the connection stays open for the caller; without one, an open connection is
' closed here.
If transaction Is Nothing Then
If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)  Then
cmd.Connection.Close()
End If
End If
End Try
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerDelete(ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' No transaction, default connection: Nothing is passed for both to the full overload.
Return pr_x_UnAppliedLedgerDelete(Nothing, return_value, p_unappliedledgerid, [error], debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerDelete(ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' The named connection string is used unless it is null or empty.
Return pr_x_UnAppliedLedgerDelete(Nothing, return_value, p_unappliedledgerid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerDelete(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Joins the caller's transaction, using the default connection string name.
Return pr_x_UnAppliedLedgerDelete(transaction, return_value, p_unappliedledgerid, [error], debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerDelete(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' Same connection selection as the other full overloads.
Dim dbname As Database
If String.IsNullOrEmpty(connectionStringName) Then
    dbname = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
dbname = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' Stored-procedure command for pr_x_UnAppliedLedgerDelete.
Dim cmd As DbCommand = dbname.GetStoredProcCommand("pr_x_UnAppliedLedgerDelete")
dbname.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' A missing ledger id is sent as NULL rather than left out, so the parameter is present in every
' call.
If p_unappliedledgerid.HasValue Then
dbname.AddParameter(cmd, "@p_UnAppliedLedgerId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_unappliedledgerid)
Else
dbname.AddParameter(cmd, "@p_UnAppliedLedgerId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' Caller's [error] goes in, and the procedure's text, up to 4000 characters, may come back.
dbname.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
cmd.Parameters("@error").Size = 4000
If debug.HasValue Then
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
dbname.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
Try
cmd.CommandTimeout = ConfigManager.CommandTimeOut
Dim _result As DataSet
' Executes on the caller's transaction when one is given, so it commits or rolls back with the
' caller's other work.
If transaction Is Nothing Then
_result =  dbname.ExecuteDataSet(cmd)
Else
_result =  dbname.ExecuteDataSet(cmd, transaction)
End If
' Return code is copied back only if not DBNull.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@RETURN_VALUE"))	Then
return_value = dbname.GetParameterValue(cmd, "@RETURN_VALUE")
End If
' The error text is copied back only if the procedure set it to a non-NULL value.
If Not IsDBNull(dbname.GetParameterValue(cmd, "@error"))	Then
[error] = CType(dbname.GetParameterValue(cmd, "@error"),String)
End If
Return _result
Catch ex As Exception
Throw ex
Finally
' The connection is closed only when no transaction was supplied.
If transaction Is Nothing Then
If (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)  Then
cmd.Connection.Close()
End If
End If
End Try
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="p_accountid"></param>
''' <param name="p_accountheadid"></param>
''' <param name="p_unapplieddescriptionid"></param>
''' <param name="p_transactiondate"></param>
''' <param name="p_transactiontype"></param>
''' <param name="p_transactionamount"></param>
''' <param name="p_remarks"></param>
''' <param name="p_orgelementid"></param>
''' <param name="p_userid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerSave(ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_unapplieddescriptionid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Boolean), ByVal p_transactionamount As Nullable(Of Decimal), ByVal  p_remarks As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Forwards every argument in the same order, plus Nothing for the transaction and connection
' string name. Several neighbouring parameters share a type (Int32 ids), so a swapped position
' would still compile; keep this order aligned with the target signature.
Return pr_x_UnAppliedLedgerSave(Nothing, return_value, p_unappliedledgerid, p_accountid, p_accountheadid, p_unapplieddescriptionid, p_transactiondate, p_transactiontype, p_transactionamount, p_remarks, p_orgelementid, p_userid, [error], debug, Nothing)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="p_accountid"></param>
''' <param name="p_accountheadid"></param>
''' <param name="p_unapplieddescriptionid"></param>
''' <param name="p_transactiondate"></param>
''' <param name="p_transactiontype"></param>
''' <param name="p_transactionamount"></param>
''' <param name="p_remarks"></param>
''' <param name="p_orgelementid"></param>
''' <param name="p_userid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerSave(ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_unapplieddescriptionid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Boolean), ByVal p_transactionamount As Nullable(Of Decimal), ByVal  p_remarks As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
' Same forwarding with the caller's connection string name. A null or empty name still resolves to
' the configured default.
Return pr_x_UnAppliedLedgerSave(Nothing, return_value, p_unappliedledgerid, p_accountid, p_accountheadid, p_unapplieddescriptionid, p_transactiondate, p_transactiontype, p_transactionamount, p_remarks, p_orgelementid, p_userid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Returns System.Data.DataSet.
''' </summary>
''' <param name="return_value"></param>
''' <param name="p_unappliedledgerid"></param>
''' <param name="p_accountid"></param>
''' <param name="p_accountheadid"></param>
''' <param name="p_unapplieddescriptionid"></param>
''' <param name="p_transactiondate"></param>
''' <param name="p_transactiontype"></param>
''' <param name="p_transactionamount"></param>
''' <param name="p_remarks"></param>
''' <param name="p_orgelementid"></param>
''' <param name="p_userid"></param>
''' <param name="error"></param>
''' <param name="debug"></param>
Public Shared Function pr_x_UnAppliedLedgerSave(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_unappliedledgerid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_unapplieddescriptionid As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Boolean), ByVal p_transactionamount As Nullable(Of Decimal), ByVal  p_remarks As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
' Same forwarding with the caller's transaction and Nothing for the connection string name, so the
' configured default is used.
Return pr_x_UnAppliedLedgerSave(transaction, return_value, p_unappliedledgerid, p_accountid, p_accountheadid, p_unapplieddescriptionid, p_transactiondate, p_transactiontype, p_transactionamount, p_remarks, p_orgelementid, p_userid, [error], debug, Nothing)
End Function


End Class ' End of Class
