Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Configuration
Imports System.Collections.Generic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_s_getLoan - Public methods"
''' <summary>
''' This API returns the Loan Data.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoan(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' This method has no shorter overloads, so every caller supplies a transaction or Nothing and
	' a connection name or Nothing.
	Dim databaseInstance As Database = Nothing

	' A null or empty name selects the default name from ConfigManager. This lookup runs before
	' the Try, so an unknown name throws before any connection is opened, and there is nothing to
	' close.
	If String.IsNullOrEmpty(connectionStringName) Then
		databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	' The parameter names added below must match the procedure's declared names, because a stored
	' procedure command binds its parameters by name.
	Dim command As DbCommand = databaseInstance.GetStoredProcCommand("pr_s_getLoan")

	' A ReturnValue parameter ignores the value supplied here. The procedure's RETURN integer is
	' read back only after execution.
	databaseInstance.AddParameter(command, "@RETURN_VALUE", DbType.Int32, _
		ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


	' AnsiString maps to varchar, so characters outside the server code page can be lost in either
	' direction.
	databaseInstance.AddParameter(command, "@error", DbType.AnsiString, _
		ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

	' Output strings need an explicit size, or SqlClient rejects the command before it runs. 4000
	' is the longest message the caller can get back, and longer text from the procedure arrives
	' truncated to that length.
	command.Parameters("@error").Size = 4000

	' A debug flag with no value goes as DBNull.Value, because a plain Nothing would leave the
	' parameter with no value at all instead of SQL NULL.
	If debug.HasValue = True Then
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		' The timeout comes from ConfigManager on every call. Under ADO.NET, 0 would mean waiting
		' without limit.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim returnValue As DataSet
		' Without a transaction, Enterprise Library opens a connection for this call alone. With
		' one, the command runs on the transaction's own connection and sees its uncommitted
		' changes.
		If transaction Is Nothing Then
			' The DataSet holds one table per result set, in the order the procedure returns them.
			' Callers that index tables by position depend on that order.
			returnValue = databaseInstance.ExecuteDataSet(command)
		Else
			returnValue = databaseInstance.ExecuteDataSet(command, transaction)
		End If

		' Output and return values are filled in only after all result sets have been read, so
		' these reads must stay after ExecuteDataSet. A NULL here leaves the caller's return_value
		' as it was instead of setting it to Nothing.
		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@RETURN_VALUE")) Then
			' DirectCast works here because a boxed Int32 unboxes directly to Nullable(Of Int32).
			return_value = DirectCast(databaseInstance.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
		End If

		' When the procedure leaves @error NULL, [error] keeps the value the caller passed in, so
		' a message from an earlier call survives unless the caller resets it first.
		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@error")) Then
			[error] = CStr(databaseInstance.GetParameterValue(command, "@error"))
		End If

		' If execution throws, neither return_value nor [error] is assigned, so both still hold
		' the values the caller passed in.
		Return returnValue
	Catch ex As Exception
		Throw ex
	Finally
		' Only a connection this call used on its own is closed. With a transaction, the
		' connection belongs to the caller and has to stay open for later commands and for the
		' commit or rollback.
		If (transaction Is Nothing) Then
			If (Not command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region
#Region "pr_s_getLoanConfiguration - Public methods"
''' <summary>
''' This API returns the Loan configuration details. It performs configuration for allowance deduction based on allowance category type as 'Loan'.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanConfiguration(ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' This overload uses the default connection and no transaction. The typed Nothing values make
	' the call resolve to the five-argument overload.
	Return pr_s_getLoanConfiguration(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the Loan configuration details. It performs configuration for allowance deduction based on allowance category type as 'Loan'.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanConfiguration(ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' There is no transaction here. The given name picks the connection, and a null or empty name
	' falls back to the default.
	Return pr_s_getLoanConfiguration(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
End Function

''' <summary>
''' This API returns the Loan configuration details. It performs configuration for allowance deduction based on allowance category type as 'Loan'.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanConfiguration(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' The caller's transaction is joined on the default connection name, and the command then runs
	' on the transaction's own connection.
	Return pr_s_getLoanConfiguration(transaction, return_value, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the Loan configuration details. It performs configuration for allowance deduction based on allowance category type as 'Loan'.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanConfiguration(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	Dim databaseInstance As Database = Nothing

	If String.IsNullOrEmpty(connectionStringName) Then
		databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	' The procedure name must match the database object exactly, since the command calls it by
	' this name.
	Dim command As DbCommand = databaseInstance.GetStoredProcCommand("pr_s_getLoanConfiguration")

	databaseInstance.AddParameter(command, "@RETURN_VALUE", DbType.Int32, _
		ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


	databaseInstance.AddParameter(command, "@error", DbType.AnsiString, _
		ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

	' The size limits how much of the procedure's message comes back, not what the caller may send
	' in. Longer output is cut to 4000 characters.
	command.Parameters("@error").Size = 4000

	If debug.HasValue = True Then
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim returnValue As DataSet
		If transaction Is Nothing Then
			returnValue = databaseInstance.ExecuteDataSet(command)
		Else
			returnValue = databaseInstance.ExecuteDataSet(command, transaction)
		End If

		' These values exist only after the result sets are consumed, which ExecuteDataSet has
		' already done by this point.
		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = DirectCast(databaseInstance.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@error")) Then
			[error] = CStr(databaseInstance.GetParameterValue(command, "@error"))
		End If

		Return returnValue
	Catch ex As Exception
		Throw ex
	Finally
		' The same rule as elsewhere applies: the caller's transaction connection is left open,
		' and only a connection used by this call alone is closed.
		If (transaction Is Nothing) Then
			If (Not command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region
#Region "pr_s_getLoanDeductions - Public methods"
''' <summary>
''' This API returns the loan deduction details. This SP performs deduction on payroll.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDeductions(ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' This overload uses the default connection and no transaction. The id, including Nothing, is
	' passed through unchanged.
	Return pr_s_getLoanDeductions(DirectCast(Nothing, DbTransaction), return_value, p_allowancedeductionid, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the loan deduction details. This SP performs deduction on payroll.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDeductions(ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' This overload runs without a transaction on the named connection, or on the default one when
	' the name is null or empty.
	Return pr_s_getLoanDeductions(DirectCast(Nothing, DbTransaction), return_value, p_allowancedeductionid, [error], debug, connectionStringName)
End Function

''' <summary>
''' This API returns the loan deduction details. This SP performs deduction on payroll.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDeductions(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' The call runs inside the caller's transaction, and the connection name is left for the full
	' overload to resolve to the default.
	Return pr_s_getLoanDeductions(transaction, return_value, p_allowancedeductionid, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the loan deduction details. This SP performs deduction on payroll.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDeductions(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	Dim databaseInstance As Database = Nothing

	If String.IsNullOrEmpty(connectionStringName) Then
		databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim command As DbCommand = databaseInstance.GetStoredProcCommand("pr_s_getLoanDeductions")

	databaseInstance.AddParameter(command, "@RETURN_VALUE", DbType.Int32, _
		ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	' There is no range or presence check on the id. Zero, negative numbers and NULL all reach the
	' procedure as given.
	If p_allowancedeductionid.HasValue = True Then
		databaseInstance.AddParameter(command, "@p_allowanceDeductionId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, p_allowancedeductionid)
	Else
		databaseInstance.AddParameter(command, "@p_allowanceDeductionId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	databaseInstance.AddParameter(command, "@error", DbType.AnsiString, _
		ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

	command.Parameters("@error").Size = 4000

	If debug.HasValue = True Then
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim returnValue As DataSet
		If transaction Is Nothing Then
			returnValue = databaseInstance.ExecuteDataSet(command)
		Else
			' Inside a transaction, this call is subject to the transaction's locks and sees its
			' pending changes.
			returnValue = databaseInstance.ExecuteDataSet(command, transaction)
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = DirectCast(databaseInstance.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@error")) Then
			[error] = CStr(databaseInstance.GetParameterValue(command, "@error"))
		End If

		Return returnValue
	Catch ex As Exception
		Throw ex
	Finally
		' A transaction's connection is never closed here, because the caller still needs it to
		' finish the transaction.
		If (transaction Is Nothing) Then
			If (Not command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region
#Region "pr_s_getLoanDetails - Public methods"
''' <summary>
''' This API returns the loan deductions details. Params allowanceDeductionId int - Mandatory. Called from - Bank.Allowance component.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDetails(ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' This overload uses the default connection and no transaction. The id is forwarded as is,
	' even when it has no value.
	Return pr_s_getLoanDetails(DirectCast(Nothing, DbTransaction), return_value, p_allowancedeductionid, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the loan deductions details. Params allowanceDeductionId int - Mandatory. Called from - Bank.Allowance component.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDetails(ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' This overload runs without a transaction, on the named connection or the default when the
	' name is null or empty.
	Return pr_s_getLoanDetails(DirectCast(Nothing, DbTransaction), return_value, p_allowancedeductionid, [error], debug, connectionStringName)
End Function

''' <summary>
''' This API returns the loan deductions details. Params allowanceDeductionId int - Mandatory. Called from - Bank.Allowance component.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' The call runs inside the caller's transaction, and the default connection name is resolved
	' by the full overload.
	Return pr_s_getLoanDetails(transaction, return_value, p_allowancedeductionid, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the loan deductions details. Params allowanceDeductionId int - Mandatory. Called from - Bank.Allowance component.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	Dim databaseInstance As Database = Nothing

	If String.IsNullOrEmpty(connectionStringName) Then
		databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	' Parameters are added to the command object built here, which is not shared with any other
	' call.
	Dim command As DbCommand = databaseInstance.GetStoredProcCommand("pr_s_getLoanDetails")

	databaseInstance.AddParameter(command, "@RETURN_VALUE", DbType.Int32, _
		ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	' The id is documented as mandatory, but a missing value is passed as SQL NULL rather than
	' rejected here, so any check happens in the procedure.
	If p_allowancedeductionid.HasValue = True Then
		databaseInstance.AddParameter(command, "@p_allowanceDeductionId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, p_allowancedeductionid)
	Else
		databaseInstance.AddParameter(command, "@p_allowanceDeductionId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	databaseInstance.AddParameter(command, "@error", DbType.AnsiString, _
		ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

	command.Parameters("@error").Size = 4000

	If debug.HasValue = True Then
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim returnValue As DataSet
		' The details query runs in the caller's transaction when one is given, so it reflects
		' changes not yet committed there.
		If transaction Is Nothing Then
			returnValue = databaseInstance.ExecuteDataSet(command)
		Else
			returnValue = databaseInstance.ExecuteDataSet(command, transaction)
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = DirectCast(databaseInstance.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@error")) Then
			[error] = CStr(databaseInstance.GetParameterValue(command, "@error"))
		End If

		Return returnValue
	Catch ex As Exception
		Throw ex
	Finally
		If (transaction Is Nothing) Then
			If (Not command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region
#Region "pr_s_getLoanList - Public methods"
''' <summary>
''' This API returns the Loan List Data.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanList(ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' This overload uses the default connection and no transaction, and returns the list as the
	' procedure produces it.
	Return pr_s_getLoanList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the Loan List Data.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanList(ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' This overload runs without a transaction, on the named connection or the default when the
	' name is null or empty.
	Return pr_s_getLoanList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
End Function

''' <summary>
''' This API returns the Loan List Data.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' The list is read inside the caller's transaction, so rows it has added or changed are
	' included.
	Return pr_s_getLoanList(transaction, return_value, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the Loan List Data.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	Dim databaseInstance As Database = Nothing

	If String.IsNullOrEmpty(connectionStringName) Then
		databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim command As DbCommand = databaseInstance.GetStoredProcCommand("pr_s_getLoanList")

	databaseInstance.AddParameter(command, "@RETURN_VALUE", DbType.Int32, _
		ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


	databaseInstance.AddParameter(command, "@error", DbType.AnsiString, _
		ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

	command.Parameters("@error").Size = 4000

	If debug.HasValue = True Then
		' This procedure's flag is named @debug, not @Debug as in the other procedures, and the
		' name has to match this procedure's own declaration.
		databaseInstance.AddParameter(command, "@debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		databaseInstance.AddParameter(command, "@debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim returnValue As DataSet
		If transaction Is Nothing Then
			returnValue = databaseInstance.ExecuteDataSet(command)
		Else
			returnValue = databaseInstance.ExecuteDataSet(command, transaction)
		End If

		' Reading happens after the data set has been filled, since output values are not
		' available while results are still being read.
		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = DirectCast(databaseInstance.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@error")) Then
			[error] = CStr(databaseInstance.GetParameterValue(command, "@error"))
		End If

		Return returnValue
	Catch ex As Exception
		Throw ex
	Finally
		If (transaction Is Nothing) Then
			If (Not command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region
#Region "pr_s_getLoanMemoranda - Public methods"
''' <summary>
''' This API returns the loan memoranda for the loan id. Params p_employeeId int - $param , p_orgElementId int - $param , p_loanId int - $param
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanMemoranda(ByRef return_value As Nullable(Of Int32), _
			ByVal p_employeeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_loanid As Nullable(Of Int32), ByVal p_loanyear As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' This overload uses the default connection and no transaction. All four filters pass through
	' unchanged, including any without a value.
	Return pr_s_getLoanMemoranda(DirectCast(Nothing, DbTransaction), return_value, p_employeeid, p_orgelementid, p_loanid, p_loanyear, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the loan memoranda for the loan id. Params p_employeeId int - $param , p_orgElementId int - $param , p_loanId int - $param
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanMemoranda(ByRef return_value As Nullable(Of Int32), _
			ByVal p_employeeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_loanid As Nullable(Of Int32), ByVal p_loanyear As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' This overload runs without a transaction, on the named connection or the default when the
	' name is null or empty.
	Return pr_s_getLoanMemoranda(DirectCast(Nothing, DbTransaction), return_value, p_employeeid, p_orgelementid, p_loanid, p_loanyear, [error], debug, connectionStringName)
End Function

''' <summary>
''' This API returns the loan memoranda for the loan id. Params p_employeeId int - $param , p_orgElementId int - $param , p_loanId int - $param
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanMemoranda(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_employeeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_loanid As Nullable(Of Int32), ByVal p_loanyear As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' The call runs inside the caller's transaction, and the default connection name is resolved
	' by the full overload.
	Return pr_s_getLoanMemoranda(transaction, return_value, p_employeeid, p_orgelementid, p_loanid, p_loanyear, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the loan memoranda for the loan id. Params p_employeeId int - $param , p_orgElementId int - $param , p_loanId int - $param
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getLoanMemoranda(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_employeeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_loanid As Nullable(Of Int32), ByVal p_loanyear As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	Dim databaseInstance As Database = Nothing

	If String.IsNullOrEmpty(connectionStringName) Then
		databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
	End If

	Dim command As DbCommand = databaseInstance.GetStoredProcCommand("pr_s_getLoanMemoranda")

	databaseInstance.AddParameter(command, "@RETURN_VALUE", DbType.Int32, _
		ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

	' Each of the four filters is optional on this side. Any one without a value is sent as SQL
	' NULL, and how a NULL filter narrows the memoranda is decided by the procedure.
	If p_employeeid.HasValue = True Then
		databaseInstance.AddParameter(command, "@p_employeeId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
	Else
		databaseInstance.AddParameter(command, "@p_employeeId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	If p_orgelementid.HasValue = True Then
		databaseInstance.AddParameter(command, "@p_orgElementId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
	Else
		databaseInstance.AddParameter(command, "@p_orgElementId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	If p_loanid.HasValue = True Then
		databaseInstance.AddParameter(command, "@p_loanId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, p_loanid)
	Else
		databaseInstance.AddParameter(command, "@p_loanId", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	' The year is sent as a plain Int32 with no range check, so any value, including 0, reaches
	' the procedure unchanged.
	If p_loanyear.HasValue = True Then
		databaseInstance.AddParameter(command, "@p_loanYear", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, p_loanyear)
	Else
		databaseInstance.AddParameter(command, "@p_loanYear", DbType.Int32, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	databaseInstance.AddParameter(command, "@error", DbType.AnsiString, _
		ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

	command.Parameters("@error").Size = 4000

	If debug.HasValue = True Then
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		databaseInstance.AddParameter(command, "@Debug", DbType.Boolean, _
			ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If

	Try
		' The same configured timeout covers the whole memoranda query, however many filters are
		' NULL.
		command.CommandTimeout = ConfigManager.CommandTimeOut
		Dim returnValue As DataSet
		If transaction Is Nothing Then
			returnValue = databaseInstance.ExecuteDataSet(command)
		Else
			returnValue = databaseInstance.ExecuteDataSet(command, transaction)
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@RETURN_VALUE")) Then
			return_value = DirectCast(databaseInstance.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
		End If

		If Not IsDBNull(databaseInstance.GetParameterValue(command, "@error")) Then
			[error] = CStr(databaseInstance.GetParameterValue(command, "@error"))
		End If

		Return returnValue
	Catch ex As Exception
		Throw ex
	Finally
		If (transaction Is Nothing) Then
			If (Not command.Connection Is Nothing) Then
				If (command.Connection.State = ConnectionState.Open) Then
					command.Connection.Close()
				End If
			End If
		End If
	End Try
End Function

#End Region
#Region "pr_s_getNHFSummary - Public methods"
''' <summary>
''' This API returns the NHF summary.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getNHFSummary(ByRef return_value As Nullable(Of Int32), _
			ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' This overload uses the default connection and no transaction. The salary date, including
	' Nothing, is passed through unchanged.
	Return pr_s_getNHFSummary(DirectCast(Nothing, DbTransaction), return_value, p_salarydate, [error], debug, DirectCast(Nothing, String))
End Function

''' <summary>
''' This API returns the NHF summary.
''' </summary>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <param name="connectionStringName">Represents a Database connectionstring</param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getNHFSummary(ByRef return_value As Nullable(Of Int32), _
			ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
			
	' This overload runs without a transaction, and the salary date and connection name are
	' forwarded as given.
	Return pr_s_getNHFSummary(DirectCast(Nothing, DbTransaction), return_value, p_salarydate, [error], debug, connectionStringName)
End Function

''' <summary>
''' This API returns the NHF summary.
''' </summary>
''' <param name="transaction">Represents a  System.Data.Common.DbTransaction</param>
''' <param name="return_value">Reference Nullable Int32 return_value
''' <para></para><para></para>
''' </param>
''' <param name="error">Reference String error
''' <para></para><para></para>
''' </param>
''' <returns>System.Data.DataSet</returns>

Public Overloads Shared Function pr_s_getNHFSummary(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), _
			ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
			
	' The call runs inside the caller's transaction, and a Nothing connection name leaves the
	' choice of connection to the default.
	Return pr_s_getNHFSummary(transaction, return_value, p_salarydate, [error], debug, DirectCast(Nothing, String))
End Function
#End Region


End Class
