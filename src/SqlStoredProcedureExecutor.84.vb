' Exposes database stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. Each procedure has several overloads. The shorter ones fill in a Nothing
' transaction and/or a Nothing connection-string name and forward to the overload that takes both,
' which does the work. That overload picks a database, adds typed parameters with Nothing mapped
' to DBNull, runs the command, and copies the return code and any @error text back through ByRef
' arguments. All calls read the default connection name and the command timeout from
' ConfigManager. Output values are read only after execution, and the command's connection is
' closed afterwards unless it belongs to a caller-supplied transaction.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


	''' <summary>
	''' Runs pr_g_CarryForwardExtOpBal outside any transaction against the named connection string;
	''' return_value and [error] come back updated only when the procedure supplies non-null values
	''' for them.
	''' </summary>
	Public Shared Function pr_g_CarryForwardExtOpBal(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean) _
		, connectionStringName As String) As DataSet
		' Casting Nothing to DbTransaction gives the first argument the transaction type, so this
		' call binds to the full overload with a transaction first and a connection name last.
		Dim result As DataSet = pr_g_CarryForwardExtOpBal(CType(Nothing, Common.DbTransaction), return_value, p_orgelementid, p_financialyearid, p_enteredby, p_isnestedcalling, [error], debug, connectionStringName)
		Return result

	End Function


	''' <summary>
	''' Lets a caller run the procedure inside its own transaction while using the configured
	''' default connection string.
	''' </summary>
	Public Shared Function pr_g_CarryForwardExtOpBal(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		' Passing Nothing as the connection name makes the full overload fall back to
		' ConfigManager.ConnectionStringName.
		Dim result As DataSet = pr_g_CarryForwardExtOpBal(transaction, return_value, p_orgelementid, p_financialyearid, p_enteredby, p_isnestedcalling, [error], debug, Nothing)
		Return result

	End Function


	Public Shared Function pr_g_CarryForwardExtOpBal(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean) _
		, connectionStringName As String) As DataSet
		' The database is resolved on each call. For example, a Nothing connectionStringName uses
		' the configured default entry, while a name such as "X" uses the connection string
		' registered under "X".
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		' The parameter names added below must match the procedure's own parameter names, because
		' they are bound by name and not by position.
		Dim sc As DbCommand = db.GetStoredProcCommand("pr_g_CarryForwardExtOpBal")

		' The ReturnValue direction means the caller's incoming return_value is only a
		' placeholder. The procedure's integer return code is read back after execution.
		db.AddParameter(sc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each nullable input is sent as DBNull.Value when it has no value, so the procedure
		' receives SQL NULL. Otherwise the wrapped integer is sent as Int32.
		If p_orgelementid Is Nothing Then
		  db.AddParameter(sc, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		End If

		If p_financialyearid Is Nothing Then
		  db.AddParameter(sc, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		End If

		If p_enteredby Is Nothing Then
		  db.AddParameter(sc, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
		End If

		If p_isnestedcalling Is Nothing Then
		  db.AddParameter(sc, "@p_isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isnestedcalling)
		End If

		' @error is InputOutput, so the caller's current text is sent in and whatever the
		' procedure leaves in it is sent back.
		db.AddParameter(sc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The size reserves room for up to 4000 characters of returned error text. Anything longer
		' cannot come back through this parameter.
		sc.Parameters("@error").Size = 4000

		' A null debug flag is sent as SQL NULL, which leaves the procedure to use whatever it
		' does when no flag is given.
		If debug Is Nothing Then
		  db.AddParameter(sc, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If


		Try
			' The timeout comes from configuration and is the same for every procedure in this
			' class. Long carry-forward runs that exceed it fail with an exception raised from the
			' execute call.
			sc.CommandTimeout = ConfigManager.CommandTimeOut
			Dim executeResult As DataSet
			' Without a transaction, the library opens its own connection. With one, the command
			' runs on the transaction's connection, so its work commits or rolls back with the
			' caller's other statements.
			If transaction Is Nothing Then
				executeResult = db.ExecuteDataSet(sc)
			Else
				executeResult = db.ExecuteDataSet(sc, transaction)
			End If
			' Return and output values are available only after ExecuteDataSet has finished. For
			' example, a procedure that returns 1 sets return_value to 1. If the value comes back
			' as DBNull, return_value keeps whatever the caller passed in.
			If Not IsDBNull(db.GetParameterValue(sc, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sc, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' As with the return code, a DBNull @error leaves the caller's [error] string
			' unchanged rather than clearing it.
			If Not IsDBNull(db.GetParameterValue(sc, "@error")) Then
				[error] = CType(db.GetParameterValue(sc, "@error"), String)
			End If


			' The DataSet holds one table per result set the procedure produced. It can have no
			' tables if the procedure selects nothing.
			Return executeResult
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method did not receive a transaction. A
			' caller's transaction connection must stay open so the caller can go on using it and
			' later commit or roll back.
			If transaction Is Nothing Then
				If sc.Connection IsNot Nothing AndAlso sc.Connection.State = ConnectionState.Open Then
					sc.Connection.Close()
				End If
			End If
		End Try



	End Function


	''' <summary>
	''' Shortest form for pr_g_CarryForwardGLOpBal: no transaction and the default connection
	''' string. It forwards all eight arguments plus two Nothing values to the full overload.
	''' </summary>
	Public Shared Function pr_g_CarryForwardGLOpBal(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_transfercashheadonly As Nullable(Of Boolean), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_g_CarryForwardGLOpBal(CType(Nothing, Common.DbTransaction), return_value, p_orgelementid, p_financialyearid, p_transfercashheadonly, p_enteredby, p_isnestedcalling, [error], debug, Nothing)
		Return result

	End Function


	''' <summary>
	''' Same as the shortest form but against the named connection string. An empty name still falls
	''' back to the configured default in the full overload.
	''' </summary>
	Public Shared Function pr_g_CarryForwardGLOpBal(ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_transfercashheadonly As Nullable(Of Boolean), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean) _
		, connectionStringName As String) As DataSet
		Dim result As DataSet = pr_g_CarryForwardGLOpBal(CType(Nothing, Common.DbTransaction), return_value, p_orgelementid, p_financialyearid, p_transfercashheadonly, p_enteredby, p_isnestedcalling, [error], debug, connectionStringName)
		Return result

	End Function


	''' <summary>
	''' Runs inside the caller's transaction using the default connection string. Because no
	''' connection is opened here, the full overload leaves the transaction's connection open.
	''' </summary>
	Public Shared Function pr_g_CarryForwardGLOpBal(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_transfercashheadonly As Nullable(Of Boolean), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_g_CarryForwardGLOpBal(transaction, return_value, p_orgelementid, p_financialyearid, p_transfercashheadonly, p_enteredby, p_isnestedcalling, [error], debug, Nothing)
		Return result

	End Function


	''' <summary>
	''' Follows the same build, execute and read-back sequence as the external opening-balance
	''' procedure, with one extra Boolean input placed between the financial year and the entered-by
	''' user.
	''' </summary>
	Public Shared Function pr_g_CarryForwardGLOpBal(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer) _
		, p_financialyearid As Nullable(Of Integer), p_transfercashheadonly As Nullable(Of Boolean), p_enteredby As Nullable(Of Integer), p_isnestedcalling As Nullable(Of Boolean), ByRef [error] As String, debug As Nullable(Of Boolean) _
		, connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		Dim sc As DbCommand = db.GetStoredProcCommand("pr_g_CarryForwardGLOpBal")

		db.AddParameter(sc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_orgelementid Is Nothing Then
		  db.AddParameter(sc, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		End If

		If p_financialyearid Is Nothing Then
		  db.AddParameter(sc, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		End If

		' p_transfercashheadonly is sent as a Boolean. Nothing becomes SQL NULL rather than False,
		' so an unset flag can be told apart from an explicit False.
		If p_transfercashheadonly Is Nothing Then
		  db.AddParameter(sc, "@p_transferCashHeadOnly", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_transferCashHeadOnly", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_transfercashheadonly)
		End If

		If p_enteredby Is Nothing Then
		  db.AddParameter(sc, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
		End If

		If p_isnestedcalling Is Nothing Then
		  db.AddParameter(sc, "@p_isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isnestedcalling)
		End If

		db.AddParameter(sc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		sc.Parameters("@error").Size = 4000

		If debug Is Nothing Then
		  db.AddParameter(sc, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If


		Try
			' The timeout is assigned inside the Try so a failure here still runs the Finally
			' block that closes any connection the command holds.
			sc.CommandTimeout = ConfigManager.CommandTimeOut
			Dim executeResult As DataSet
			If transaction Is Nothing Then
				executeResult = db.ExecuteDataSet(sc)
			Else
				executeResult = db.ExecuteDataSet(sc, transaction)
			End If
			' Reading @RETURN_VALUE twice (once for the DBNull test and once for the value) is
			' harmless, because the value is fixed once execution has completed.
			If Not IsDBNull(db.GetParameterValue(sc, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sc, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(db.GetParameterValue(sc, "@error")) Then
				[error] = CType(db.GetParameterValue(sc, "@error"), String)
			End If


			Return executeResult
		Catch ex As Exception
			Throw ex
		Finally
			' The same ownership rule applies here: a connection tied to the caller's transaction
			' is left for the caller to manage.
			If transaction Is Nothing Then
				If sc.Connection IsNot Nothing AndAlso sc.Connection.State = ConnectionState.Open Then
					sc.Connection.Close()
				End If
			End If
		End Try



	End Function


	''' <summary>
	''' Shortest form of pr_g_CheckPLRFromToDate: no transaction and the default connection. Both
	''' dates are optional and are passed through as given.
	''' </summary>
	Public Shared Function pr_g_CheckPLRFromToDate(ByRef return_value As Nullable(Of Integer), fromdate As Nullable(Of DateTime), todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_g_CheckPLRFromToDate(CType(Nothing, Common.DbTransaction), return_value, fromdate, todate, [error], debug, Nothing)
		Return result

	End Function


	''' <summary>
	''' Named-connection form without a transaction. It forwards to the full overload with a typed
	''' Nothing transaction.
	''' </summary>
	Public Shared Function pr_g_CheckPLRFromToDate(ByRef return_value As Nullable(Of Integer), fromdate As Nullable(Of DateTime), todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_g_CheckPLRFromToDate(CType(Nothing, Common.DbTransaction), return_value, fromdate, todate, [error], debug, connectionStringName)
		Return result

	End Function


	''' <summary>
	''' Transaction form using the default connection string.
	''' </summary>
	Public Shared Function pr_g_CheckPLRFromToDate(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), fromdate As Nullable(Of DateTime), todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_g_CheckPLRFromToDate(transaction, return_value, fromdate, todate, [error], debug, Nothing)
		Return result

	End Function


	Public Shared Function pr_g_CheckPLRFromToDate(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), fromdate As Nullable(Of DateTime), todate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		Dim sc As DbCommand = db.GetStoredProcCommand("pr_g_CheckPLRFromToDate")

		db.AddParameter(sc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' Each date bound is independent. For example, a from-date with no to-date sends the
		' from-date as DateTime and @ToDate as SQL NULL.
		If fromdate Is Nothing Then
		  db.AddParameter(sc, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
		End If

		If todate Is Nothing Then
		  db.AddParameter(sc, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
		End If

		db.AddParameter(sc, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		sc.Parameters("@error").Size = 4000

		If debug Is Nothing Then
		  ' This procedure's debug parameter is bound as @Debug, unlike the lowercase @debug used
		  ' by the carry-forward procedures.
		  db.AddParameter(sc, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If


		Try
			' The timeout is set before either execute path, so calls with and without a
			' transaction are limited the same way.
			sc.CommandTimeout = ConfigManager.CommandTimeOut
			Dim executeResult As DataSet
			If transaction Is Nothing Then
				executeResult = db.ExecuteDataSet(sc)
			Else
				executeResult = db.ExecuteDataSet(sc, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(sc, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sc, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(db.GetParameterValue(sc, "@error")) Then
				[error] = CType(db.GetParameterValue(sc, "@error"), String)
			End If


			Return executeResult
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If sc.Connection IsNot Nothing AndAlso sc.Connection.State = ConnectionState.Open Then
					sc.Connection.Close()
				End If
			End If
		End Try



	End Function


	Public Shared Function pr_g_DisconnectUser(ByRef return_value As Nullable(Of Integer), p_userid As Nullable(Of Integer)) As DataSet
		Dim result As DataSet = pr_g_DisconnectUser(CType(Nothing, Common.DbTransaction), return_value, p_userid, Nothing)
		Return result

	End Function


	''' <summary>
	''' Named-connection form without a transaction.
	''' </summary>
	Public Shared Function pr_g_DisconnectUser(ByRef return_value As Nullable(Of Integer), p_userid As Nullable(Of Integer), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_g_DisconnectUser(CType(Nothing, Common.DbTransaction), return_value, p_userid, connectionStringName)
		Return result

	End Function


	''' <summary>
	''' Transaction form using the default connection string, so the disconnect can be part of a
	''' larger unit of work.
	''' </summary>
	Public Shared Function pr_g_DisconnectUser(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_userid As Nullable(Of Integer)) As DataSet
		Dim result As DataSet = pr_g_DisconnectUser(transaction, return_value, p_userid, Nothing)
		Return result

	End Function


	Public Shared Function pr_g_DisconnectUser(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_userid As Nullable(Of Integer), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		Dim sc As DbCommand = db.GetStoredProcCommand("pr_g_DisconnectUser")

		db.AddParameter(sc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_userid Is Nothing Then
		  db.AddParameter(sc, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		End If


		Try
			sc.CommandTimeout = ConfigManager.CommandTimeOut
			Dim executeResult As DataSet
			If transaction Is Nothing Then
				executeResult = db.ExecuteDataSet(sc)
			Else
				executeResult = db.ExecuteDataSet(sc, transaction)
			End If
			' The integer return code is the only status that comes back. A DBNull return code
			' leaves the caller's return_value as it was.
			If Not IsDBNull(db.GetParameterValue(sc, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sc, "@RETURN_VALUE"), Nullable(Of Integer))
			End If


			Return executeResult
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				' The connection is closed here only when no transaction was given and it is still
				' open after execution.
				If sc.Connection IsNot Nothing AndAlso sc.Connection.State = ConnectionState.Open Then
					sc.Connection.Close()
				End If
			End If
		End Try



	End Function


	''' <summary>
	''' Shortest form of pr_g_DisconnectUsersInHoExceptloggedUser. Unlike the other procedures, its
	''' debug argument is a nullable Integer rather than a Boolean.
	''' </summary>
	Public Shared Function pr_g_DisconnectUsersInHoExceptloggedUser(ByRef return_value As Nullable(Of Integer), p_blockedby As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), [debug] As Nullable(Of Integer)) As DataSet
		Dim result As DataSet = pr_g_DisconnectUsersInHoExceptloggedUser(CType(Nothing, Common.DbTransaction), return_value, p_blockedby, p_orgelementid, [debug], Nothing)
		Return result

	End Function


	''' <summary>
	''' Named-connection form without a transaction.
	''' </summary>
	Public Shared Function pr_g_DisconnectUsersInHoExceptloggedUser(ByRef return_value As Nullable(Of Integer), p_blockedby As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), [debug] As Nullable(Of Integer), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_g_DisconnectUsersInHoExceptloggedUser(CType(Nothing, Common.DbTransaction), return_value, p_blockedby, p_orgelementid, [debug], connectionStringName)
		Return result

	End Function


	''' <summary>
	''' Transaction form using the default connection string.
	''' </summary>
	Public Shared Function pr_g_DisconnectUsersInHoExceptloggedUser(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_blockedby As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), [debug] As Nullable(Of Integer)) As DataSet
		Dim result As DataSet = pr_g_DisconnectUsersInHoExceptloggedUser(transaction, return_value, p_blockedby, p_orgelementid, [debug], Nothing)
		Return result

	End Function


	Public Shared Function pr_g_DisconnectUsersInHoExceptloggedUser(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_blockedby As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), [debug] As Nullable(Of Integer), connectionStringName As String) As DataSet
		Dim db As Database = If(String.IsNullOrEmpty(connectionStringName), DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName), DatabaseFactory.CreateDatabase(connectionStringName))
		Dim sc As DbCommand = db.GetStoredProcCommand("pr_g_DisconnectUsersInHoExceptloggedUser")

		db.AddParameter(sc, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If p_blockedby Is Nothing Then
		  db.AddParameter(sc, "@p_blockedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@p_blockedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_blockedby)
		End If

		If p_orgelementid Is Nothing Then
		  db.AddParameter(sc, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			' This procedure's org element parameter is bound as @p_OrgElementId, with a capital
			' O, unlike @p_orgElementId in the carry-forward procedures.
			db.AddParameter(sc, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		End If

		' Debug is bound as Int32 here, so a caller can pass any integer. Nothing becomes SQL
		' NULL.
		If [debug] Is Nothing Then
		  db.AddParameter(sc, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		Else
			db.AddParameter(sc, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
		End If


		Try
			sc.CommandTimeout = ConfigManager.CommandTimeOut
			Dim executeResult As DataSet
			If transaction Is Nothing Then
				executeResult = db.ExecuteDataSet(sc)
			Else
				executeResult = db.ExecuteDataSet(sc, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(sc, "@RETURN_VALUE")) Then
				' Only the return code is copied back, and only when it is not DBNull.
				return_value = CType(db.GetParameterValue(sc, "@RETURN_VALUE"), Nullable(Of Integer))
			End If


			Return executeResult
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If sc.Connection IsNot Nothing AndAlso sc.Connection.State = ConnectionState.Open Then
					sc.Connection.Close()
				End If
			End If
		End Try



	End Function


	''' <summary>
	''' Shortest form of pr_g_GetAcHeadByParentId. It forwards the parent head id and debug flag,
	''' with no transaction and no connection name, to the overload that takes both.
	''' </summary>
	Public Shared Function pr_g_GetAcHeadByParentId(ByRef return_value As Nullable(Of Integer), p_parentaccountheadid As Nullable(Of Integer), debug As Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_g_GetAcHeadByParentId(CType(Nothing, Common.DbTransaction), return_value, p_parentaccountheadid, debug, Nothing)
		Return result

	End Function


	''' <summary>
	''' Named-connection form without a transaction. Like the others, it forwards with a typed
	''' Nothing so the transaction-first overload is chosen.
	''' </summary>
	Public Shared Function pr_g_GetAcHeadByParentId(ByRef return_value As Nullable(Of Integer), p_parentaccountheadid As Nullable(Of Integer), debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_g_GetAcHeadByParentId(CType(Nothing, Common.DbTransaction), return_value, p_parentaccountheadid, debug, connectionStringName)
		Return result

	End Function


	''' <summary>
	''' Transaction form. The Nothing connection name makes the target overload use the configured
	''' default connection string.
	''' </summary>
	Public Shared Function pr_g_GetAcHeadByParentId(transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_parentaccountheadid As Nullable(Of Integer), debug As Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_g_GetAcHeadByParentId(transaction, return_value, p_parentaccountheadid, debug, Nothing)
		Return result

	End Function


End Class
