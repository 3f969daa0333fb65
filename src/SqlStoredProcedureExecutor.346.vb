' Runs the stored procedures pr_x_transactionAnyWhereOurBranchEffects,
' pr_x_transactionAnyWhereSave and pr_x_transactionAnyWhereTheirBranchEffects through Enterprise
' Library Data. Each one gets a small set of overloads that fill in a missing transaction,
' connection string name or both, and forward to one method that takes every argument. That method
' picks a Database, binds each argument as a typed parameter and runs the command into a DataSet.
' It then copies the return code, warning, error and any output id back into the caller's ByRef
' variables. When no transaction is given, the command's connection is closed afterwards. When a
' transaction is given, the connection is left for the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_transactionAnyWhereOurBranchEffects"


''' <summary>
''' Simplest overload: no transaction and no connection string name. Passing Nothing for both makes
''' the full overload run on its own connection against the configured default database.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereOurBranchEffects(ByRef return_value As Nullable(Of Integer), p_transactionanywhereid As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_ourbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
' The ByRef arguments are passed straight through, so the values the full overload writes reach
' this caller's variables.
Return pr_x_transactionAnyWhereOurBranchEffects(Nothing, return_value, p_transactionanywhereid, p_ourorgelementid, p_enteredby, p_ourbranchremarks, warning, [error], debug, Nothing)
End Function


''' <summary>
''' Same as the simplest overload, but lets the caller name a connection string; a null or empty
''' name still falls back to the configured default.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereOurBranchEffects(ByRef return_value As Nullable(Of Integer), p_transactionanywhereid As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_ourbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
Return pr_x_transactionAnyWhereOurBranchEffects(Nothing, return_value, p_transactionanywhereid, p_ourorgelementid, p_enteredby, p_ourbranchremarks, warning, [error], debug, connectionStringName)
End Function


''' <summary>
''' Runs inside the caller's DbTransaction on the default connection string; the caller keeps
''' ownership of the connection and must commit or roll back.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereOurBranchEffects(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_transactionanywhereid As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_ourbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
Return pr_x_transactionAnyWhereOurBranchEffects(transaction, return_value, p_transactionanywhereid, p_ourorgelementid, p_enteredby, p_ourbranchremarks, warning, [error], debug, Nothing)
End Function


''' <summary>
''' Full overload that does the work; the shorter overloads all end here. After a normal return,
''' return_value, warning and [error] hold what the procedure reported, unless the procedure
''' returned NULL for them.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereOurBranchEffects(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_transactionanywhereid As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_ourbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Dim db As Database = Nothing
	' IsNullOrEmpty treats "" the same as Nothing, so an empty name never reaches CreateDatabase
	' and the ConfigManager default is used instead.
	If [String].IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	' The command text is the procedure name itself, so the name must match the procedure in the
	' database exactly.
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_transactionAnyWhereOurBranchEffects")
	' A ReturnValue parameter receives the procedure's RETURN code; ADO.NET does not send the
	' value supplied here, so the incoming return_value has no effect on the call.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' Each Nothing argument is bound as DBNull.Value rather than left null. ADO.NET treats a null
	' parameter Value as "not supplied", while DBNull sends an explicit SQL NULL.
	If p_transactionanywhereid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_transactionAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionanywhereid)
	Else
		db.AddParameter(dbCommand, "@p_transactionAnyWhereId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_ourorgelementid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_ourOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ourorgelementid)
	Else
		db.AddParameter(dbCommand, "@p_ourOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_enteredby IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' String arguments are checked with IsNot Nothing only, so an empty string is sent as "" and
	' not turned into NULL.
	If p_ourbranchremarks IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_ourBranchRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ourbranchremarks)
	Else
		db.AddParameter(dbCommand, "@p_ourBranchRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' Size is set after AddParameter because this overload of AddParameter takes no size; 500 is
	' the declared length of the remarks parameter.
	dbCommand.Parameters("@p_ourBranchRemarks").Size = 500
	' warning is InputOutput: whatever the caller passes in is sent to the procedure, and the
	' procedure may overwrite it.
	db.AddParameter(dbCommand, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
	' Variable-length output text needs a Size so the provider reserves room for the returned
	' value. Here that is 1000 characters for warning and 4000 for error.
	dbCommand.Parameters("@warning").Size = 1000
	db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	' A Nothing debug flag becomes NULL, which leaves the procedure to apply its own handling of a
	' missing flag.
	If debug IsNot Nothing Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		' The timeout comes from configuration on every call, so one slow procedure cannot be
		' given a longer limit without changing the shared setting.
		dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim objResult As DataSet
		' Without a transaction, Enterprise Library opens and manages its own connection. With
		' one, the command joins the transaction's connection so its changes commit or roll back
		' with the caller's other work.
		If transaction Is Nothing Then
			objResult = db.ExecuteDataSet(dbCommand)
		Else
			objResult = db.ExecuteDataSet(dbCommand, transaction)
		End If
		' Output and return values can only be read after ExecuteDataSet has consumed the results,
		' so these reads must stay below the execute call.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			' The boxed Int32 is converted to Nullable(Of Integer). If the procedure returns 3,
			' for example, return_value becomes 3 whatever the caller passed in.
			return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
		End If
		' On DBNull the assignment is skipped, so the caller's variable keeps its old value. A
		' caller that passes warning = "x" and gets NULL back still sees "x", so callers should
		' clear these before calling if they test them afterwards.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@warning")) Then
			warning = CStr(db.GetParameterValue(dbCommand, "@warning"))
		End If
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
		End If
		' The DataSet holds every result set the procedure selected, one table per set, in the
		' order the procedure produced them.
		Return objResult
	Catch e As Exception
		Throw e
	Finally
		' The connection is closed only when this method owns it, that is, when no transaction was
		' supplied. Closing it inside a caller's transaction would break the rest of that
		' transaction.
		If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
			dbCommand.Connection.Close()
		End If
	End Try
End Function
#End Region

#Region "pr_x_transactionAnyWhereSave"


''' <summary>
''' Simplest overload for pr_x_transactionAnyWhereSave: no transaction and the default connection
''' string. p_out_transactionid is ByRef and receives the id the procedure reports.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereSave(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactionamount As Nullable(Of Decimal), p_transactiondescriptionid As Nullable(Of Integer), p_instrumenttypeid As Nullable(Of Integer), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As String, p_remarks As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_ourbranchremarks As String, p_tokenno As String, p_accnofordisplay As String, p_custname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
' The argument order here must match the full overload's parameter order exactly, because the
' arguments are positional and many neighbours share the same type. Swapping p_transactiondate and
' p_instrumentdate, for instance, would still compile.
Return pr_x_transactionAnyWhereSave(Nothing, return_value, p_orgelementid, p_accountheadid, p_accountid, p_transactiondate, p_transactiontype, p_transactionamount, p_transactiondescriptionid, p_instrumenttypeid, p_instrumentdate, _
	p_instrumentno, p_remarks, p_enteredby, p_ourorgelementid, p_ourbranchremarks, p_tokenno, p_accnofordisplay, p_custname, p_out_transactionid, warning, [error], debug, _
	Nothing)
End Function


''' <summary>
''' Adds an explicit connection string name; a null or empty name falls back to the configured
''' default.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereSave(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactionamount As Nullable(Of Decimal), p_transactiondescriptionid As Nullable(Of Integer), p_instrumenttypeid As Nullable(Of Integer), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As String, p_remarks As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_ourbranchremarks As String, p_tokenno As String, p_accnofordisplay As String, p_custname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
Return pr_x_transactionAnyWhereSave(Nothing, return_value, p_orgelementid, p_accountheadid, p_accountid, p_transactiondate, p_transactiontype, p_transactionamount, p_transactiondescriptionid, p_instrumenttypeid, p_instrumentdate, _
	p_instrumentno, p_remarks, p_enteredby, p_ourorgelementid, p_ourbranchremarks, p_tokenno, p_accnofordisplay, p_custname, p_out_transactionid, warning, [error], debug, _
	connectionStringName)
End Function


''' <summary>
''' Runs inside the caller's transaction on the default connection string; the caller commits or
''' rolls back.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereSave(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactionamount As Nullable(Of Decimal), p_transactiondescriptionid As Nullable(Of Integer), p_instrumenttypeid As Nullable(Of Integer), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As String, p_remarks As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_ourbranchremarks As String, p_tokenno As String, p_accnofordisplay As String, p_custname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
Return pr_x_transactionAnyWhereSave(transaction, return_value, p_orgelementid, p_accountheadid, p_accountid, p_transactiondate, p_transactiontype, p_transactionamount, p_transactiondescriptionid, p_instrumenttypeid, p_instrumentdate, _
	p_instrumentno, p_remarks, p_enteredby, p_ourorgelementid, p_ourbranchremarks, p_tokenno, p_accnofordisplay, p_custname, p_out_transactionid, warning, [error], _
	debug, Nothing)
End Function


''' <summary>
''' Full overload for the save procedure. It binds the same shared parameters as the branch-effects
''' procedure, plus account, amount, instrument, token, display account number and customer name,
''' plus the output transaction id.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereSave(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactionamount As Nullable(Of Decimal), p_transactiondescriptionid As Nullable(Of Integer), p_instrumenttypeid As Nullable(Of Integer), p_instrumentdate As Nullable(Of DateTime), p_instrumentno As String, p_remarks As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_ourbranchremarks As String, p_tokenno As String, p_accnofordisplay As String, p_custname As String, ByRef p_out_transactionid As Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
	Dim db As Database = Nothing
	If [String].IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_transactionAnyWhereSave")
	' As with the other procedure, the ReturnValue parameter only carries the RETURN code back;
	' the incoming return_value is not sent.
	db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If p_orgelementid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
	Else
		db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
    If p_accountheadid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	Else
		db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_accountid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	Else
		db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_transactiondate IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
	Else
		db.AddParameter(dbCommand, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_transactiontype IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
	Else
		db.AddParameter(dbCommand, "@p_TransactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' DbType.Currency maps the Decimal amount to a money type; a value with more than four decimal
	' places may be rounded by the provider.
	If p_transactionamount IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_TransactionAmount", DbType.[Currency], ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
	Else
		db.AddParameter(dbCommand, "@p_TransactionAmount", DbType.[Currency], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_transactiondescriptionid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_TransactionDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondescriptionid)
	Else
		db.AddParameter(dbCommand, "@p_TransactionDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_instrumenttypeid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumenttypeid)
	Else
		db.AddParameter(dbCommand, "@p_InstrumentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_instrumentdate IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)
	Else
		db.AddParameter(dbCommand, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_instrumentno IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentno)
	Else
		db.AddParameter(dbCommand, "@p_InstrumentNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The sizes set after AddParameter give each text parameter's declared length: 15 for
	' instrument number, 100 for remarks, 500 for branch remarks, 12 for token, 15 for display
	' account number and 100 for customer name.
	dbCommand.Parameters("@p_InstrumentNo").Size = 15
	If p_remarks IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
	Else
		db.AddParameter(dbCommand, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	dbCommand.Parameters("@p_Remarks").Size = 100
	If p_enteredby IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
	Else
		db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_ourorgelementid IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_ourOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ourorgelementid)
	Else
		db.AddParameter(dbCommand, "@p_ourOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_ourbranchremarks IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_ourBranchRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_ourbranchremarks)
	Else
		db.AddParameter(dbCommand, "@p_ourBranchRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	dbCommand.Parameters("@p_ourBranchRemarks").Size = 500
	' A token number is sent as given; an empty string goes through as "" and is not treated as
	' missing.
	If p_tokenno IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
	Else
		db.AddParameter(dbCommand, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	dbCommand.Parameters("@p_tokenNo").Size = 12
	If p_accnofordisplay IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accnofordisplay)
	Else
		db.AddParameter(dbCommand, "@p_accNoForDisplay", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	dbCommand.Parameters("@p_accNoForDisplay").Size = 15
	If p_custname IsNot Nothing Then
		db.AddParameter(dbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_custname)
	Else
		db.AddParameter(dbCommand, "@p_custName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	dbCommand.Parameters("@p_custName").Size = 100
	' The output transaction id is InputOutput with no DBNull substitution, so the caller's
	' current value is sent in as well as read back.
	db.AddParameter(dbCommand, "@p_out_transactionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_transactionid)
	' warning and error work as in the branch-effects procedure: they are sent in, may be
	' overwritten, and use sizes 1000 and 4000.
	db.AddParameter(dbCommand, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
	dbCommand.Parameters("@warning").Size = 1000
	db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommand.Parameters("@error").Size = 4000
	If debug IsNot Nothing Then
		db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
		Dim objResult As DataSet
		' Chooses between a self-managed connection and the caller's transaction in the same way
		' as the other full overload.
		If transaction Is Nothing Then
			objResult = db.ExecuteDataSet(dbCommand)
		Else
			objResult = db.ExecuteDataSet(dbCommand, transaction)
		End If
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
		End If
		' The new transaction id is copied back only when the procedure sets it. On NULL,
		' p_out_transactionid keeps whatever the caller passed in, so a stale id can survive a
		' call that saved nothing.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_transactionId")) Then
			p_out_transactionid = CType(db.GetParameterValue(dbCommand, "@p_out_transactionId"), Nullable(Of Integer))
		End If
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@warning")) Then
			warning = CStr(db.GetParameterValue(dbCommand, "@warning"))
		End If
		' Callers should read [error] and warning together with return_value; the procedure can
		' report a problem through them without raising an exception.
		If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
			[error] = CStr(db.GetParameterValue(dbCommand, "@error"))
		End If
		Return objResult
	Catch e As Exception
		Throw e
	Finally
		' The connection is closed only when this method opened it, that is, when no transaction
		' was passed in.
		If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
			dbCommand.Connection.Close()
		End If
	End Try
End Function
#End Region

#Region "pr_x_transactionAnyWhereTheirBranchEffects"


''' <summary>
''' Simplest overload for pr_x_transactionAnyWhereTheirBranchEffects; it passes Nothing for both the
''' transaction and the connection string name.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereTheirBranchEffects(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactiondescriptionid As Nullable(Of Integer), p_remarks As String, p_instrumenttypeid As Nullable(Of Integer), p_instrumentno As String, p_instrumentdate As Nullable(Of DateTime), p_transactionamount As Nullable(Of Decimal), p_tokenno As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_theirbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
' The argument order here is not the save procedure's order: p_instrumentno comes before
' p_instrumentdate, and p_transactionamount comes after them. Values copied from a save call must
' be reordered.
Return pr_x_transactionAnyWhereTheirBranchEffects(Nothing, return_value, p_accountheadid, p_accountid, p_transactiondate, p_transactiontype, p_transactiondescriptionid, p_remarks, p_instrumenttypeid, p_instrumentno, _
	p_instrumentdate, p_transactionamount, p_tokenno, p_enteredby, p_ourorgelementid, p_theirbranchremarks, warning, [error], debug, Nothing)
End Function


''' <summary>
''' Takes a caller-chosen connection string name and forwards Nothing as the transaction.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereTheirBranchEffects(ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactiondescriptionid As Nullable(Of Integer), p_remarks As String, p_instrumenttypeid As Nullable(Of Integer), p_instrumentno As String, p_instrumentdate As Nullable(Of DateTime), p_transactionamount As Nullable(Of Decimal), p_tokenno As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_theirbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
Return pr_x_transactionAnyWhereTheirBranchEffects(Nothing, return_value, p_accountheadid, p_accountid, p_transactiondate, p_transactiontype, p_transactiondescriptionid, p_remarks, p_instrumenttypeid, p_instrumentno, _
	p_instrumentdate, p_transactionamount, p_tokenno, p_enteredby, p_ourorgelementid, p_theirbranchremarks, warning, [error], debug, connectionStringName)
End Function


''' <summary>
''' Forwards the caller's transaction with Nothing as the connection string name; the caller's
''' transaction governs commit or rollback.
''' </summary>
Public Shared Function pr_x_transactionAnyWhereTheirBranchEffects(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_transactiondate As Nullable(Of DateTime), p_transactiontype As Nullable(Of Integer), p_transactiondescriptionid As Nullable(Of Integer), p_remarks As String, p_instrumenttypeid As Nullable(Of Integer), p_instrumentno As String, p_instrumentdate As Nullable(Of DateTime), p_transactionamount As Nullable(Of Decimal), p_tokenno As String, p_enteredby As Nullable(Of Integer), p_ourorgelementid As Nullable(Of Integer), p_theirbranchremarks As String, ByRef warning As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
' ByRef warning and [error] pass straight through, so whatever the full overload writes reaches
' the caller's variables.
Return pr_x_transactionAnyWhereTheirBranchEffects(transaction, return_value, p_accountheadid, p_accountid, p_transactiondate, p_transactiontype, p_transactiondescriptionid, p_remarks, p_instrumenttypeid, p_instrumentno, _
	p_instrumentdate, p_transactionamount, p_tokenno, p_enteredby, p_ourorgelementid, p_theirbranchremarks, warning, [error], debug, Nothing)
End Function

#End Region

End Class
