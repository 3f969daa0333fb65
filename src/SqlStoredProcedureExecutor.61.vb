' Runs named stored procedures through the Enterprise Library Data block and returns each result
' as a DataSet, with the procedure's return code and any error text passed back through ByRef
' arguments. Most procedures get a set of overloads: the shorter ones pass Nothing for the
' transaction and/or the connection string name and hand off to the longest overload, which does
' the work. That overload picks a database from the given name or from
' ConfigManager.ConnectionStringName, adds parameters with NULL for missing values, runs under
' ConfigManager.CommandTimeOut, inside the caller's transaction if one is given, and copies
' non-NULL output values back. ConfigManager is the only state these methods share.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

''' <summary>
''' Unlike the procedures below, this one takes the transaction and the connection string name
''' directly. It binds only the return code and the agent id, so the DataSet and return_value are
''' all the caller gets back.
''' </summary>
Public Shared Function pr_b_getAgentDataForExport(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_agentid As Nullable(Of Integer) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

' Both Nothing and "" fall back to the configured default connection name, so callers only pass a
' name to reach a different database.
If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

' Each parameter name added below must match the procedure's declared name, because later lookups
' through Parameters(...) and GetParameterValue use the same string and fail if it is missing.
Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getAgentDataForExport")

' With ReturnValue direction, the value passed in from return_value is not sent as input. The slot
' only receives the procedure's integer RETURN code after execution.
db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

' A Nullable with no value is sent as DBNull rather than Nothing. For example, p_agentid = 7 sends
' 7, and an empty p_agentid sends SQL NULL.
If     (p_agentid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
Else
	db.AddParameter(dbCommandWrapper, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	' The timeout is set inside Try, before either execute branch, so it applies both with and
	' without a transaction.
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	' With no transaction, the database object supplies its own connection. With one, the command
	' joins the caller's transaction and its connection.
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		' Output values are read only after ExecuteDataSet has filled the DataSet. If the
		' procedure returns NULL, return_value keeps whatever the caller passed in.
		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	' The connection is closed only when this method owned it (no transaction). With a
	' transaction, the connection stays open so the caller can run further commands and then
	' commit or roll back.
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

''' <summary>
''' This is the simplest overload: no transaction and the default connection. The [error] argument
''' is ByRef here and in every overload, so error text from the procedure reaches the original
''' caller through the whole chain.
''' </summary>
Public Shared Function pr_b_getChildReportRows(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_templetreportrowsid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getChildReportRows(Nothing, return_value, p_templetreportrowsid, [error], debug, Nothing)
End Function

Public Shared Function pr_b_getChildReportRows(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_templetreportrowsid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet
	' Passes the caller's connection name through. An empty name still ends up on the configured
	' default in the full overload.
	Return pr_b_getChildReportRows(Nothing, return_value, p_templetreportrowsid, [error], debug, connectionStringName)
End Function

Public Shared Function pr_b_getChildReportRows(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_templetreportrowsid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	' Runs inside the caller's transaction on the default connection. The connection is then left
	' open for the caller.
	Return pr_b_getChildReportRows(transaction, return_value, p_templetreportrowsid, [error], debug, Nothing)
End Function

''' <summary>
''' Builds and runs the child report rows procedure. Its inputs are a row id and a debug flag, and
''' its outputs are the return code and an error string.
''' </summary>
Public Shared Function pr_b_getChildReportRows(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_templetreportrowsid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getChildReportRows")

db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

If     (p_templetreportrowsid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_templetReportRowsId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportrowsid)
Else
	db.AddParameter(dbCommandWrapper, "@p_templetReportRowsId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
	' @error is InputOutput, so the caller's current [error] value is sent in and may be
	' overwritten by the procedure.
	db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' A variable-length output parameter needs an explicit Size so the provider can reserve room
	' for the returned text. Here that is up to 4000 ANSI characters.
	dbCommandWrapper.Parameters("@error").Size = 4000
' An empty debug flag is sent as NULL rather than False, so the procedure's own handling of NULL
' decides the behavior.
If     (debug.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
	db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If

		' [error] is replaced only when the procedure returned non-NULL text. For example, if it
		' leaves @error NULL, a caller that passed "" still has "".
		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) = False) Then
			[error] = db.GetParameterValue(dbCommandWrapper, "@error")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	' The close condition is the same as in the other procedures, so a failed execution without a
	' transaction also releases the connection before the exception propagates.
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

''' <summary>
''' These overloads fill in a Nothing transaction and connection name for the full overload below,
''' in the same way as the child report rows overloads.
''' </summary>
Public Shared Function pr_b_getChildTempletReportRows(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_parenttempletreportrowid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getChildTempletReportRows(Nothing, return_value, p_parenttempletreportrowid, [error], debug, Nothing)
End Function

Public Shared Function pr_b_getChildTempletReportRows(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_parenttempletreportrowid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet
	Return pr_b_getChildTempletReportRows(Nothing, return_value, p_parenttempletreportrowid, [error], debug, connectionStringName)
End Function

Public Shared Function pr_b_getChildTempletReportRows(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_parenttempletreportrowid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getChildTempletReportRows(transaction, return_value, p_parenttempletreportrowid, [error], debug, Nothing)
End Function

Public Shared Function pr_b_getChildTempletReportRows(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_parenttempletreportrowid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getChildTempletReportRows")

db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

If     (p_parenttempletreportrowid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_parentTempletReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parenttempletreportrowid)
Else
	db.AddParameter(dbCommandWrapper, "@p_parentTempletReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
	' The caller's [error] value is sent in first, and the procedure may change it. The 4000 size
	' on the next line is what lets longer returned text fit.
	db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommandWrapper.Parameters("@error").Size = 4000
If     (debug.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
	db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If

		' The copy back to [error] happens after the return code is read. An exception from
		' ExecuteDataSet skips both, leaving the ByRef arguments as they were.
		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) = False) Then
			[error] = db.GetParameterValue(dbCommandWrapper, "@error")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

''' <summary>
''' This procedure has no error or debug parameters, so its overloads carry only the return code and
''' the report id.
''' </summary>
Public Shared Function pr_b_getCustomizedReport(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_customizedreportid As Nullable(Of Integer) _
	) As DataSet
	Return pr_b_getCustomizedReport(Nothing, return_value, p_customizedreportid, Nothing)
End Function

Public Shared Function pr_b_getCustomizedReport(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_customizedreportid As Nullable(Of Integer) _
		, ByVal connectionStringName As String _
	) As DataSet
	Return pr_b_getCustomizedReport(Nothing, return_value, p_customizedreportid, connectionStringName)
End Function

Public Shared Function pr_b_getCustomizedReport(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_customizedreportid As Nullable(Of Integer) _
	) As DataSet
	Return pr_b_getCustomizedReport(transaction, return_value, p_customizedreportid, Nothing)
End Function

Public Shared Function pr_b_getCustomizedReport(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_customizedreportid As Nullable(Of Integer) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getCustomizedReport")

db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

If     (p_customizedreportid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_CustomizedReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_customizedreportid)
Else
	db.AddParameter(dbCommandWrapper, "@p_CustomizedReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

''' <summary>
''' These overloads pass criteria text and a debug flag but have no error output. Failures show up
''' only as exceptions or through return_value.
''' </summary>
Public Shared Function pr_b_getDocumentsInSR(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByVal p_criteria As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getDocumentsInSR(Nothing, return_value, p_accountid, p_criteria, debug, Nothing)
End Function

Public Shared Function pr_b_getDocumentsInSR(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByVal p_criteria As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet
	Return pr_b_getDocumentsInSR(Nothing, return_value, p_accountid, p_criteria, debug, connectionStringName)
End Function

Public Shared Function pr_b_getDocumentsInSR(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByVal p_criteria As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getDocumentsInSR(transaction, return_value, p_accountid, p_criteria, debug, Nothing)
End Function

Public Shared Function pr_b_getDocumentsInSR(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByVal p_criteria As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getDocumentsInSR")

db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

If     (p_accountid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
Else
	db.AddParameter(dbCommandWrapper, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
' A string has no HasValue, so Nothing is tested directly and sent as NULL. An empty string "" is
' not Nothing and is sent as an empty value.
If     (p_criteria Is Nothing) Then
	db.AddParameter(dbCommandWrapper, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
Else
	db.AddParameter(dbCommandWrapper, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
End If
	' The size is set after either branch, so it also applies when the criteria is NULL. Criteria
	' text is sized to at most 4000 ANSI characters.
	dbCommandWrapper.Parameters("@p_Criteria").Size = 4000
If     (debug.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
	db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		' Only @RETURN_VALUE is copied back here, because every other parameter of this procedure
		' is input-only.
		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

''' <summary>
''' These overloads look up by account id and report problems through the ByRef [error] string.
''' </summary>
Public Shared Function pr_b_getInstructionNumberByAccount(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getInstructionNumberByAccount(Nothing, return_value, p_accountid, [error], debug, Nothing)
End Function

Public Shared Function pr_b_getInstructionNumberByAccount(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet
	Return pr_b_getInstructionNumberByAccount(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
End Function

Public Shared Function pr_b_getInstructionNumberByAccount(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	Return pr_b_getInstructionNumberByAccount(transaction, return_value, p_accountid, [error], debug, Nothing)
End Function

Public Shared Function pr_b_getInstructionNumberByAccount(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_accountid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getInstructionNumberByAccount")

db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

If     (p_accountid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
Else
	db.AddParameter(dbCommandWrapper, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
	' The caller's [error] text is sent in and may be replaced after execution. The capitalised
	' name must match the procedure's own declaration.
	db.AddParameter(dbCommandWrapper, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommandWrapper.Parameters("@Error").Size = 4000
If     (debug.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
	db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If

		' Reads "@Error" under the same name it was added with. Any other spelling is not found in
		' the command's parameters.
		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@Error")) = False) Then
			[error] = db.GetParameterValue(dbCommandWrapper, "@Error")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

' This Function will Get New Client Number By Agent
Public Shared Function pr_b_getNewDailyAgentClientNumber(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_agentid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	' Fills in no transaction and the default connection for the full overload. That overload
	' returns the DataSet, the return code and any error text.
	Return pr_b_getNewDailyAgentClientNumber(Nothing, return_value, p_agentid, [error], debug, Nothing)
End Function

' This Function will Get New Client Number By Agent
Public Shared Function pr_b_getNewDailyAgentClientNumber(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_agentid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet
	' Uses the caller's connection name without a transaction, so the full overload closes the
	' connection after the call.
	Return pr_b_getNewDailyAgentClientNumber(Nothing, return_value, p_agentid, [error], debug, connectionStringName)
End Function

' This Function will Get New Client Number By Agent
Public Shared Function pr_b_getNewDailyAgentClientNumber(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_agentid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	' Runs inside the caller's transaction on the default connection, so the connection is not
	' closed afterwards.
	Return pr_b_getNewDailyAgentClientNumber(transaction, return_value, p_agentid, [error], debug, Nothing)
End Function

' This Function will Get New Client Number By Agent
Public Shared Function pr_b_getNewDailyAgentClientNumber(ByVal transaction As DbTransaction _
		, ByRef return_value As Nullable(Of Integer) _
		, ByVal p_agentid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
		, ByVal connectionStringName As String _
	) As DataSet

Dim db As Database

If String.IsNullOrEmpty(connectionStringName) = True Then
	db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
	db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim dbCommandWrapper As DbCommand = db.GetStoredProcCommand("pr_b_getNewDailyAgentClientNumber")

' The return code is bound first, then @p_agentId, a lower-case @error and a capitalised @Debug.
' The reads below use the same @RETURN_VALUE and @error names.
db.AddParameter(dbCommandWrapper,"@RETURN_VALUE", DbType.Int32 , ParameterDirection.ReturnValue , "" , DataRowVersion.Current , return_value )

If     (p_agentid.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)
Else
	db.AddParameter(dbCommandWrapper, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If
	db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	dbCommandWrapper.Parameters("@error").Size = 4000
If     (debug.HasValue = True) Then
db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
	db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
End If

Try
	dbCommandWrapper.CommandTimeout = ConfigManager.CommandTimeOut
	Dim dataSetToReturn As DataSet
	If transaction Is Nothing Then
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper)
	Else
	dataSetToReturn = db.ExecuteDataSet(dbCommandWrapper, transaction)
	End If


		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) = False) Then
			return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
		End If

		' A non-NULL @error replaces the caller's [error]. A NULL result leaves the caller's
		' [error] unchanged.
		If (IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) = False) Then
			[error] = db.GetParameterValue(dbCommandWrapper, "@error")
		End If


	Return dataSetToReturn
Catch ex As Exception
	Throw ex
Finally
	If (transaction Is Nothing) AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
		dbCommandWrapper.Connection.Close()
	End If
End Try
End Function

''' <summary>
''' This overload has the same shape as the other simple overloads: return code, a templet report
''' id, ByRef error text and a debug flag.
''' </summary>
Public Shared Function pr_b_getNoOfColumnsTempletReport(ByRef return_value As Nullable(Of Integer) _
		, ByVal p_templetreportid As Nullable(Of Integer) _
		, ByRef [error] As String _
		, ByVal debug As Nullable(Of Boolean) _
	) As DataSet
	' Passes Nothing for both the transaction and the connection name, so the call runs on the
	' configured default database with no caller transaction.
	Return pr_b_getNoOfColumnsTempletReport(Nothing, return_value, p_templetreportid, [error], debug, Nothing)
End Function

End Class
