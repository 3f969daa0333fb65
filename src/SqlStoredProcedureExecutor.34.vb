' Wraps a group of SQL stored procedures so that callers pass typed .NET values and get back a
' DataSet. Most procedures have thin overloads that fill in a missing transaction or connection
' name with Nothing and forward to one full overload, which does all the work. The full overload
' picks a Database from the connection name, or from ConfigManager's default when the name is
' empty. It then builds the command with null inputs mapped to DBNull and runs ExecuteDataSet,
' either by itself or inside the caller's transaction. Afterwards it copies the return code, and
' where present the @error text, back into the ByRef arguments. ConfigManager supplies the shared
' default connection name and the command timeout for every call.
#Region " Imports "

Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_P_CommitteeMember "

''' <summary>
''' Runs pr_P_CommitteeMember and returns its result sets. It has only this one signature, so
''' callers must always pass a transaction (Nothing for a standalone call) and a connection name
''' (Nothing or "" for the configured default). The procedure's return code is written back into
''' return_value.
''' </summary>
Public Shared Function pr_P_CommitteeMember(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal appraisaltypecode As String, ByVal committeeid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' Both Nothing and "" fall through to ConfigManager.ConnectionStringName. For example,
		' passing "" runs against the default database, while passing "Reporting" creates a
		' Database for that configured name instead.
		If string.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(ConnectionStringName)
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_P_CommitteeMember")
		' The ReturnValue direction means the incoming return_value is not sent to the server. The
		' slot only receives the procedure's RETURN code, which is read back after execution.
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue,"",Datarowversion.Current,return_value)
		' A Nothing code is sent as DBNull so the procedure sees SQL NULL. AnsiString maps to a
		' non-Unicode character parameter.
		If appraisaltypecode IsNot Nothing Then db.AddParameter(cmd, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode) else db.AddParameter(cmd, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		' The size is set after AddParameter because this AddParameter form takes no size. The
		' lookup by name only works once the parameter exists, so this line must stay after the
		' one above. Values longer than 20 characters are cut by the provider.
		cmd.Parameters("@appraisalTypeCode").Size = 20
		' A Nullable without a value becomes DBNull rather than 0. So an unset committee id
		' reaches the procedure as NULL, not as committee 0.
		If committeeid.HasValue Then db.AddParameter(cmd, "@committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid) else db.AddParameter(cmd, "@committeeid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If loancaseid.HasValue Then db.AddParameter(cmd, "@loancaseid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid) else db.AddParameter(cmd, "@loancaseid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		Try
	
			' The timeout is read from ConfigManager on every call, so a change in configuration
			' affects only commands built afterwards.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim ds As DataSet
			' With no transaction, the library opens and uses its own connection. With a
			' transaction, the command joins the transaction's connection so its work commits or
			' rolls back with the caller's other statements.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd,transaction)
			End If
			' return_value is overwritten only when the server produced a non-null value.
			' Otherwise whatever the caller passed in stays unchanged.
			If IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE")) = False Then
				return_value = CType(db.GetParameterValue(cmd,"@RETURN_VALUE"), Nullable(Of Int32))
			End If
			return ds
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it. When a transaction was
			' passed, the connection belongs to that transaction and closing it here would end the
			' caller's unit of work.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
End Function
#End Region

#Region " pr_P_LoanCaseAppraisalCommitteeWise "

''' <summary>
''' Shortest form: passes Nothing for both transaction and connection name, so the call runs
''' standalone against the default connection.
''' </summary>
Public Shared Function pr_P_LoanCaseAppraisalCommitteeWise(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)	) As DataSet
	Return pr_P_LoanCaseAppraisalCommitteeWise(Nothing, return_value, loancaseid, [error], debug, nothing)
End Function
''' <summary>
''' Standalone call against a named connection. An empty or Nothing name still falls back to the
''' configured default in the full overload.
''' </summary>
Public Shared Function pr_P_LoanCaseAppraisalCommitteeWise(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as string	) As DataSet
	Return pr_P_LoanCaseAppraisalCommitteeWise(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Runs inside the caller's transaction, using the default connection name. The transaction's own
''' connection is what actually executes the command.
''' </summary>
Public Shared Function pr_P_LoanCaseAppraisalCommitteeWise(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)	) As DataSet
	Return pr_P_LoanCaseAppraisalCommitteeWise(transaction, return_value, loancaseid, [error], debug, nothing)
End Function
''' <summary>
''' Full overload for pr_P_LoanCaseAppraisalCommitteeWise. Besides the result sets, it returns two
''' values through ByRef arguments: the RETURN code in return_value and the procedure's message in
''' [error].
''' </summary>
Public Shared Function pr_P_LoanCaseAppraisalCommitteeWise(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If string.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(ConnectionStringName)
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_P_LoanCaseAppraisalCommitteeWise")
		' As in the other procedures, return_value only reserves the RETURN slot here. Its
		' incoming value is ignored by the server.
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue,"",Datarowversion.Current,return_value)
		' @LoanCaseId is NULL when loancaseid has no value, leaving it to the procedure to decide
		' what a missing case id means.
		If loancaseid.HasValue Then db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid) else db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		' @error is InputOutput: the caller's current [error] text goes in, and the procedure may
		' replace it. This lets one string carry a message both ways across the call.
		db.AddParameter(cmd,"@error", DbType.AnsiString,ParameterDirection.InputOutput,"",Datarowversion.Current,[error])
		' An output string parameter needs an explicit size so the provider can allocate room for
		' the returned text. 4000 characters is the most the procedure can hand back here.
		cmd.Parameters("@error").Size = 4000
		' A debug flag without a value is sent as NULL rather than False. Callers who want the off
		' setting explicitly must pass False.
		If debug.HasValue Then db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) else db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		Try
	
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd,transaction)
			End If
			' The RETURN code is copied back before @error. Both reads happen only after
			' ExecuteDataSet has finished, when output values are populated.
			If IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE")) = False Then
				return_value = CType(db.GetParameterValue(cmd,"@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' [error] is replaced only when the procedure set a non-null value. If it left @error
			' NULL, the caller's original text remains in the variable.
			If IsDBNull(db.GetParameterValue(cmd,"@error")) = False Then
				[error] = CType(db.GetParameterValue(cmd,"@error"),String)
			End If
			return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule as above: only the connection opened for a standalone call is
			' closed. A caller-supplied transaction keeps its connection open.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
End Function
#End Region

#Region " pr_P_LoanCaseMemberAppraisalView "

''' <summary>
''' Standalone, default-connection form of pr_P_LoanCaseMemberAppraisalView. Each of the four filter
''' ids may be left without a value.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberAppraisalView(ByRef return_value As Nullable(Of Int32), ByVal appraisaltypeid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32)	) As DataSet
	Return pr_P_LoanCaseMemberAppraisalView(Nothing, return_value, appraisaltypeid, loancaseid, committeeid, committeememberid, nothing)
End Function
''' <summary>
''' Standalone form with a caller-chosen connection name, forwarded unchanged to the full overload.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberAppraisalView(ByRef return_value As Nullable(Of Int32), ByVal appraisaltypeid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByVal connectionStringName as string	) As DataSet
	Return pr_P_LoanCaseMemberAppraisalView(Nothing, return_value, appraisaltypeid, loancaseid, committeeid, committeememberid, connectionStringName)
End Function
''' <summary>
''' Transactional form using the default connection name.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberAppraisalView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal appraisaltypeid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32)	) As DataSet
	Return pr_P_LoanCaseMemberAppraisalView(transaction, return_value, appraisaltypeid, loancaseid, committeeid, committeememberid, nothing)
End Function
Public Shared Function pr_P_LoanCaseMemberAppraisalView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal appraisaltypeid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If string.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(ConnectionStringName)
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_P_LoanCaseMemberAppraisalView")
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue,"",Datarowversion.Current,return_value)
		' This procedure takes the appraisal type as an integer id. pr_P_CommitteeMember, by
		' contrast, takes it as a 20-character code string, so the two identify the type
		' differently.
		If appraisaltypeid.HasValue Then db.AddParameter(cmd, "@appraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypeid) else db.AddParameter(cmd, "@appraisalTypeId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If loancaseid.HasValue Then db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid) else db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If committeeid.HasValue Then db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid) else db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		' Any combination of the four ids can be NULL. For example, passing only loancaseid sends
		' NULL for the type, committee and member.
		If committeememberid.HasValue Then db.AddParameter(cmd, "@committeememberid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeememberid) else db.AddParameter(cmd, "@committeememberid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		Try
	
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd,transaction)
			End If
			' The RETURN code is copied back only when it is non-null, matching the handling in
			' every other procedure here.
			If IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE")) = False Then
				return_value = CType(db.GetParameterValue(cmd,"@RETURN_VALUE"), Nullable(Of Int32))
			End If
			return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Closes the connection only when no transaction was passed, because the transaction's
			' owner is responsible for its connection.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
End Function
#End Region

#Region " pr_P_LoanCaseMemberStatus "

''' <summary>
''' Standalone, default-connection form of pr_P_LoanCaseMemberStatus. Both return_value and [error]
''' come back to the caller by reference.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatus(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)	) As DataSet
	Return pr_P_LoanCaseMemberStatus(Nothing, return_value, loancaseid, committeeid, committeememberid, [error], debug, nothing)
End Function
''' <summary>
''' Standalone form against a named connection; Nothing or "" still selects the configured default.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatus(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as string	) As DataSet
	Return pr_P_LoanCaseMemberStatus(Nothing, return_value, loancaseid, committeeid, committeememberid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Transactional form with the default connection name.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatus(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)	) As DataSet
	Return pr_P_LoanCaseMemberStatus(transaction, return_value, loancaseid, committeeid, committeememberid, [error], debug, nothing)
End Function
Public Shared Function pr_P_LoanCaseMemberStatus(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If string.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(ConnectionStringName)
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_P_LoanCaseMemberStatus")
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue,"",Datarowversion.Current,return_value)
		If loancaseid.HasValue Then db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid) else db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If committeeid.HasValue Then db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid) else db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		' @CommitteeMemberId is sent as NULL when no member id is given, just like the two ids
		' before it.
		If committeememberid.HasValue Then db.AddParameter(cmd, "@CommitteeMemberId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeememberid) else db.AddParameter(cmd, "@CommitteeMemberId", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		' The error text travels in both directions. Passing a non-empty [error] sends that text
		' to the procedure, not just an empty buffer.
		db.AddParameter(cmd,"@error", DbType.AnsiString,ParameterDirection.InputOutput,"",Datarowversion.Current,[error])
		' Fixes the output buffer at 4000 characters so a returned message fits. This must come
		' after the AddParameter above because the parameter is found by name.
		cmd.Parameters("@error").Size = 4000
		If debug.HasValue Then db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) else db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		Try
	
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd,transaction)
			End If
			' Output values are only read after ExecuteDataSet returns. Reading them earlier would
			' give the values set before the call.
			If IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE")) = False Then
				return_value = CType(db.GetParameterValue(cmd,"@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' A NULL @error leaves [error] untouched. Callers checking for a new message should
			' clear the variable before the call.
			If IsDBNull(db.GetParameterValue(cmd,"@error")) = False Then
				[error] = CType(db.GetParameterValue(cmd,"@error"),String)
			End If
			return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Transaction-owned connections are left open for the caller to commit or roll back.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
End Function
#End Region

#Region " pr_P_LoanCaseMemberStatusView "

''' <summary>
''' Standalone, default-connection form of pr_P_LoanCaseMemberStatusView, filtered by case and
''' committee only.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatusView(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)	) As DataSet
	Return pr_P_LoanCaseMemberStatusView(Nothing, return_value, loancaseid, committeeid, [error], debug, nothing)
End Function
''' <summary>
''' Standalone form against a named connection.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatusView(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName as string	) As DataSet
	Return pr_P_LoanCaseMemberStatusView(Nothing, return_value, loancaseid, committeeid, [error], debug, connectionStringName)
End Function
''' <summary>
''' Transactional form with the default connection name.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatusView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)	) As DataSet
	Return pr_P_LoanCaseMemberStatusView(transaction, return_value, loancaseid, committeeid, [error], debug, nothing)
End Function
''' <summary>
''' Full overload for pr_P_LoanCaseMemberStatusView. It has the same flow as
''' pr_P_LoanCaseMemberStatus but no member id parameter.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberStatusView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If string.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(ConnectionStringName)
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_P_LoanCaseMemberStatusView")
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue,"",Datarowversion.Current,return_value)
		If loancaseid.HasValue Then db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid) else db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If committeeid.HasValue Then db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid) else db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		' InputOutput again: the incoming [error] is sent, and the procedure's value replaces it
		' afterwards when not NULL.
		db.AddParameter(cmd,"@error", DbType.AnsiString,ParameterDirection.InputOutput,"",Datarowversion.Current,[error])
		' Same 4000-character limit on the returned message.
		cmd.Parameters("@error").Size = 4000
		' Without a value, @debug is NULL rather than False.
		If debug.HasValue Then db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) else db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		Try
	
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd,transaction)
			End If
			' return_value keeps the caller's value when the RETURN slot comes back NULL.
			If IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE")) = False Then
				return_value = CType(db.GetParameterValue(cmd,"@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' [error] is updated only from a non-null @error, after execution completes.
			If IsDBNull(db.GetParameterValue(cmd,"@error")) = False Then
				[error] = CType(db.GetParameterValue(cmd,"@error"),String)
			End If
			return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Closes only a connection this method opened for a standalone call.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
End Function
#End Region

#Region " pr_P_LoanCaseMemberView "

''' <summary>
''' Standalone, default-connection form of pr_P_LoanCaseMemberView.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberView(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32)	) As DataSet
	Return pr_P_LoanCaseMemberView(Nothing, return_value, loancaseid, committeeid, committeememberid, nothing)
End Function
''' <summary>
''' Standalone form against a named connection.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberView(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByVal connectionStringName as string	) As DataSet
	Return pr_P_LoanCaseMemberView(Nothing, return_value, loancaseid, committeeid, committeememberid, connectionStringName)
End Function
''' <summary>
''' Transactional form with the default connection name.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32)	) As DataSet
	Return pr_P_LoanCaseMemberView(transaction, return_value, loancaseid, committeeid, committeememberid, nothing)
End Function
''' <summary>
''' Full overload for pr_P_LoanCaseMemberView. It returns result sets and the RETURN code only, with
''' optional case, committee and member ids each sent as NULL when unset.
''' </summary>
Public Shared Function pr_P_LoanCaseMemberView(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32), ByVal committeememberid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
		Dim db As Database
		If string.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(ConnectionStringName)
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_P_LoanCaseMemberView")
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue,"",Datarowversion.Current,return_value)
		If loancaseid.HasValue Then db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid) else db.AddParameter(cmd, "@Loancaseid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If committeeid.HasValue Then db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid) else db.AddParameter(cmd, "@Committeeid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		If committeememberid.HasValue Then db.AddParameter(cmd, "@committeememberid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeememberid) else db.AddParameter(cmd, "@committeememberid", DbType.Int32, ParameterDirection.Input, "",DataRowVersion.Current, DBNull.Value) 
		Try
	
			cmd.CommandTimeout = ConfigManager.CommandTimeOut 
			Dim ds As DataSet
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(cmd)
			Else
				ds = db.ExecuteDataSet(cmd,transaction)
			End If
			' The RETURN code is copied into return_value only when it is non-null.
			If IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE")) = False Then
				return_value = CType(db.GetParameterValue(cmd,"@RETURN_VALUE"), Nullable(Of Int32))
			End If
			return ds
		Catch ex As Exception
			Throw ex
		Finally
			' Leaves a caller's transaction connection open and closes only one opened for a
			' standalone call.
			If transaction Is Nothing Then
				If cmd.Connection IsNot Nothing
					If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
				End If
			End If
		End Try
End Function
#End Region

#Region " pr_P_LoanCaseStatusAppraisalView "

''' <summary>
''' Standalone, default-connection form of pr_P_LoanCaseStatusAppraisalView. It forwards Nothing for
''' both the transaction and the connection name along with the three optional ids.
''' </summary>
Public Shared Function pr_P_LoanCaseStatusAppraisalView(ByRef return_value As Nullable(Of Int32), ByVal appraisaltypeid As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByVal committeeid As Nullable(Of Int32)	) As DataSet
	Return pr_P_LoanCaseStatusAppraisalView(Nothing, return_value, appraisaltypeid, loancaseid, committeeid, nothing)
End Function

#End Region

End Class
