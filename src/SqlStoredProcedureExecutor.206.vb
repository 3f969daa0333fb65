' Wraps stored procedures as shared functions of a partial class, and each one returns the DataSet
' its procedure produces through the Enterprise Library Database API. For each procedure, the
' shorter overloads only forward to the longest one, supplying Nothing for the transaction and a
' typed Nothing for the connection string name. The longest overload resolves a Database and
' builds a stored-procedure command. It maps each Nothing argument to DBNull and runs the command
' inside or outside the caller's transaction. It then copies the return code and the @error text
' back through ByRef arguments. It closes the connection only when no transaction was passed,
' because a caller-supplied transaction owns its connection.
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data

'<Summary>
'''<para>Class SqlStoredProcedureExecutor.
'''</para>
'''</Summary>
'''<remarks>
''' This class is a Partial Class. Extend this class in your code to implement functionality specific to your project.
'''</remarks>
Partial Public Class SqlStoredProcedureExecutor
''' <param name="p_npadefaultdate">db type: datetime, default value: Null, nullable: True, direction: Input</param>
''' <param name="groupid">db type: int, default value: Null, nullable: True, direction: Input</param>
''' <param name="reportid">db type: int, default value: Null, nullable: True, direction: Input</param>
Public Overloads Shared Function pr_st_GetAnnexIIAccounts _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
reportid as Nullable(Of Integer)  , _ 
groupid as Nullable(Of Integer)  , _ 
p_npadefaultdate as Nullable(Of Date)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  , _ 
connectionStringName As String _ 
)as DataSet


' A null or empty name falls back to the name that ConfigManager supplies, so a caller passing ""
' and a caller passing Nothing reach the same configured database. Any other name is handed to
' CreateDatabase as given.
Dim analyst As Microsoft.Practices.EnterpriseLibrary.Data.Database
If String.IsNullOrEmpty(connectionStringName) Then
	analyst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	analyst = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' The procedure name is the command text, and every parameter below is added by name with an
' explicit DbType, so the names and types here must agree with the procedure's own parameter list.
dim command as DbCommand = analyst.GetStoredProcCommand("pr_st_GetAnnexIIAccounts")

' With ReturnValue direction, the value passed in is not sent to the server. The procedure's
' RETURN code is read back after execution, so the caller's return_value on entry has no effect on
' the call.
analyst.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

' Each nullable input follows one pattern: a value is sent as it is, and Nothing becomes
' DBNull.Value so the procedure receives SQL NULL. For example, reportid = 5 with groupid =
' Nothing sends @ReportId = 5 and @GroupId = NULL.
If reportid IsNot Nothing Then
	analyst.AddParameter(command, "@ReportId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, reportid)
Else
	analyst.AddParameter(command, "@ReportId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
If groupid IsNot Nothing Then
	analyst.AddParameter(command, "@GroupId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, groupid)
Else
	analyst.AddParameter(command, "@GroupId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
If p_npadefaultdate IsNot Nothing Then
	analyst.AddParameter(command, "@p_NPADefaultDate", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, p_npadefaultdate)
Else
	analyst.AddParameter(command, "@p_NPADefaultDate", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If

' @error is InputOutput. The caller's current text goes in, and whatever the procedure leaves in
' the parameter can be read back after execution.
analyst.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "",DataRowVersion.Current, [error])
' The size is fixed at 4000 so that the returned message is not limited to the length of the value
' that went in. A message longer than 4000 characters still comes back cut at that limit.
command.Parameters("@error").Size = 4000

' Here debug is an Integer and is sent as Int32. The MemorandumLoan and ReportDesign wrappers
' instead send a Boolean @Debug.
If debug IsNot Nothing Then
	analyst.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, debug)
Else
	analyst.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
Try
	' The timeout comes from configuration on every call and is set before execution. Because it
	' is set inside the Try, a failure here still passes through the Finally block.
	command.CommandTimeout = ConfigManager.CommandTimeOut
	Dim returnValue As DataSet
	' Without a transaction, the Database opens a connection for this call. With a transaction,
	' the command runs on that transaction's connection, so its work commits or rolls back
	' together with the caller's other statements.
	If (transaction Is Nothing) Then
		returnValue = analyst.ExecuteDataSet(command)
	Else
		returnValue = analyst.ExecuteDataSet(command, transaction)
	End If

	' Output values are read only after ExecuteDataSet has filled the DataSet, when the
	' procedure's results have been consumed. A DBNull return code leaves the caller's
	' return_value as it was rather than setting it to Nothing.
	if Not IsDBNull(analyst.GetParameterValue(command, "@RETURN_VALUE")) then
		return_value = analyst.GetParameterValue(command, "@RETURN_VALUE")
	end if
	' Likewise, a NULL @error leaves [error] holding whatever the caller passed in, so an earlier
	' message survives a call in which the procedure reports nothing.
	if Not IsDBNull(analyst.GetParameterValue(command, "@error")) then
		[error] = analyst.GetParameterValue(command, "@error")
	end if

	return returnValue
Catch e As Exception 
	Throw e
Finally
	' The connection is closed only when this method owns it: no transaction was passed, a
	' connection is attached, and it is still open. With a transaction, the connection stays open
	' for the caller to commit or roll back and close.
	If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
		command.Connection.Close()
	End If
End Try

End Function

''' <summary>
''' Runs on the configured default database outside any transaction.
''' </summary>
Public Shared Function pr_st_GetComplaintRecvalue _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  _ 
)as DataSet

' return_value and [error] are passed ByRef down the chain, so the values the full overload writes
' reach this caller. CType(Nothing, String) gives the last argument a String type, and with six
' arguments the call can bind only to the overload that takes both a transaction and a name.
Return pr_st_GetComplaintRecvalue( _
nothing, _
return_value , _
p_dateupto , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
''' <summary>
''' Selects a named connection without a transaction. A name of Nothing or "" behaves exactly like
''' the four-argument overload.
''' </summary>
Public Shared Function pr_st_GetComplaintRecvalue _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  , _ 
connectionStringName As String _ 
)as DataSet

Return pr_st_GetComplaintRecvalue( _
nothing, _
return_value , _
p_dateupto , _
[error] , _
debug , _
connectionStringName _
)
End Function
''' <summary>
''' Joins the caller's transaction and passes a null connection string name, so the configured
''' default Database builds the command.
''' </summary>
Public Shared Function pr_st_GetComplaintRecvalue _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  _ 
)as DataSet

Return pr_st_GetComplaintRecvalue( _
transaction, _
return_value , _
p_dateupto , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
Public Shared Function pr_st_GetComplaintRecvalue _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  , _ 
connectionStringName As String _ 
)as DataSet


' When a transaction is given, the Database chosen here still creates the command, while the
' connection used for execution comes from the transaction.
Dim analyst As Microsoft.Practices.EnterpriseLibrary.Data.Database
If String.IsNullOrEmpty(connectionStringName) Then
	analyst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	analyst = DatabaseFactory.CreateDatabase(connectionStringName)
End If
dim command as DbCommand = analyst.GetStoredProcCommand("pr_st_GetComplaintRecvalue")

analyst.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

' p_dateupto = Nothing sends @p_Dateupto as NULL. What a NULL cut-off means is decided inside the
' procedure.
If p_dateupto IsNot Nothing Then
	analyst.AddParameter(command, "@p_Dateupto", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, p_dateupto)
Else
	analyst.AddParameter(command, "@p_Dateupto", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If

analyst.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "",DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000

If debug IsNot Nothing Then
	analyst.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, debug)
Else
	analyst.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	Dim returnValue As DataSet
	If (transaction Is Nothing) Then
		returnValue = analyst.ExecuteDataSet(command)
	Else
		returnValue = analyst.ExecuteDataSet(command, transaction)
	End If

	' Read back after the fill. For example, a procedure ending in RETURN 0 sets return_value to
	' 0, while a NULL leaves the caller's previous value in place.
	if Not IsDBNull(analyst.GetParameterValue(command, "@RETURN_VALUE")) then
		return_value = analyst.GetParameterValue(command, "@RETURN_VALUE")
	end if
	if Not IsDBNull(analyst.GetParameterValue(command, "@error")) then
		[error] = analyst.GetParameterValue(command, "@error")
	end if

	return returnValue
Catch e As Exception 
	Throw e
Finally
	' An exception from ExecuteDataSet still reaches this block, so a failed call without a
	' transaction does not leave its connection open.
	If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
		command.Connection.Close()
	End If
End Try

End Function

''' <param name="p_orgelement">db type: int, default value: Null, nullable: True, direction: Input</param>
Public Shared Function pr_st_GetOrganizationProfile _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
p_orgelement as Nullable(Of Integer)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  _ 
)as DataSet

' p_orgelement passes through the forwarding chain unchanged. Only the full overload turns Nothing
' into NULL.
Return pr_st_GetOrganizationProfile( _
nothing, _
return_value , _
p_dateupto , _
p_orgelement , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
''' <param name="p_orgelement">db type: int, default value: Null, nullable: True, direction: Input</param>
Public Shared Function pr_st_GetOrganizationProfile _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
p_orgelement as Nullable(Of Integer)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  , _ 
connectionStringName As String _ 
)as DataSet

' A name of Nothing or "" selects the configured default database, the same as the shorter
' overload.
Return pr_st_GetOrganizationProfile( _
nothing, _
return_value , _
p_dateupto , _
p_orgelement , _
[error] , _
debug , _
connectionStringName _
)
End Function
''' <param name="p_orgelement">db type: int, default value: Null, nullable: True, direction: Input</param>
Public Shared Function pr_st_GetOrganizationProfile _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
p_orgelement as Nullable(Of Integer)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  _ 
)as DataSet

' Uses the caller's transaction with the default database, and the connection is not closed on
' return.
Return pr_st_GetOrganizationProfile( _
transaction, _
return_value , _
p_dateupto , _
p_orgelement , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
''' <param name="p_orgelement">db type: int, default value: Null, nullable: True, direction: Input</param>
Public Shared Function pr_st_GetOrganizationProfile _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
p_dateupto as Nullable(Of Date)  , _ 
p_orgelement as Nullable(Of Integer)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of Integer)  , _ 
connectionStringName As String _ 
)as DataSet


Dim analyst As Microsoft.Practices.EnterpriseLibrary.Data.Database
If String.IsNullOrEmpty(connectionStringName) Then
	analyst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	analyst = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' Two independent nullable inputs are sent here, a date and an organisation element id.
dim command as DbCommand = analyst.GetStoredProcCommand("pr_st_GetOrganizationProfile")

analyst.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

If p_dateupto IsNot Nothing Then
	analyst.AddParameter(command, "@p_Dateupto", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, p_dateupto)
Else
	analyst.AddParameter(command, "@p_Dateupto", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
' For example, p_orgelement = 12 with p_dateupto = Nothing sends @p_Orgelement = 12 and
' @p_Dateupto = NULL.
If p_orgelement IsNot Nothing Then
	analyst.AddParameter(command, "@p_Orgelement", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, p_orgelement)
Else
	analyst.AddParameter(command, "@p_Orgelement", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If

analyst.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "",DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000

If debug IsNot Nothing Then
	analyst.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, debug)
Else
	analyst.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	Dim returnValue As DataSet
	If (transaction Is Nothing) Then
		returnValue = analyst.ExecuteDataSet(command)
	Else
		returnValue = analyst.ExecuteDataSet(command, transaction)
	End If

	' return_value is assigned from an Object through an implicit conversion to Nullable(Of
	' Integer). The procedure's return code is always an integer, so this assignment matches that
	' type.
	if Not IsDBNull(analyst.GetParameterValue(command, "@RETURN_VALUE")) then
		return_value = analyst.GetParameterValue(command, "@RETURN_VALUE")
	end if
	if Not IsDBNull(analyst.GetParameterValue(command, "@error")) then
		[error] = analyst.GetParameterValue(command, "@error")
	end if

	return returnValue
Catch e As Exception 
	Throw e
Finally
	' Only calls without a transaction close the connection here. A transaction passed in keeps
	' its connection open after this returns.
	If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
		command.Connection.Close()
	End If
End Try

End Function

Public Shared Function pr_st_MemorandumLoan _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  _ 
)as DataSet

' Forwards with no transaction and a typed null name, so the default database is used.
Return pr_st_MemorandumLoan( _
nothing, _
return_value , _
mainreportid , _
dateupto , _
orgelementid , _
p_showrecord , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
Public Shared Function pr_st_MemorandumLoan _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  , _ 
connectionStringName As String _ 
)as DataSet

' Passes the caller's connection string name along with a null transaction.
Return pr_st_MemorandumLoan( _
nothing, _
return_value , _
mainreportid , _
dateupto , _
orgelementid , _
p_showrecord , _
[error] , _
debug , _
connectionStringName _
)
End Function
Public Shared Function pr_st_MemorandumLoan _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  _ 
)as DataSet

' Passes the caller's transaction along with a null name, which resolves to the configured
' default.
Return pr_st_MemorandumLoan( _
transaction, _
return_value , _
mainreportid , _
dateupto , _
orgelementid , _
p_showrecord , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
Public Shared Function pr_st_MemorandumLoan _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  , _ 
connectionStringName As String _ 
)as DataSet


' Database resolution is identical to the other full overloads: an empty or null name uses the
' configured default.
Dim analyst As Microsoft.Practices.EnterpriseLibrary.Data.Database
If String.IsNullOrEmpty(connectionStringName) Then
	analyst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	analyst = DatabaseFactory.CreateDatabase(connectionStringName)
End If
' This command has four nullable inputs ahead of @error and @Debug. Each is turned into NULL
' independently when it is Nothing.
dim command as DbCommand = analyst.GetStoredProcCommand("pr_st_MemorandumLoan")

analyst.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

If mainreportid IsNot Nothing Then
	analyst.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, mainreportid)
Else
	analyst.AddParameter(command, "@MainReportId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
If dateupto IsNot Nothing Then
	analyst.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, dateupto)
Else
	analyst.AddParameter(command, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
If orgelementid IsNot Nothing Then
	analyst.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, orgelementid)
Else
	analyst.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
' p_showrecord has three states: True and False are sent as Boolean values, and Nothing is sent as
' NULL.
If p_showrecord IsNot Nothing Then
	analyst.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, p_showrecord)
Else
	analyst.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If

' Same 4000-character InputOutput buffer as the other procedures.
analyst.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "",DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000

' The parameter is named @Debug and typed Boolean here, unlike the Int32 @debug used by the first
' three procedures.
If debug IsNot Nothing Then
	analyst.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, debug)
Else
	analyst.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	Dim returnValue As DataSet
	' Without a transaction, ExecuteDataSet runs on a connection the Database provides. With a
	' transaction, it runs on the caller's connection.
	If (transaction Is Nothing) Then
		returnValue = analyst.ExecuteDataSet(command)
	Else
		returnValue = analyst.ExecuteDataSet(command, transaction)
	End If

	' Both output values are read only after the fill, and each is copied back only when it is not
	' DBNull.
	if Not IsDBNull(analyst.GetParameterValue(command, "@RETURN_VALUE")) then
		return_value = analyst.GetParameterValue(command, "@RETURN_VALUE")
	end if
	if Not IsDBNull(analyst.GetParameterValue(command, "@error")) then
		[error] = analyst.GetParameterValue(command, "@error")
	end if

	return returnValue
Catch e As Exception 
	Throw e
Finally
	' Closing is skipped whenever a transaction was supplied, because that connection belongs to
	' the caller.
	If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
		command.Connection.Close()
	End If
End Try

End Function

''' <summary>
''' Takes a report id and a show-record flag, with debug as a Boolean as in pr_st_MemorandumLoan.
''' </summary>
Public Shared Function pr_st_ReportDesign _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
p_mainreportid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  _ 
)as DataSet

' Forwarding with Nothing for the transaction and a typed null name resolves to the default
' database outside a transaction.
Return pr_st_ReportDesign( _
nothing, _
return_value , _
p_mainreportid , _
p_showrecord , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
Public Shared Function pr_st_ReportDesign _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
p_mainreportid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  , _ 
connectionStringName As String _ 
)as DataSet

' The given connection string name is passed through, and there is no transaction.
Return pr_st_ReportDesign( _
nothing, _
return_value , _
p_mainreportid , _
p_showrecord , _
[error] , _
debug , _
connectionStringName _
)
End Function
Public Shared Function pr_st_ReportDesign _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
p_mainreportid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  _ 
)as DataSet

' The caller's transaction is passed through, with the default connection string.
Return pr_st_ReportDesign( _
transaction, _
return_value , _
p_mainreportid , _
p_showrecord , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
Public Shared Function pr_st_ReportDesign _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
p_mainreportid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  , _ 
connectionStringName As String _ 
)as DataSet


' The Database is created again on every call, and no state is shared between calls of this class.
Dim analyst As Microsoft.Practices.EnterpriseLibrary.Data.Database
If String.IsNullOrEmpty(connectionStringName) Then
	analyst = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	analyst = DatabaseFactory.CreateDatabase(connectionStringName)
End If
dim command as DbCommand = analyst.GetStoredProcCommand("pr_st_ReportDesign")

analyst.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

' For example, p_mainreportid = 7 with p_showrecord = Nothing sends @p_MainReportId = 7 and
' @p_ShowRecord = NULL.
If p_mainreportid IsNot Nothing Then
	analyst.AddParameter(command, "@p_MainReportId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, p_mainreportid)
Else
	analyst.AddParameter(command, "@p_MainReportId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
If p_showrecord IsNot Nothing Then
	analyst.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, p_showrecord)
Else
	analyst.AddParameter(command, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If

analyst.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "",DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000

' Nothing for debug sends @Debug as NULL, and a value sends it as a Boolean.
If debug IsNot Nothing Then
	analyst.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, debug)
Else
	analyst.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.value)
End If
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	Dim returnValue As DataSet
	' The transaction decides both which connection runs the command and whether the Finally block
	' closes it.
	If (transaction Is Nothing) Then
		returnValue = analyst.ExecuteDataSet(command)
	Else
		returnValue = analyst.ExecuteDataSet(command, transaction)
	End If

	' A non-null return code replaces return_value, and a NULL code leaves the caller's value
	' unchanged.
	if Not IsDBNull(analyst.GetParameterValue(command, "@RETURN_VALUE")) then
		return_value = analyst.GetParameterValue(command, "@RETURN_VALUE")
	end if
	if Not IsDBNull(analyst.GetParameterValue(command, "@error")) then
		[error] = analyst.GetParameterValue(command, "@error")
	end if

	return returnValue
Catch e As Exception 
	Throw e
Finally
	' Same ownership rule as the other full overloads: the connection is closed only for calls
	' made without a transaction.
	If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
		command.Connection.Close()
	End If
End Try

End Function

''' <summary>
''' These overloads take the same arguments as pr_st_MemorandumLoan and only forward to the overload
''' that has both a transaction and a connection string name.
''' </summary>
Public Shared Function pr_st_ReportItemsValueWithReportdate _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  _ 
)as DataSet

' Forwards with Nothing for the transaction and a typed null name, so the configured default
' database is used.
Return pr_st_ReportItemsValueWithReportdate( _
nothing, _
return_value , _
mainreportid , _
dateupto , _
orgelementid , _
p_showrecord , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function
Public Shared Function pr_st_ReportItemsValueWithReportdate _
( _
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  , _ 
connectionStringName As String _ 
)as DataSet

' Passes the caller's connection string name through with no transaction. A name of Nothing or ""
' resolves to the default.
Return pr_st_ReportItemsValueWithReportdate( _
nothing, _
return_value , _
mainreportid , _
dateupto , _
orgelementid , _
p_showrecord , _
[error] , _
debug , _
connectionStringName _
)
End Function
Public Shared Function pr_st_ReportItemsValueWithReportdate _
( _
transaction as DbTransaction, _ 
ByRef return_value as Nullable(Of Integer)  , _ 
mainreportid as Nullable(Of Integer)  , _ 
dateupto as Nullable(Of Date)  , _ 
orgelementid as Nullable(Of Integer)  , _ 
p_showrecord as Nullable(Of boolean)  , _ 
ByRef  [error] as string , _ 
debug as Nullable(Of boolean)  _ 
)as DataSet

' Passes the caller's transaction through with a typed null name, and the ByRef return_value and
' [error] carry results back up the chain.
Return pr_st_ReportItemsValueWithReportdate( _
transaction, _
return_value , _
mainreportid , _
dateupto , _
orgelementid , _
p_showrecord , _
[error] , _
debug , _
CType(Nothing, String) _
)
End Function

End Class
