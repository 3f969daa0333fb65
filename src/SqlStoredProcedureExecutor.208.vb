' Wraps a set of stored procedures as shared functions; each returns the procedure's result sets
' as a DataSet and hands back the integer return code through a ByRef argument, plus error text
' for the procedures that have an @error parameter. Each procedure has a family of overloads, and
' the shorter ones only supply Nothing for the transaction or the connection string name before
' forwarding to the longest overload, which does the work. That overload chooses a Database from
' the given connection name, or from ConfigManager.ConnectionStringName when the name is Nothing
' or empty. It then builds a stored-procedure command, adds parameters with missing values sent as
' DBNull, executes with or without the caller's transaction, and copies output values back. A
' connection used by a call without a transaction is closed in a Finally block, while a connection
' belonging to a transaction is left for the caller to manage.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	#Region "Get Function Methods"

	#Region "pr_st_Statement5 Method "

	''' <summary>
	''' Runs outside any transaction on the named connection by forwarding Nothing as the
	''' transaction, so the full overload works on a connection of its own and closes it afterwards.
	''' </summary>
	Public Shared Function pr_st_Statement5(ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_st_Statement5(Nothing, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Joins the caller's transaction and passes Nothing as the connection name, so the Database
	''' object is built from ConfigManager.ConnectionStringName while the command runs on the
	''' transaction's connection.
	''' </summary>
	Public Shared Function pr_st_Statement5(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement5(transaction, return_value, p_reportid, p_dateupto, p_orgelementid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Builds and runs the pr_st_Statement5 call. Each argument becomes a named parameter, and the
	''' filled DataSet is returned. return_value and [error] are overwritten only when the database
	''' hands back something other than DBNull; otherwise they keep the values the caller passed in.
	''' </summary>
	Public Shared Function pr_st_Statement5(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_reportid As Nullable(Of Int32), ByVal p_dateupto As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		' create the database object       
		Dim db As Database
		' An empty string counts the same as Nothing, so passing "" also selects the configured
		' default connection name instead of looking up a connection with an empty name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' create the command object
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_st_Statement5")


		' add the parameters to the stored procedure
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL
		' rather than having the parameter left out; each optional input below follows the same
		' pattern. Example: p_reportid = Nothing gives @p_ReportId = NULL, while p_reportid = 12
		' gives 12.
		If p_reportid.HasValue Then
			db.AddParameter(cmd, "@p_ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reportid)
		Else

			db.AddParameter(cmd, "@p_ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		If p_dateupto.HasValue Then
			db.AddParameter(cmd, "@p_DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupto)
		Else

			db.AddParameter(cmd, "@p_DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else

			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		' @error is InputOutput, so the caller's current text travels to the procedure and
		' whatever the procedure sets comes back. Unlike the optional inputs it is added without a
		' Nothing check, so the caller's value is passed exactly as given.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An output string needs a buffer length. 4000 caps the returned text at 4000 characters,
		' so a longer message would come back cut short. The lookup by "@error" must match the
		' name used in AddParameter exactly.
		cmd.Parameters("@error").Size = 4000

		' When debug has no value the procedure receives NULL, not False, and applies its own
		' handling of NULL.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else

			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If


		' The Finally block below runs whether execution succeeds or throws, so the connection
		' cleanup happens before any failure reaches the caller.
		Try
			' The timeout is read from configuration on each call, and each procedure here does
			' the same, so one setting governs them all.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute the command

			Dim result As DataSet
			' Without a transaction the library supplies its own connection. With one, the command
			' runs on the transaction's connection, so its work commits or rolls back together
			' with the caller's other statements.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' retrieve the results of the operation
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				' Output values are read only after ExecuteDataSet has finished. The Object is
				' converted implicitly into the Nullable, so a procedure that ends in RETURN 3
				' leaves return_value = 3.
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' When @error comes back NULL, the caller's [error] variable keeps whatever it held
			' before the call.
			If ((((db.GetParameterValue(cmd, "@error")))) IsNot System.DBNull.Value) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If


			' return output param collection
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Closing applies only to calls without a transaction, because a transaction's
			' connection belongs to the caller and must stay open until it commits or rolls back.
			' The null and open-state checks skip a connection that was never assigned or is
			' already closed.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	#End Region

	#Region "pr_st_Statement5SecG Method "

	''' <summary>
	''' Shortest form: no transaction, and the default connection name taken from ConfigManager.
	''' </summary>
	Public Shared Function pr_st_Statement5SecG(ByRef return_value As Nullable(Of Int32), ByVal mainreportid As Nullable(Of Int32), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement5SecG(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, Nothing)
	End Function

	Public Shared Function pr_st_Statement5SecG(ByRef return_value As Nullable(Of Int32), ByVal mainreportid As Nullable(Of Int32), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_st_Statement5SecG(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction and forwards Nothing as the connection name, so the
	''' configured default is used.
	''' </summary>
	Public Shared Function pr_st_Statement5SecG(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal mainreportid As Nullable(Of Int32), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_st_Statement5SecG(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, [error], debug, Nothing)
	End Function

	Public Shared Function pr_st_Statement5SecG(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal mainreportid As Nullable(Of Int32), ByVal dateupto As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Int32), ByVal p_showrecord As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		' create the database object       
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' create the command object
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_st_Statement5SecG")


		' add the parameters to the stored procedure
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		' Example: mainreportid = 5 with dateupto = Nothing sends @MainReportId = 5 and @DateUpto
		' = NULL.
		If mainreportid.HasValue Then
			db.AddParameter(cmd, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, mainreportid)
		Else

			db.AddParameter(cmd, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		If dateupto.HasValue Then
			db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
		Else

			db.AddParameter(cmd, "@DateUpto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		If orgelementid.HasValue Then
			db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else

			db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		' p_showrecord with no value goes as NULL, not False, so a caller who wants False must
		' pass it explicitly.
		If p_showrecord.HasValue Then
			db.AddParameter(cmd, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
		Else

			db.AddParameter(cmd, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Same 4000-character buffer as the other @error parameters, so text the procedure writes
		' beyond that length is lost.
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else

			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If


		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute the command

			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' retrieve the results of the operation
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			If ((((db.GetParameterValue(cmd, "@error")))) IsNot System.DBNull.Value) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If


			' return output param collection
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Leaves a transaction's connection open for the caller, as in the other procedures.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	#End Region

	#Region "pr_sys_GetCurrencyFactor Method "

	''' <summary>
	''' This procedure takes no inputs: only the return code travels through ByRef, and any rows it
	''' selects come back in the DataSet.
	''' </summary>
	Public Shared Function pr_sys_GetCurrencyFactor(ByRef return_value As Nullable(Of Int32)) As DataSet
		Return pr_sys_GetCurrencyFactor(Nothing, return_value, Nothing)
	End Function

	Public Shared Function pr_sys_GetCurrencyFactor(ByRef return_value As Nullable(Of Int32), connectionStringName As String) As DataSet
		Return pr_sys_GetCurrencyFactor(Nothing, return_value, connectionStringName)
	End Function

	Public Shared Function pr_sys_GetCurrencyFactor(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32)) As DataSet
		Return pr_sys_GetCurrencyFactor(transaction, return_value, Nothing)
	End Function

	Public Shared Function pr_sys_GetCurrencyFactor(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), connectionStringName As String) As DataSet

		' create the database object       
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' create the command object
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sys_GetCurrencyFactor")


		' add the parameters to the stored procedure
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute the command

			Dim result As DataSet
			' The transaction choice is the only branch in this method; everything else is fixed.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' retrieve the results of the operation
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' return output param collection
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	#End Region

	#Region "pr_sys_LogCurrFactor Method "

	''' <summary>
	''' Shortest form for this procedure: default connection and no transaction.
	''' </summary>
	Public Shared Function pr_sys_LogCurrFactor(ByRef return_value As Nullable(Of Int32), ByVal p_currencycode As String, ByVal p_depositfactor As Nullable(Of Decimal), ByVal p_withdrawlfactor As Nullable(Of Decimal), ByVal p_dateupdated As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sys_LogCurrFactor(Nothing, return_value, p_currencycode, p_depositfactor, p_withdrawlfactor, p_dateupdated, [error], debug, Nothing)
	End Function

	Public Shared Function pr_sys_LogCurrFactor(ByRef return_value As Nullable(Of Int32), ByVal p_currencycode As String, ByVal p_depositfactor As Nullable(Of Decimal), ByVal p_withdrawlfactor As Nullable(Of Decimal), ByVal p_dateupdated As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_sys_LogCurrFactor(Nothing, return_value, p_currencycode, p_depositfactor, p_withdrawlfactor, p_dateupdated, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_sys_LogCurrFactor(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_currencycode As String, ByVal p_depositfactor As Nullable(Of Decimal), ByVal p_withdrawlfactor As Nullable(Of Decimal), ByVal p_dateupdated As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sys_LogCurrFactor(transaction, return_value, p_currencycode, p_depositfactor, p_withdrawlfactor, p_dateupdated, [error], debug, Nothing)
	End Function

	Public Shared Function pr_sys_LogCurrFactor(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_currencycode As String, ByVal p_depositfactor As Nullable(Of Decimal), ByVal p_withdrawlfactor As Nullable(Of Decimal), ByVal p_dateupdated As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

		' create the database object       
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' create the command object
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sys_LogCurrFactor")


		' add the parameters to the stored procedure
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		' String inputs are tested against Nothing, not emptiness. An empty code "" is sent as an
		' empty string, while Nothing becomes NULL.
		If p_currencycode IsNot Nothing Then
			db.AddParameter(cmd, "@p_CurrencyCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_currencycode)
		Else

			db.AddParameter(cmd, "@p_CurrencyCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		' Size is set after the If, so both branches, including the DBNull one, get the
		' 50-character length. A longer code is cut to 50 characters before it reaches the
		' procedure.
		cmd.Parameters("@p_CurrencyCode").Size = 50
		If p_depositfactor.HasValue Then
			db.AddParameter(cmd, "@p_depositFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_depositfactor)
		Else

			db.AddParameter(cmd, "@p_depositFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		' Scale is reached through IDbDataParameter on the parameter just added in either branch.
		' It sends the deposit factor with ten digits after the decimal point, so a value such as
		' 0.123456789012 carries only ten decimal places.
		CType(cmd.Parameters("@p_depositFactor"), IDbDataParameter).Scale = 10
		If p_withdrawlfactor.HasValue Then
			db.AddParameter(cmd, "@p_withdrawlFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_withdrawlfactor)
		Else

			db.AddParameter(cmd, "@p_withdrawlFactor", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		' The same scale is applied to p_withdrawlfactor, so both factors reach the procedure with
		' the same number of decimal places.
		CType(cmd.Parameters("@p_withdrawlFactor"), IDbDataParameter).Scale = 10
		' p_dateupdated with no value is sent as NULL; the procedure decides what a missing date
		' means.
		If p_dateupdated.HasValue Then
			db.AddParameter(cmd, "@p_DateUpdated", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateupdated)
		Else

			db.AddParameter(cmd, "@p_DateUpdated", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		' As in the pr_st procedures, @error is sent in and read back, and is sized to 4000 on the
		' next line.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else

			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If


		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute the command

			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' retrieve the results of the operation
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			If ((((db.GetParameterValue(cmd, "@error")))) IsNot System.DBNull.Value) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If


			' return output param collection
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	#End Region

	#Region "pr_sys_execSp_recompile Method "

	''' <summary>
	''' Apart from the return code this call takes no arguments; the four overloads differ only in
	''' their transaction and connection name.
	''' </summary>
	Public Shared Function pr_sys_execSp_recompile(ByRef return_value As Nullable(Of Int32)) As DataSet
		Return pr_sys_execSp_recompile(Nothing, return_value, Nothing)
	End Function

	Public Shared Function pr_sys_execSp_recompile(ByRef return_value As Nullable(Of Int32), connectionStringName As String) As DataSet
		Return pr_sys_execSp_recompile(Nothing, return_value, connectionStringName)
	End Function

	Public Shared Function pr_sys_execSp_recompile(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32)) As DataSet
		Return pr_sys_execSp_recompile(transaction, return_value, Nothing)
	End Function

	Public Shared Function pr_sys_execSp_recompile(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), connectionStringName As String) As DataSet

		' create the database object       
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' create the command object
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sys_execSp_recompile")


		' add the parameters to the stored procedure
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute the command

			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' retrieve the results of the operation
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' return output param collection
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this call supplied it, meaning no transaction was
			' given.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	#End Region

	#Region "pr_sys_getMessage Method "

	''' <summary>
	''' Looks up by three optional inputs and gets no error text back; the overloads forward Nothing
	''' for the transaction and the connection name.
	''' </summary>
	Public Shared Function pr_sys_getMessage(ByRef return_value As Nullable(Of Int32), ByVal p_messagename As String, ByVal p_messagenumber As Nullable(Of Int32), ByVal p_classname As String) As DataSet
		Return pr_sys_getMessage(Nothing, return_value, p_messagename, p_messagenumber, p_classname, Nothing)
	End Function

	Public Shared Function pr_sys_getMessage(ByRef return_value As Nullable(Of Int32), ByVal p_messagename As String, ByVal p_messagenumber As Nullable(Of Int32), ByVal p_classname As String, connectionStringName As String) As DataSet
		Return pr_sys_getMessage(Nothing, return_value, p_messagename, p_messagenumber, p_classname, connectionStringName)
	End Function

	Public Shared Function pr_sys_getMessage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_messagename As String, ByVal p_messagenumber As Nullable(Of Int32), ByVal p_classname As String) As DataSet
		Return pr_sys_getMessage(transaction, return_value, p_messagename, p_messagenumber, p_classname, Nothing)
	End Function

	''' <summary>
	''' Sends two strings and an integer. Only the return code comes back through ByRef, and the
	''' procedure's rows come back in the DataSet.
	''' </summary>
	Public Shared Function pr_sys_getMessage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_messagename As String, ByVal p_messagenumber As Nullable(Of Int32), ByVal p_classname As String, connectionStringName As String) As DataSet

		' create the database object       
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' create the command object
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sys_getMessage")


		' add the parameters to the stored procedure
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


		' Nothing becomes NULL, while an empty name is sent as "". The size set just after this If
		' applies in both cases.
		If p_messagename IsNot Nothing Then
			db.AddParameter(cmd, "@p_messageName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_messagename)
		Else

			db.AddParameter(cmd, "@p_messageName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		' A message name longer than 100 characters reaches the procedure cut to 100.
		cmd.Parameters("@p_messageName").Size = 100
		If p_messagenumber.HasValue Then
			db.AddParameter(cmd, "@p_messageNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_messagenumber)
		Else

			db.AddParameter(cmd, "@p_messageNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		' The class name follows the same Nothing-to-NULL rule and the same 100-character limit as
		' the message name.
		If p_classname IsNot Nothing Then
			db.AddParameter(cmd, "@p_className", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_classname)
		Else

			db.AddParameter(cmd, "@p_className", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If
		cmd.Parameters("@p_className").Size = 100

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' execute the command

			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' retrieve the results of the operation
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				' return_value changes only when the procedure's return code is not DBNull.
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' return output param collection
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	#End Region

	#Region "pr_sys_scripts_log Method "

	''' <summary>
	''' Runs pr_sys_scripts_log for a script file name and its re-execute flag. Only the return
	''' code and the result sets come back, with no error text.
	''' </summary>
	Public Shared Function pr_sys_scripts_log(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal scriptfilename As String, ByVal isreexecute As Nullable(Of Boolean), connectionStringName As String) As DataSet

		Dim db As Database
		' Uses the same connection choice as the other procedures: Nothing or "" falls back to the
		' configured default name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sys_scripts_log")

		' The incoming return_value is only a starting value, because a ReturnValue parameter is
		' filled by the procedure's RETURN.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' No Size is set for @scriptfilename, unlike the other string inputs, so its length is
		' taken from the value itself; a Nothing name is sent as NULL.
		If scriptfilename IsNot Nothing Then
			db.AddParameter(cmd, "@scriptfilename", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, scriptfilename)
		Else
			db.AddParameter(cmd, "@scriptfilename", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' isreexecute with no value is sent as NULL rather than False.
		If isreexecute.HasValue Then
			db.AddParameter(cmd, "@isreexecute", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isreexecute)
		Else
			db.AddParameter(cmd, "@isreexecute", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut

			Dim result As DataSet
			' Without a transaction the call runs on its own connection, which the Finally block
			' closes if it is still open.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' Read after execution finishes; a DBNull return code leaves return_value at whatever
			' the caller passed.
			If ((((db.GetParameterValue(cmd, "@RETURN_VALUE")))) IsNot System.DBNull.Value) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If

			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' A connection tied to a caller's transaction is not closed here, so the caller can go
			' on using that transaction after this call.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' These overloads come after the full version but resolve the same way, each filling the
	''' missing transaction or connection name with Nothing.
	''' </summary>
	Public Shared Function pr_sys_scripts_log(ByRef return_value As Nullable(Of Int32), ByVal scriptfilename As String, ByVal isreexecute As Nullable(Of Boolean)) As DataSet
		Return pr_sys_scripts_log(Nothing, return_value, scriptfilename, isreexecute, Nothing)
	End Function

	Public Shared Function pr_sys_scripts_log(ByRef return_value As Nullable(Of Int32), ByVal scriptfilename As String, ByVal isreexecute As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_sys_scripts_log(Nothing, return_value, scriptfilename, isreexecute, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the caller's transaction with the default connection name.
	''' </summary>
	Public Shared Function pr_sys_scripts_log(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal scriptfilename As String, ByVal isreexecute As Nullable(Of Boolean)) As DataSet
		Return pr_sys_scripts_log(transaction, return_value, scriptfilename, isreexecute, Nothing)
	End Function


	#End Region

	#End Region

End Class
