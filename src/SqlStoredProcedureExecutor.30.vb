' Wraps six stored procedures as shared functions that each return the procedure's result sets as
' a DataSet. Every full overload picks a database from a connection-string name, falling back to
' ConfigManager's default. It then binds inputs, sending SQL NULL for unset Nullable values, and
' runs the command alone or inside a caller's transaction. Finally it copies the return code and
' the @error text back through ByRef arguments. The shorter overloads pass Nothing for the
' transaction and/or connection name and delegate to the full overload. Parameters must all be
' added before execution, and output values can only be read after it.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common


Partial Public Class SqlStoredProcedureExecutor
	
#Region " Pr_x_r_GetOverdueLetter "
''' <summary>
''' Runs Pr_x_r_GetOverdueLetter for an optional account head and date. return_value and [error] are
''' ByRef and are overwritten only when the procedure hands back a non-null value; otherwise they
''' keep what the caller passed in.
''' </summary>
Public Shared Function Pr_x_r_GetOverdueLetter( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_accountheadid As Nullable(Of Int32) , ByVal p_date As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet

Dim database As Database

' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so callers that pass
' Nothing reach the configured default database.
If string.IsNullOrEmpty(connectionStringName) Then
	database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	database = DatabaseFactory.CreateDatabase(connectionStringName)
End If

' Database here is the local variable, since Visual Basic names are case-insensitive, so the
' command comes from the database chosen just above and calls the procedure by name.
Dim command As DbCommand = Database.GetStoredProcCommand("Pr_x_r_GetOverdueLetter")

' A ReturnValue parameter only receives the integer from the procedure's RETURN statement; the
' value passed here is not sent to the server.
Database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
' An unset Nullable is bound as DBNull.Value, so the parameter is still sent, as SQL NULL, rather
' than left out of the call. For example, p_accountheadid = Nothing sends @p_AccountHeadId = NULL.
If p_accountheadid.HasValue = True Then
	Database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountheadid)
Else
	Database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
' The date follows the same rule: a missing date reaches the procedure as NULL, not as
' DateTime.MinValue.
If p_date.HasValue = True Then
	Database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_date)
Else
	Database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
   ' @error is InputOutput: the caller's current text is sent in, and the procedure may replace
   ' it.
   Database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
' Size sets the buffer for the returned text to 4000, so a longer message from the procedure comes
' back cut to that length.
command.Parameters("@error").Size = 4000
' The debug flag is sent as SQL NULL when the caller leaves it unset.
If debug.HasValue = True Then
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
Else
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
Dim results As DataSet
Try
	' The timeout comes from ConfigManager for every call, so one setting governs all procedures
	' in this class.
	command.CommandTimeout = ConfigManager.CommandTimeOut
	' Without a transaction, Enterprise Library runs the command on a connection of its own. With
	' one, the command runs on the transaction's connection and becomes part of the caller's unit
	' of work.
	If transaction Is Nothing Then
		results = Database.ExecuteDataSet(command)
	Else
		results = Database.ExecuteDataSet(command, transaction)
	End If
	' Output and return parameters are filled only once execution has finished, which is why they
	' are read here and not earlier. For example, a procedure ending in RETURN 0 sets return_value
	' to 0, while a NULL leaves the caller's value untouched.
	If Not IsDBNull(Database.GetParameterValue(command, "@RETURN_VALUE")) Then
		' Option Strict Off lets the Object from GetParameterValue convert implicitly to
		' Nullable(Of Int32).
		return_value = Database.GetParameterValue(command, "@RETURN_VALUE")
	End If
	' A NULL @error leaves [error] as the caller supplied it, so a caller that needs a fresh
	' result should reset it before the call.
	If Not IsDBNull(Database.GetParameterValue(command, "@error")) Then
		[error] = CType(Database.GetParameterValue(command, "@error") , String)
	End If
	
	Return results
Catch exception As Exception
	' If execution fails, the exception reaches the caller before either output is assigned, so
	' both ByRef arguments keep their input values.
	Throw exception
Finally
	' The connection is touched only when no transaction was given. A transaction's connection
	' belongs to the caller and must stay open for commit or rollback.
	If transaction Is Nothing Then
		' Both checks guard against a command that never got a connection or whose connection is
		' already closed.
		If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
			command.Connection.Close()
		End If
	End If
End Try

End Function
#End Region


#Region " Pr_x_r_GetOverdueReportForLoanHeadWise "
''' <summary>
''' Runs outside any transaction against the configured default database, by passing Nothing for
''' both the transaction and the connection name.
''' </summary>
Public Shared Function Pr_x_r_GetOverdueReportForLoanHeadWise( ByRef return_value As Nullable(Of Int32) , ByVal p_accountheadid As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetOverdueReportForLoanHeadWise( Nothing, return_value , p_accountheadid , p_asondate , [error] , debug , Nothing)
End Function
''' <summary>
''' Uses the named connection string but no transaction; an empty name still falls back to the
''' default.
''' </summary>
Public Shared Function Pr_x_r_GetOverdueReportForLoanHeadWise( ByRef return_value As Nullable(Of Int32) , ByVal p_accountheadid As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
Return Pr_x_r_GetOverdueReportForLoanHeadWise( Nothing, return_value , p_accountheadid , p_asondate , [error] , debug , connectionStringName)
End Function
''' <summary>
''' Runs inside the caller's transaction with the default connection name. Execution itself uses the
''' transaction's connection.
''' </summary>
Public Shared Function Pr_x_r_GetOverdueReportForLoanHeadWise( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_accountheadid As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetOverdueReportForLoanHeadWise( transaction, return_value , p_accountheadid , p_asondate , [error] , debug , Nothing)
End Function
''' <summary>
''' Full form for the loan-head overdue report: an optional account head and an "as on" date, with
''' the same ByRef return code and error text as the other procedures.
''' </summary>
Public Shared Function Pr_x_r_GetOverdueReportForLoanHeadWise( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_accountheadid As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet

Dim database As Database

' Nothing and "" both select ConfigManager.ConnectionStringName; any other string must name a
' configured connection.
If string.IsNullOrEmpty(connectionStringName) Then
	database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	database = DatabaseFactory.CreateDatabase(connectionStringName)
End If

' The procedure name string is what reaches the server, so it must match the stored procedure
' exactly as it exists in the database.
Dim command As DbCommand = Database.GetStoredProcCommand("Pr_x_r_GetOverdueReportForLoanHeadWise")

Database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
If p_accountheadid.HasValue = True Then
	' The parameter name here is spelled @p_AccountHeadid and must match the procedure's declared
	' parameter; unset values go as NULL.
	Database.AddParameter(command, "@p_AccountHeadid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountheadid)
Else
	Database.AddParameter(command, "@p_AccountHeadid", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
If p_asondate.HasValue = True Then
	' The "as on" date is passed as DbType.DateTime when set; when unset it goes as NULL in the
	' Else branch.
	Database.AddParameter(command, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_asondate)
Else
	Database.AddParameter(command, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
   Database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
' As elsewhere, the 4000 size caps how much of the returned error text is kept.
command.Parameters("@error").Size = 4000
If debug.HasValue = True Then
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
Else
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
Dim results As DataSet
Try
	' The timeout is applied inside the Try, so a faulty configured value surfaces through the
	' same rethrow path as execution errors.
	command.CommandTimeout = ConfigManager.CommandTimeOut
	If transaction Is Nothing Then
		results = Database.ExecuteDataSet(command)
	Else
		' With a transaction, the result sets are read on the transaction's connection, and the
		' Finally block below leaves that connection open.
		results = Database.ExecuteDataSet(command, transaction)
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@RETURN_VALUE")) Then
		' return_value is updated only after ExecuteDataSet has returned, so it always describes
		' the run whose DataSet is returned.
		return_value = Database.GetParameterValue(command, "@RETURN_VALUE")
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@error")) Then
		' CType turns the Object output into a String; the DBNull check just above keeps this from
		' trying to convert a NULL.
		[error] = CType(Database.GetParameterValue(command, "@error") , String)
	End If
	
	Return results
Catch exception As Exception
	Throw exception
Finally
	' Closing is skipped for transactional calls, so several procedures can share one open
	' connection under a single transaction.
	If transaction Is Nothing Then
		If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
			command.Connection.Close()
		End If
	End If
End Try

End Function
#End Region


#Region " Pr_x_r_GetRDDetails "
''' <summary>
''' Simplest form for the RD details: no transaction and the default database.
''' </summary>
Public Shared Function Pr_x_r_GetRDDetails( ByRef return_value As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetRDDetails( Nothing, return_value , p_asondate , [error] , debug , Nothing)
End Function
''' <summary>
''' Named connection, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetRDDetails( ByRef return_value As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
Return Pr_x_r_GetRDDetails( Nothing, return_value , p_asondate , [error] , debug , connectionStringName)
End Function
''' <summary>
''' Caller's transaction with the default connection name.
''' </summary>
Public Shared Function Pr_x_r_GetRDDetails( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetRDDetails( transaction, return_value , p_asondate , [error] , debug , Nothing)
End Function
''' <summary>
''' Full form for Pr_x_r_GetRDDetails, whose only business input is the "as on" date besides the
''' shared return, error and debug parameters.
''' </summary>
Public Shared Function Pr_x_r_GetRDDetails( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_asondate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet

Dim database As Database

' The same fallback applies, so the three shorter overloads above all end up here with a resolved
' database.
If string.IsNullOrEmpty(connectionStringName) Then
	database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	database = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = Database.GetStoredProcCommand("Pr_x_r_GetRDDetails")

Database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
' For example, p_asondate = Nothing sends @p_AsOndate = NULL, and the procedure decides what a
' missing date means.
If p_asondate.HasValue = True Then
	Database.AddParameter(command, "@p_AsOndate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_asondate)
Else
	Database.AddParameter(command, "@p_AsOndate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
   ' The caller's [error] is sent in as the starting value of @error.
   Database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000
If debug.HasValue = True Then
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
Else
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
Dim results As DataSet
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	' Choosing the overload by transaction decides whether the call can be rolled back together
	' with the caller's other work.
	If transaction Is Nothing Then
		results = Database.ExecuteDataSet(command)
	Else
		results = Database.ExecuteDataSet(command, transaction)
	End If
	' A NULL return code is left unassigned rather than turned into 0.
	If Not IsDBNull(Database.GetParameterValue(command, "@RETURN_VALUE")) Then
		return_value = Database.GetParameterValue(command, "@RETURN_VALUE")
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@error")) Then
		[error] = CType(Database.GetParameterValue(command, "@error") , String)
	End If
	
	Return results
Catch exception As Exception
	Throw exception
Finally
	' Only non-transactional calls reach the close; an already closed or absent connection is
	' skipped.
	If transaction Is Nothing Then
		If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
			command.Connection.Close()
		End If
	End If
End Try

End Function
#End Region


#Region " Pr_x_r_GetReconcilationDayBook "
''' <summary>
''' Day-book reconciliation for one date, run without a transaction on the default database.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationDayBook( ByRef return_value As Nullable(Of Int32) , ByVal p_date As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetReconcilationDayBook( Nothing, return_value , p_date , [error] , debug , Nothing)
End Function
''' <summary>
''' Named connection, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationDayBook( ByRef return_value As Nullable(Of Int32) , ByVal p_date As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
Return Pr_x_r_GetReconcilationDayBook( Nothing, return_value , p_date , [error] , debug , connectionStringName)
End Function
''' <summary>
''' Caller's transaction, default connection name.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationDayBook( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_date As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetReconcilationDayBook( transaction, return_value , p_date , [error] , debug , Nothing)
End Function
''' <summary>
''' Full form: a single date plus the shared return, error and debug parameters.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationDayBook( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_date As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet

Dim database As Database

If string.IsNullOrEmpty(connectionStringName) Then
	database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	database = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = Database.GetStoredProcCommand("Pr_x_r_GetReconcilationDayBook")

Database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
' p_date unset becomes SQL NULL; a set value is boxed and sent as its DateTime.
If p_date.HasValue = True Then
	Database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_date)
Else
	Database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
   Database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
' The 4000 size must be set after the parameter is added, because the lookup by name needs it to
' exist in the collection.
command.Parameters("@error").Size = 4000
If debug.HasValue = True Then
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
Else
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
Dim results As DataSet
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	If transaction Is Nothing Then
		' Enterprise Library manages the connection here; the Finally block below only closes it
		' if it is still open.
		results = Database.ExecuteDataSet(command)
	Else
		results = Database.ExecuteDataSet(command, transaction)
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@RETURN_VALUE")) Then
		' For example, a procedure that returns 1 to signal a problem leaves return_value = 1,
		' even though the DataSet is still returned normally.
		return_value = Database.GetParameterValue(command, "@RETURN_VALUE")
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@error")) Then
		[error] = CType(Database.GetParameterValue(command, "@error") , String)
	End If
	
	Return results
Catch exception As Exception
	Throw exception
Finally
	' Transactional calls keep their connection open for the caller's later commit or rollback.
	If transaction Is Nothing Then
		If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
			command.Connection.Close()
		End If
	End If
End Try

End Function
#End Region


#Region " Pr_x_r_GetReconcilationRealisedDayBook "
''' <summary>
''' Realised day-book reconciliation over a date range, without a transaction on the default
''' database.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationRealisedDayBook( ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetReconcilationRealisedDayBook( Nothing, return_value , p_fromdate , p_todate , [error] , debug , Nothing)
End Function
''' <summary>
''' Named connection, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationRealisedDayBook( ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
Return Pr_x_r_GetReconcilationRealisedDayBook( Nothing, return_value , p_fromdate , p_todate , [error] , debug , connectionStringName)
End Function
''' <summary>
''' Caller's transaction, default connection name.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationRealisedDayBook( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetReconcilationRealisedDayBook( transaction, return_value , p_fromdate , p_todate , [error] , debug , Nothing)
End Function
''' <summary>
''' Full form taking a from/to date pair; the two ends are bound independently.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationRealisedDayBook( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet

Dim database As Database

If string.IsNullOrEmpty(connectionStringName) Then
	database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	database = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = Database.GetStoredProcCommand("Pr_x_r_GetReconcilationRealisedDayBook")

Database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
' Each end of the range is checked on its own. For example, a set p_fromdate with p_todate =
' Nothing sends a real @p_FromDate and a NULL @p_ToDate; nothing here checks that from is not
' after to.
If p_fromdate.HasValue = True Then
	Database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_fromdate)
Else
	Database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
If p_todate.HasValue = True Then
	Database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_todate)
Else
	Database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
   ' @error uses DbType.AnsiString, so the text is sent as a non-Unicode string.
   Database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000
If debug.HasValue = True Then
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
Else
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
Dim results As DataSet
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	If transaction Is Nothing Then
		results = Database.ExecuteDataSet(command)
	Else
		results = Database.ExecuteDataSet(command, transaction)
	End If
	' Both outputs are read from the same executed command, so they belong to one run of the
	' procedure.
	If Not IsDBNull(Database.GetParameterValue(command, "@RETURN_VALUE")) Then
		return_value = Database.GetParameterValue(command, "@RETURN_VALUE")
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@error")) Then
		[error] = CType(Database.GetParameterValue(command, "@error") , String)
	End If
	
	Return results
Catch exception As Exception
	Throw exception
Finally
	' As in the other procedures, the connection is closed only for calls made without a
	' transaction.
	If transaction Is Nothing Then
		If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
			command.Connection.Close()
		End If
	End If
End Try

End Function
#End Region


#Region " Pr_x_r_GetReconcilationUnrealised "
''' <summary>
''' Unrealised reconciliation over a date range, without a transaction on the default database.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationUnrealised( ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetReconcilationUnrealised( Nothing, return_value , p_fromdate , p_todate , [error] , debug , Nothing)
End Function
''' <summary>
''' Named connection, no transaction.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationUnrealised( ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
Return Pr_x_r_GetReconcilationUnrealised( Nothing, return_value , p_fromdate , p_todate , [error] , debug , connectionStringName)
End Function
''' <summary>
''' Caller's transaction, default connection name.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationUnrealised( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) ) As DataSet
Return Pr_x_r_GetReconcilationUnrealised( transaction, return_value , p_fromdate , p_todate , [error] , debug , Nothing)
End Function
''' <summary>
''' Full form for Pr_x_r_GetReconcilationUnrealised. Its parameters mirror the realised day book:
''' from date, to date, error text and debug flag.
''' </summary>
Public Shared Function Pr_x_r_GetReconcilationUnrealised( ByVal transaction As DbTransaction , ByRef return_value As Nullable(Of Int32) , ByVal p_fromdate As Nullable(Of DateTime) , ByVal p_todate As Nullable(Of DateTime) , ByRef [error] As String , ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet

Dim database As Database

If string.IsNullOrEmpty(connectionStringName) Then
	database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	database = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = Database.GetStoredProcCommand("Pr_x_r_GetReconcilationUnrealised")

Database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
' An unset p_fromdate goes as NULL; there is no default date substituted on this side.
If p_fromdate.HasValue = True Then
	Database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_fromdate)
Else
	Database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
' p_todate is bound separately, so either end or both may be NULL when the procedure runs.
If p_todate.HasValue = True Then
	Database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_todate)
Else
	Database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
   Database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
command.Parameters("@error").Size = 4000
If debug.HasValue = True Then
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
Else
	Database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
End If
Dim results As DataSet
Try
	command.CommandTimeout = ConfigManager.CommandTimeOut
	If transaction Is Nothing Then
		results = Database.ExecuteDataSet(command)
	Else
		' Under a transaction, a failure here propagates to the caller, who decides whether to
		' roll back; this method neither commits nor rolls back.
		results = Database.ExecuteDataSet(command, transaction)
	End If
	If Not IsDBNull(Database.GetParameterValue(command, "@RETURN_VALUE")) Then
		return_value = Database.GetParameterValue(command, "@RETURN_VALUE")
	End If
	' The error text is the procedure's channel for a message alongside the result sets; it is
	' copied back only when non-null.
	If Not IsDBNull(Database.GetParameterValue(command, "@error")) Then
		[error] = CType(Database.GetParameterValue(command, "@error") , String)
	End If
	
	Return results
Catch exception As Exception
	Throw exception
Finally
	' The Finally block runs on success and on failure alike, so a standalone call never leaves an
	' open connection on this command.
	If transaction Is Nothing Then
		If (command.Connection IsNot Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
			command.Connection.Close()
		End If
	End If
End Try

End Function
#End Region


End Class
