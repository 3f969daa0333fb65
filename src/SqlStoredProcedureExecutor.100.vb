Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Web
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs outside any transaction on the named connection. An empty name means the configured
	''' default.
	''' </summary>
	Public Shared Function pr_i_r_itemwiseDepriciation( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		' The typed Nothing selects the overload that takes a transaction. An untyped Nothing
		' could match more than one overload of this name.
		Return pr_i_r_itemwiseDepriciation( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_orgelementid, _
			p_depriciationdate, _
			[error], _
			debug, _
			connectionStringName _
		)

	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the configured default connection.
	''' </summary>
	Public Shared Function pr_i_r_itemwiseDepriciation( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		' The typed Nothing string selects the full overload. There the empty name falls back to
		' the configured default connection.
		Return pr_i_r_itemwiseDepriciation( _
			transaction, _
			return_value, _
			p_orgelementid, _
			p_depriciationdate, _
			[error], _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' Full overload that every other pr_i_r_itemwiseDepriciation overload ends in. All result sets
	''' of the procedure come back in one DataSet. return_value and [error] are written back only
	''' when the procedure sets them.
	''' </summary>
	Public Shared Function pr_i_r_itemwiseDepriciation( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		' Each full overload in this class follows the same order of steps. It picks a Database,
		' creates the stored-procedure command, adds every parameter, executes, and then copies
		' the output values back. db is a local variable, so nothing is shared between calls
		' through it.
		Dim db As Database
		' Nothing and an empty name both use the connection string named by ConfigManager, so ""
		' behaves exactly like Nothing.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			' A non-empty name is passed through unchanged. For example, "Reports" makes the
			' factory look up the connection string with that name in configuration. A name the
			' configuration does not contain makes CreateDatabase throw here, before any command
			' is built.
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command only names the procedure and has no connection attached yet. The execute
		' call further down supplies the connection, which is why the Finally block tests
		' command.Connection for Nothing before using it.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_i_r_itemwiseDepriciation")

		' The value passed in for a ReturnValue parameter is never sent. return_value is filled
		' from the procedure's return code after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue , "", DataRowVersion.Current, return_value)

		' A missing value is sent as DBNull, so the procedure receives SQL NULL rather than losing
		' the parameter.
		If Not p_orgelementid Is Nothing Then
			' Boxing a Nullable that holds a value gives a plain Integer, so the provider sees an
			' ordinary Int32. For example, 12 is sent as 12.
			db.AddParameter(command, "@p_orgElementID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_orgElementID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If Not p_depriciationdate Is Nothing Then
			' No conversion or time-zone adjustment is applied here. The DateTime reaches the
			' procedure exactly as the caller built it.
			db.AddParameter(command, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depriciationdate)
		Else
			db.AddParameter(command, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Unlike the inputs above, [error] has no DBNull branch. Whatever the caller holds,
		' including Nothing, is passed as the starting value of this InputOutput parameter.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' An InputOutput string parameter needs an explicit size before execution. 4000 is the
		' most error text that can be read back; longer text from the procedure is cut to that
		' length.
		command.Parameters("@error").Size = 4000

		' The same Nothing-to-DBNull rule applies to debug. When the caller passes Nothing, the
		' procedure receives NULL, not False.
		If Not debug Is Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		' Only the server work sits inside Try, so the Finally block runs whether execution
		' succeeds or throws. Parameter building and CreateDatabase run before Try, so a failure
		' there, such as an unknown connection name, leaves no connection to close.
		Try
			' The timeout is set from configuration on every call instead of keeping the provider
			' default. This lets one setting govern long report runs.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			' result reaches the caller only on success. On failure the exception propagates and
			' no DataSet is returned.
			Dim result As DataSet

			' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
			' the command runs on that transaction's connection.
			If transaction Is Nothing Then
				' Each result set the procedure produces becomes one DataTable in result, in the
				' order the procedure returns them, with the adapter's default table names.
				result = db.ExecuteDataSet(command)
			Else
				' Here the command is bound to the transaction's own connection. The database
				' chosen above still supplies the provider and parameter handling, but not the
				' connection itself.
				result = db.ExecuteDataSet(command, transaction)
			End If

			' If the procedure returns no code, return_value keeps whatever the caller passed in.
			' It is not reset to Nothing.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				' Output values are read only after ExecuteDataSet has finished, because the
				' return code and output parameters are filled in once all result sets have been
				' read.
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' The caller's [error] text is sent in as well. When the procedure leaves it NULL,
			' that original text stays in place instead of being cleared.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				' Example: the caller passes "" and the procedure sets @error to "step failed", so
				' [error] becomes "step failed". If the procedure sets @error to NULL, [error]
				' stays "".
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			' The ByRef outputs have already been written back when this Return runs, so the
			' caller sees them together with the DataSet.
			Return result
		Catch ex As Exception
			' Any exception from execution or from reading outputs goes to the caller. Outputs
			' assigned before the failure keep their new values, and later ones keep the values
			' the caller passed in.
			Throw ex
		Finally
			' When a caller transaction is given, its connection must stay open so the caller can
			' still commit or roll back. A connection is closed here only when no transaction was
			' passed.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				' Only an open connection is closed. A connection that ExecuteDataSet has already
				' closed is left alone, so no second close is attempted.
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' Takes no transaction and no connection name, so it always uses the configured default
	''' connection.
	''' </summary>
	Public Shared Function pr_i_r_yearlyDepriciation( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		' The typed Nothing transaction and typed Nothing name pick the full overload. There the
		' Nothing name falls back to the connection string named by ConfigManager.
		Return pr_i_r_yearlyDepriciation( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_orgelementid, _
			p_depriciationdate, _
			[error], _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' With no caller transaction, whatever the procedure changes is outside any caller transaction
	''' and cannot be rolled back by the caller.
	''' </summary>
	Public Shared Function pr_i_r_yearlyDepriciation( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		' connectionStringName is forwarded unchanged. Both Nothing and "" end up on the
		' configured default connection in the full overload.
		Return pr_i_r_yearlyDepriciation( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_orgelementid, _
			p_depriciationdate, _
			[error], _
			debug, _
			connectionStringName _
		)

	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the configured default connection.
	''' </summary>
	Public Shared Function pr_i_r_yearlyDepriciation( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		' The typed Nothing string is needed because the call supplies a DbTransaction first. Only
		' the full overload has that parameter order plus a name.
		Return pr_i_r_yearlyDepriciation( _
			transaction, _
			return_value, _
			p_orgelementid, _
			p_depriciationdate, _
			[error], _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' The full yearly overload has the same steps as the item-wise report. Only the procedure name
	''' and the spelling of the org parameter name differ. Each full overload spells its parameter
	''' names to match its own procedure, so names should not be copied between methods.
	''' </summary>
	Public Shared Function pr_i_r_yearlyDepriciation( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_orgelementid As Nullable(Of Integer), _
			ByVal p_depriciationdate As Nullable(Of DateTime), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		Dim db As Database
		' Nothing and "" both select ConfigManager's connection string name, just as in the
		' item-wise report.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is sent exactly as written. The command is created without a
		' connection until execution.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_i_r_yearlyDepriciation")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue , "", DataRowVersion.Current, return_value)

		' A missing org element id is sent as SQL NULL rather than dropped from the parameter
		' list.
		If Not p_orgelementid Is Nothing Then
			db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' A missing depreciation date is sent as SQL NULL. No default date is filled in here.
		If Not p_depriciationdate Is Nothing Then
			db.AddParameter(command, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depriciationdate)
		Else
			db.AddParameter(command, "@p_depriciationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The name "@error" added here must match the name read back after execution, or
		' GetParameterValue throws there.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Same 4000-character limit on the error text read back as in the item-wise report.
		command.Parameters("@error").Size = 4000

		' When the caller passes Nothing, the procedure receives NULL for debug, not False.
		If Not debug Is Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			' The timeout is assigned inside Try, so even a failure while setting it still reaches
			' the Finally block.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet

			' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
			' the command runs on that transaction's connection.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If

			' If the procedure returns no code, return_value keeps the caller's value and is not
			' reset to Nothing.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' When the procedure leaves @error NULL, the text the caller sent in stays in [error].
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			' The failure is passed to the caller after the Finally block has had its chance to
			' close an owned connection.
			Throw ex
		Finally
			' Same rule as the item-wise report: with a caller transaction the connection is left
			' open until the caller ends that transaction.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' This is the shortest overload, with no transaction and the default connection. Twelve values
	''' are forwarded in the order the full overload declares them. Swapping two arguments of the
	''' same type, such as createdby and lastmodifyby, would still compile and send each value to
	''' the other procedure parameter.
	''' </summary>
	Public Shared Function pr_insert_a_menus( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal moduleid As Nullable(Of Integer), _
			ByVal menucaption As String, _
			ByVal description As String, _
			ByVal parentmenuid As Nullable(Of Decimal), _
			ByVal navigateurl As String, _
			ByVal isactive As Nullable(Of Boolean), _
			ByVal createdby As Nullable(Of Integer), _
			ByVal createdon As Nullable(Of DateTime), _
			ByVal lastmodifyby As Nullable(Of Integer), _
			ByVal lastmodifiedon As Nullable(Of DateTime), _
			ByVal sequenceno As Nullable(Of Decimal) _
		) As System.Data.DataSet

		Return pr_insert_a_menus( _
			CType(Nothing, DbTransaction), _
			return_value, _
			moduleid, _
			menucaption, _
			description, _
			parentmenuid, _
			navigateurl, _
			isactive, _
			createdby, _
			createdon, _
			lastmodifyby, _
			lastmodifiedon, _
			sequenceno, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' This overload differs from the one above only by the connection name, which is forwarded
	''' unchanged.
	''' </summary>
	Public Shared Function pr_insert_a_menus( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal moduleid As Nullable(Of Integer), _
			ByVal menucaption As String, _
			ByVal description As String, _
			ByVal parentmenuid As Nullable(Of Decimal), _
			ByVal navigateurl As String, _
			ByVal isactive As Nullable(Of Boolean), _
			ByVal createdby As Nullable(Of Integer), _
			ByVal createdon As Nullable(Of DateTime), _
			ByVal lastmodifyby As Nullable(Of Integer), _
			ByVal lastmodifiedon As Nullable(Of DateTime), _
			ByVal sequenceno As Nullable(Of Decimal), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		Return pr_insert_a_menus( _
			CType(Nothing, DbTransaction), _
			return_value, _
			moduleid, _
			menucaption, _
			description, _
			parentmenuid, _
			navigateurl, _
			isactive, _
			createdby, _
			createdon, _
			lastmodifyby, _
			lastmodifiedon, _
			sequenceno, _
			connectionStringName _
		)

	End Function

	''' <summary>
	''' This overload runs inside the caller's transaction on the default connection. A typed
	''' Nothing string selects the full overload.
	''' </summary>
	Public Shared Function pr_insert_a_menus( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal moduleid As Nullable(Of Integer), _
			ByVal menucaption As String, _
			ByVal description As String, _
			ByVal parentmenuid As Nullable(Of Decimal), _
			ByVal navigateurl As String, _
			ByVal isactive As Nullable(Of Boolean), _
			ByVal createdby As Nullable(Of Integer), _
			ByVal createdon As Nullable(Of DateTime), _
			ByVal lastmodifyby As Nullable(Of Integer), _
			ByVal lastmodifiedon As Nullable(Of DateTime), _
			ByVal sequenceno As Nullable(Of Decimal) _
		) As System.Data.DataSet

		Return pr_insert_a_menus( _
			transaction, _
			return_value, _
			moduleid, _
			menucaption, _
			description, _
			parentmenuid, _
			navigateurl, _
			isactive, _
			createdby, _
			createdon, _
			lastmodifyby, _
			lastmodifiedon, _
			sequenceno, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' In the full insert overload, only the return code is read back. The DataSet holds whatever
	''' the procedure selects, which may be no tables at all.
	''' </summary>
	Public Shared Function pr_insert_a_menus( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal moduleid As Nullable(Of Integer), _
			ByVal menucaption As String, _
			ByVal description As String, _
			ByVal parentmenuid As Nullable(Of Decimal), _
			ByVal navigateurl As String, _
			ByVal isactive As Nullable(Of Boolean), _
			ByVal createdby As Nullable(Of Integer), _
			ByVal createdon As Nullable(Of DateTime), _
			ByVal lastmodifyby As Nullable(Of Integer), _
			ByVal lastmodifiedon As Nullable(Of DateTime), _
			ByVal sequenceno As Nullable(Of Decimal), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Parameters are added below in the order the procedure's signature is expected to list
		' them. Each name must match the procedure's own parameter names.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_insert_a_menus")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue , "", DataRowVersion.Current, return_value)

		' A missing module id is sent as SQL NULL.
		If Not moduleid Is Nothing Then
			db.AddParameter(command, "@ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, moduleid)
		Else
			db.AddParameter(command, "@ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Strings are tested with Is Nothing, not IsNullOrEmpty, so "" is sent as an empty string
		' and only Nothing becomes NULL. For example, a caption of "" reaches the procedure as ''
		' rather than NULL.
		If  Not menucaption Is Nothing Then
			db.AddParameter(command, "@MenuCaption", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, menucaption)
		Else
			db.AddParameter(command, "@MenuCaption", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Input strings here are capped at 100 characters. A longer caption is cut to that length
		' when sent rather than rejected.
		command.Parameters("@MenuCaption").Size = 100

		' As with the caption, an empty description is sent as '' and only Nothing becomes NULL.
		If  Not description Is Nothing Then
			db.AddParameter(command, "@Description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, description)
		Else
			db.AddParameter(command, "@Description", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Same 100-character cap as the caption; a longer description is cut when sent.
		command.Parameters("@Description").Size = 100

		' The parent menu id is sent as a Decimal, with no precision or scale set here. Nothing
		' becomes NULL.
		If Not parentmenuid Is Nothing Then
			db.AddParameter(command, "@ParentMenuId", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, parentmenuid)
		Else
			db.AddParameter(command, "@ParentMenuId", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' An empty URL is sent as ''. Only Nothing becomes NULL.
		If  Not navigateurl Is Nothing Then
			db.AddParameter(command, "@NavigateURL", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, navigateurl)
		Else
			db.AddParameter(command, "@NavigateURL", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Same 100-character cap; a longer URL is cut when sent.
		command.Parameters("@NavigateURL").Size = 100

		' When the caller passes Nothing, the procedure receives NULL for IsActive, not False.
		If Not isactive Is Nothing Then
			db.AddParameter(command, "@IsActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isactive)
		Else
			db.AddParameter(command, "@IsActive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The creator id is sent as given. Nothing becomes NULL.
		If Not createdby Is Nothing Then
			db.AddParameter(command, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
		Else
			db.AddParameter(command, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' No current time is filled in here when createdon is Nothing. The procedure receives
		' NULL.
		If Not createdon Is Nothing Then
			db.AddParameter(command, "@CreatedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, createdon)
		Else
			db.AddParameter(command, "@CreatedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The last modifier id is sent as given. Nothing becomes NULL.
		If Not lastmodifyby Is Nothing Then
			db.AddParameter(command, "@LastModifyBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, lastmodifyby)
		Else
			db.AddParameter(command, "@LastModifyBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' As with createdon, a Nothing value is sent as NULL and is not replaced by the current
		' time here.
		If Not lastmodifiedon Is Nothing Then
			db.AddParameter(command, "@LastModifiedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, lastmodifiedon)
		Else
			db.AddParameter(command, "@LastModifiedOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The sequence number is sent as a Decimal. Nothing becomes NULL.
		If Not sequenceno Is Nothing Then
			db.AddParameter(command, "@SequenceNo", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, sequenceno)
		Else
			db.AddParameter(command, "@SequenceNo", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		' From here the steps match the report overloads: set the timeout, execute, read outputs,
		' and close an owned connection.
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet

			' Without a transaction, each call runs on its own connection. With one, the insert
			' becomes part of the caller's unit of work.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If

			' Only the return code is read back, since no output parameter was added.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				' A boxed Integer from the ReturnValue parameter converts directly to Nullable(Of
				' Integer).
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			Return result
		Catch ex As Exception
			' A failed insert reaches the caller as an exception. return_value then keeps the
			' value passed in.
			Throw ex
		Finally
			' The connection is closed only when no transaction was passed. A caller transaction
			' keeps its connection open until the caller commits or rolls back.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' This overload uses no transaction and the default connection. A typed Nothing is passed for
	''' both, so the call resolves to the five-parameter full overload.
	''' </summary>
	Public Shared Function pr_k_GetLockerVoucherEntryDetails( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		Return pr_k_GetLockerVoucherEntryDetails( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_lockerissueid, _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' The connection name is forwarded unchanged, and no transaction is used.
	''' </summary>
	Public Shared Function pr_k_GetLockerVoucherEntryDetails( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		Return pr_k_GetLockerVoucherEntryDetails( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_lockerissueid, _
			debug, _
			connectionStringName _
		)

	End Function

	''' <summary>
	''' This overload runs inside the caller's transaction on the default connection.
	''' </summary>
	Public Shared Function pr_k_GetLockerVoucherEntryDetails( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		Return pr_k_GetLockerVoucherEntryDetails( _
			transaction, _
			return_value, _
			p_lockerissueid, _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' Full overload for the voucher lookup. Only a return code comes back; this procedure takes no
	''' error text parameter.
	''' </summary>
	Public Shared Function pr_k_GetLockerVoucherEntryDetails( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		' Nothing and "" both select ConfigManager's connection string name.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' Only two parameters besides the return code are added, so the command carries no output
		' text.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_k_GetLockerVoucherEntryDetails")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue , "", DataRowVersion.Current, return_value)

		' A missing locker issue id is sent as SQL NULL. The procedure decides what that means.
		If Not p_lockerissueid Is Nothing Then
			db.AddParameter(command, "@p_LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockerissueid)
		Else
			db.AddParameter(command, "@p_LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' When the caller passes Nothing, the procedure receives NULL for debug, not False.
		If Not debug Is Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			' The configured timeout applies to this lookup as well.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet

			' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
			' the command runs on that transaction's connection.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If

			' The return code is the only value copied back. It is left unchanged when the
			' procedure returns none.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' The voucher rows, if any, come back as the DataSet's tables.
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' A connection tied to a caller transaction is never closed here.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' This overload uses no transaction and the default connection. [error] is ByRef, so the text
	''' written back by the full overload reaches this caller's variable.
	''' </summary>
	Public Shared Function pr_k_LoadOperatorDetails( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		Return pr_k_LoadOperatorDetails( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_lockerissueid, _
			[error], _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	''' <summary>
	''' The connection name is forwarded unchanged, and no transaction is used.
	''' </summary>
	Public Shared Function pr_k_LoadOperatorDetails( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		Return pr_k_LoadOperatorDetails( _
			CType(Nothing, DbTransaction), _
			return_value, _
			p_lockerissueid, _
			[error], _
			debug, _
			connectionStringName _
		)

	End Function

	''' <summary>
	''' This overload runs inside the caller's transaction on the default connection.
	''' </summary>
	Public Shared Function pr_k_LoadOperatorDetails( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		Return pr_k_LoadOperatorDetails( _
			transaction, _
			return_value, _
			p_lockerissueid, _
			[error], _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	Public Shared Function pr_k_LoadOperatorDetails( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal p_lockerissueid As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command is created without a connection until execution.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_k_LoadOperatorDetails")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue , "", DataRowVersion.Current, return_value)

		' The parameter name is spelled to match this procedure and differs in case from the
		' voucher lookup's name. Copying one name into the other method would change what is sent.
		If Not p_lockerissueid Is Nothing Then
			db.AddParameter(command, "@p_lockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockerissueid)
		Else
			db.AddParameter(command, "@p_lockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Here the error parameter is named "@Error" and the debug parameter "@Debug". The
		' read-back below uses the same spelling.
		db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Same 4000-character limit on the error text read back as in the depreciation reports.
		command.Parameters("@Error").Size = 4000

		' When the caller passes Nothing, the procedure receives NULL for debug, not False.
		If Not debug Is Nothing Then
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		' The same execute, read-back and close steps follow as in the other full overloads.
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet

			' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
			' the command runs on that transaction's connection.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If

			' If the procedure returns no code, return_value keeps the caller's value.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' The name read back must match the "@Error" added above, not the lower-case spelling
			' used by the report procedures. A name that was never added throws here instead of
			' returning a value.
			If Not IsDBNull(db.GetParameterValue(command, "@Error")) Then
				[error] = CType(db.GetParameterValue(command, "@Error"), String)
			End If

			' The operator rows come back as the DataSet's tables. The outputs have already been
			' written back by this point.
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' A connection tied to a caller transaction is never closed here.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' Posts the locker charges for one locker issue. Both scroll numbers and [error] are
	''' InputOutput and are written back only when the procedure returns them non-NULL.
	''' </summary>
	Public Shared Function pr_k_LockerChargesPosting( _
			ByVal transaction As DbTransaction, _
			ByRef return_value As Nullable(Of Integer), _
			ByVal accountid As Nullable(Of Integer), _
			ByVal orgelementid As Nullable(Of Integer), _
			ByVal userid As Nullable(Of Integer), _
			ByVal lockerissueid As Nullable(Of Integer), _
			ByRef p_out_debitscrollnumber As Nullable(Of Integer), _
			ByRef p_out_creditscrollnumber As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
			ByVal connectionStringName As String _
		) As System.Data.DataSet

		' Callers that need a transaction must call this overload and supply a connection name, or
		' Nothing for the default connection.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The procedure name is sent exactly as written.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_k_LockerChargesPosting")

		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32,ParameterDirection.ReturnValue , "", DataRowVersion.Current, return_value)

		' The four Integer inputs each follow the Nothing-to-DBNull rule, so any missing id
		' reaches the procedure as NULL.
		If Not accountid Is Nothing Then
			db.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
		Else
			db.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If Not orgelementid Is Nothing Then
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
		Else
			db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If Not userid Is Nothing Then
			db.AddParameter(command, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
		Else
			db.AddParameter(command, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		If Not lockerissueid Is Nothing Then
			db.AddParameter(command, "@LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, lockerissueid)
		Else
			db.AddParameter(command, "@LockerIssueId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The scroll numbers are InputOutput with no DBNull branch, so the caller's current value
		' is passed in as the starting value. They are Int32, a fixed size, so no Size is set,
		' unlike the string @error.
		db.AddParameter(command, "@p_out_debitscrollnumber", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_debitscrollnumber)

		db.AddParameter(command, "@p_out_creditscrollnumber", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_creditscrollnumber)

		' The caller's [error] text is sent in as well, with the same 4000-character read-back
		' limit as the other procedures.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000

		' When the caller passes Nothing, the procedure receives NULL for debug, not False.
		If Not debug Is Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			' The configured timeout governs the posting call too.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet

			' Without a transaction, the posting runs on its own connection. With one, the posting
			' joins the caller's transaction and stays uncommitted until the caller commits.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If

			' The return code is copied back only when the procedure sets one.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' Example: the caller passes Nothing and the procedure sets 1045, so
			' p_out_debitscrollnumber becomes 1045. If the procedure leaves it NULL, it stays
			' Nothing.
			If Not IsDBNull(db.GetParameterValue(command, "@p_out_debitscrollnumber")) Then
				p_out_debitscrollnumber = CType(db.GetParameterValue(command, "@p_out_debitscrollnumber"), Nullable(Of Integer))
			End If

			' The credit scroll number follows the same rule, so each of the two numbers can be
			' set independently of the other.
			If Not IsDBNull(db.GetParameterValue(command, "@p_out_creditscrollnumber")) Then
				p_out_creditscrollnumber = CType(db.GetParameterValue(command, "@p_out_creditscrollnumber"), Nullable(Of Integer))
			End If

			' When @error is NULL after execution, [error] keeps the caller's text.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), String)
			End If

			Return result
		Catch ex As Exception
			' If execution throws, none of the four outputs is written back, and each keeps the
			' value the caller passed in.
			Throw ex
		Finally
			' A connection tied to a caller transaction is left open so the caller can still
			' commit or roll back.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' Neither of these overloads takes a transaction. Both scroll numbers and [error] are ByRef
	''' and are handed straight to the overload called below.
	''' </summary>
	Public Shared Function pr_k_LockerChargesPosting( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal accountid As Nullable(Of Integer), _
			ByVal orgelementid As Nullable(Of Integer), _
			ByVal userid As Nullable(Of Integer), _
			ByVal lockerissueid As Nullable(Of Integer), _
			ByRef p_out_debitscrollnumber As Nullable(Of Integer), _
			ByRef p_out_creditscrollnumber As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean) _
		) As System.Data.DataSet

		' The ByRef arguments are the caller's own variables, so the values the full overload
		' writes back reach the original caller unchanged.
		Return pr_k_LockerChargesPosting( _
			CType(Nothing, DbTransaction), _
			return_value, _
			accountid, _
			orgelementid, _
			userid, _
			lockerissueid, _
			p_out_debitscrollnumber, _
			p_out_creditscrollnumber, _
			[error], _
			debug, _
			CType(Nothing, String) _
		)

	End Function

	Public Shared Function pr_k_LockerChargesPosting( _
			ByRef return_value As Nullable(Of Integer), _
			ByVal accountid As Nullable(Of Integer), _
			ByVal orgelementid As Nullable(Of Integer), _
			ByVal userid As Nullable(Of Integer), _
			ByVal lockerissueid As Nullable(Of Integer), _
			ByRef p_out_debitscrollnumber As Nullable(Of Integer), _
			ByRef p_out_creditscrollnumber As Nullable(Of Integer), _
			ByRef [error] As String, _
			ByVal debug As Nullable(Of Boolean), _
		    ByVal connectionStringName As String _
		) As System.Data.DataSet

		' connectionStringName is forwarded unchanged. Both Nothing and "" end up on the
		' configured default connection.
		Return pr_k_LockerChargesPosting( _
			CType(Nothing, DbTransaction), _
			return_value, _
			accountid, _
			orgelementid, _
			userid, _
			lockerissueid, _
			p_out_debitscrollnumber, _
			p_out_creditscrollnumber, _
			[error], _
			debug, _
			connectionStringName _
		)

	End Function



End Class
