' Runs stored procedures through the Enterprise Library Data block, with one shared function per
' procedure call shape. The fullest overload picks a Database from the connection string name,
' falling back to the configured default. It builds a stored-procedure command, maps each nullable
' argument to a parameter (SQL NULL when it has no value), and fills a DataSet. It then copies the
' return value and the output parameters back into the caller's ByRef arguments. Shorter overloads
' forward to a longer one, passing Nothing for the transaction and/or the connection string name.
' Without a transaction the connection is closed in Finally; with one, the caller keeps ownership
' of the connection.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Executes the pr_x_SavingDailyBalances sproc
	''' </summary>
	Public Shared Function pr_x_SavingDailyBalances ( Byval transaction As DbTransaction, ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_sdate As System.Nullable(Of Global.System.DateTime), ByVal p_edate As System.Nullable(Of Global.System.DateTime), ByVal p_accountheadid As System.Nullable(Of Global.System.Int32), ByVal p_accountid As System.Nullable(Of Global.System.Int32), ByVal isnestedcalling As System.Nullable(Of Global.System.Boolean), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean), ByVal connectionStringName As String ) As DataSet

		' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so passing
		' String.Empty behaves exactly like omitting the name; any other value must match a
		' configured connection string name for CreateDatabase to succeed.
		Dim db As Database
		If Not String.IsNullOrEmpty( connectionStringName ) Then
			db = DatabaseFactory.CreateDatabase( connectionStringName )
		Else
			db = DatabaseFactory.CreateDatabase( ConfigManager.ConnectionStringName )
		End If

		' GetStoredProcCommand marks the command as a stored procedure, so the name string must
		' match the database object exactly and every parameter below is bound by name, not by
		' position.
		Dim dbCommand As DbCommand	= db.GetStoredProcCommand("pr_x_SavingDailyBalances")
		' A ReturnValue parameter is filled by the server after execution; the return_value passed
		' in here does not reach the procedure, and the parameter only serves to receive the
		' procedure's RETURN code.
		db.AddParameter( dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value )
		' Each nullable input follows the same pattern: a value is sent as is, and Nothing is sent
		' explicitly as DBNull.Value so the procedure receives SQL NULL for that argument.
		If p_sdate IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_sDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_sdate)
		Else
			db.AddParameter(dbCommand, "@p_sDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_edate IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_eDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_edate)
		Else
			db.AddParameter(dbCommand, "@p_eDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_accountid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If isnestedcalling IsNot Nothing Then
			db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
		Else
			db.AddParameter(dbCommand, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput, so the caller's current [error] text goes in and whatever the
		' procedure leaves in it comes back after execution.
		db.AddParameter( dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error] )
		' A variable-length output parameter needs an explicit Size; text the procedure writes to
		' @error beyond 4000 characters is cut off on the way back.
		dbCommand.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Everything that touches the connection sits inside Try so the Finally block can release
		' a connection this call opened, whether execution succeeds or throws.
		Try
			' The timeout comes from configuration and applies the same way on the transactional
			' and the non-transactional path.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnValue As DataSet
			' With no transaction the Database manages its own connection for this call; with one,
			' the command runs on the transaction's connection, so the transaction must still be
			' open and usable.
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Output values exist only after the DataSet has been filled. A DBNull result leaves
			' the ByRef argument as the caller passed it, so a value set before the call survives
			' a NULL return code.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = DirectCast(db.GetParameterValue( dbCommand, "@RETURN_VALUE" ), System.Nullable(Of Global.System.Int32))
			End If

			' Example: the caller passes [error] = "x". If the procedure never assigns @error, the
			' InputOutput value comes back as "x". If it sets @error to NULL, the DBNull check
			' skips the copy and [error] also stays "x".
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue( dbCommand, "@error" ), Global.System.String)
			End If

			Return returnValue
		Catch e As Exception
			Throw e
		Finally
			' The connection is closed only when no transaction was supplied, because a caller's
			' transaction still needs its connection afterwards; the AndAlso chain stops before
			' reading State when the command holds no connection.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingPassing sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingPassing ( ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_scrollid As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_activityeventstring As Global.System.String, ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean) ) As DataSet

		' Convenience overload: no transaction and the default connection string, forwarding every
		' other argument unchanged, including the ByRef outputs so they are still written back to
		' this caller.
		Return pr_x_SbCaRdAccClosingPassing( Nothing, return_value, p_scrollid, p_orgelementid, p_userid, p_activityeventstring, p_out_trancashid, [error], debug, Nothing )

	End Function	

	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingPassing sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingPassing ( ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_scrollid As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_activityeventstring As Global.System.String, ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean), ByVal connectionStringName As String ) As DataSet

		' Same as above but with a caller-chosen connection string name; Nothing or "" here still
		' falls back to the configured default.
		Return pr_x_SbCaRdAccClosingPassing( Nothing, return_value, p_scrollid, p_orgelementid, p_userid, p_activityeventstring, p_out_trancashid, [error], debug, connectionStringName )

	End Function

	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingPassing sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingPassing ( Byval transaction As DbTransaction, ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_scrollid As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_activityeventstring As Global.System.String, ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean) ) As DataSet

		' Runs inside the caller's transaction and uses the default connection string; the caller
		' must commit or roll back, since this path never closes the connection.
		Return pr_x_SbCaRdAccClosingPassing( transaction, return_value, p_scrollid, p_orgelementid, p_userid, p_activityeventstring, p_out_trancashid, [error], debug, Nothing )

	End Function	

	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingPassing sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingPassing ( Byval transaction As DbTransaction, ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_scrollid As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_activityeventstring As Global.System.String, ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean), ByVal connectionStringName As String ) As DataSet

		' Same Database selection as the other full overload: an empty or missing name means
		' ConfigManager.ConnectionStringName.
		Dim db As Database
		If Not String.IsNullOrEmpty( connectionStringName ) Then
			db = DatabaseFactory.CreateDatabase( connectionStringName )
		Else
			db = DatabaseFactory.CreateDatabase( ConfigManager.ConnectionStringName )
		End If

		' Parameter names below must match the procedure's declaration, including the
		' @p_out_TranCashId and @error outputs that are read back after execution.
		Dim dbCommand As DbCommand	= db.GetStoredProcCommand("pr_x_SbCaRdAccClosingPassing")
		db.AddParameter( dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value )
		If p_scrollid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_ScrollId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_scrollid)
		Else
			db.AddParameter(dbCommand, "@p_ScrollId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A Nothing string becomes SQL NULL, while an empty string is passed as given rather than
		' converted to NULL.
		If p_activityeventstring IsNot Nothing Then
			db.AddParameter(dbCommand, "@p_activityEventString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_activityeventstring)
		Else
			db.AddParameter(dbCommand, "@p_activityEventString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size caps the ANSI text sent for @p_activityEventString at 8000 characters; a longer
		' string would be truncated before it reaches the procedure.
		dbCommand.Parameters("@p_activityEventString").Size = 8000
		' @p_out_TranCashId is InputOutput and is added with the caller's value as it is, without
		' the Nothing-to-DBNull mapping applied to the input-only parameters.
		db.AddParameter( dbCommand, "@p_out_TranCashId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_trancashid )
		db.AddParameter( dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error] )
		' This procedure's @error is sized 2000, not 4000 as in pr_x_SavingDailyBalances, so
		' longer error text is truncated to 2000 characters when read back.
		dbCommand.Parameters("@error").Size = 2000
		If debug IsNot Nothing Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Execution, output read-back and connection cleanup follow the same sequence as in
		' pr_x_SavingDailyBalances.
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnValue As DataSet
			If (transaction Is Nothing) Then
				returnValue = db.ExecuteDataSet(dbCommand)
			Else
				returnValue = db.ExecuteDataSet(dbCommand, transaction)
			End If

			' Outputs are copied back in a fixed order: return code, then @p_out_TranCashId, then
			' @error. Each is copied only when not DBNull, so a NULL output keeps the caller's
			' prior value.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = DirectCast(db.GetParameterValue( dbCommand, "@RETURN_VALUE" ), System.Nullable(Of Global.System.Int32))
			End If

			' The DirectCast unboxes the Int32 the provider returns into Nullable(Of Int32), so
			' p_out_trancashid ends up holding the new identifier when the procedure sets one.
			If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_TranCashId")) Then
				p_out_trancashid = DirectCast(db.GetParameterValue( dbCommand, "@p_out_TranCashId" ), System.Nullable(Of Global.System.Int32))
			End If

			If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(db.GetParameterValue( dbCommand, "@error" ), Global.System.String)
			End If

			Return returnValue
		Catch e As Exception
			Throw e
		Finally
			' As above, a connection opened for a non-transactional call is closed here even when
			' execution throws; a transactional caller's connection is left open.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function


	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingSave sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingSave ( ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_workingdate As System.Nullable(Of Global.System.DateTime), ByVal p_accountheadid As System.Nullable(Of Global.System.Int32), ByVal p_accountid As System.Nullable(Of Global.System.Int32), ByVal p_interestrate As System.Nullable(Of Global.System.Decimal), ByVal p_interestamount As System.Nullable(Of Global.System.Decimal), ByVal p_lastintchargeon As System.Nullable(Of Global.System.DateTime), ByVal p_closingcharges As System.Nullable(Of Global.System.Decimal), ByVal p_servicetax As System.Nullable(Of Global.System.Decimal), ByVal p_totalclosingchages As System.Nullable(Of Global.System.Decimal), ByVal p_isinclusive As System.Nullable(Of Global.System.Boolean), ByVal p_activityeventstring As Global.System.String, ByVal p_modeoftrancode As System.Nullable(Of Global.System.Int32), ByVal p_transactionamount As System.Nullable(Of Global.System.Decimal), ByVal p_trfaccountheadid As System.Nullable(Of Global.System.Int32), ByVal p_trfaccountid As System.Nullable(Of Global.System.Int32), ByVal p_tokenno As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_isinterest As System.Nullable(Of Global.System.Boolean), ByRef p_outscrollnumber As System.Nullable(Of Global.System.Int32), ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean) ) As DataSet

		' Convenience overload with no transaction and the default connection string. All 25
		' remaining arguments are forwarded in declaration order, so adding a parameter means
		' updating every overload in step.
		Return pr_x_SbCaRdAccClosingSave( Nothing, return_value, p_orgelementid, p_workingdate, p_accountheadid, p_accountid, p_interestrate, p_interestamount, p_lastintchargeon, p_closingcharges, p_servicetax, p_totalclosingchages, p_isinclusive, p_activityeventstring, p_modeoftrancode, p_transactionamount, p_trfaccountheadid, p_trfaccountid, p_tokenno, p_userid, p_isinterest, p_outscrollnumber, p_out_trancashid, [error], debug, Nothing )

	End Function	

	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingSave sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingSave ( ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_workingdate As System.Nullable(Of Global.System.DateTime), ByVal p_accountheadid As System.Nullable(Of Global.System.Int32), ByVal p_accountid As System.Nullable(Of Global.System.Int32), ByVal p_interestrate As System.Nullable(Of Global.System.Decimal), ByVal p_interestamount As System.Nullable(Of Global.System.Decimal), ByVal p_lastintchargeon As System.Nullable(Of Global.System.DateTime), ByVal p_closingcharges As System.Nullable(Of Global.System.Decimal), ByVal p_servicetax As System.Nullable(Of Global.System.Decimal), ByVal p_totalclosingchages As System.Nullable(Of Global.System.Decimal), ByVal p_isinclusive As System.Nullable(Of Global.System.Boolean), ByVal p_activityeventstring As Global.System.String, ByVal p_modeoftrancode As System.Nullable(Of Global.System.Int32), ByVal p_transactionamount As System.Nullable(Of Global.System.Decimal), ByVal p_trfaccountheadid As System.Nullable(Of Global.System.Int32), ByVal p_trfaccountid As System.Nullable(Of Global.System.Int32), ByVal p_tokenno As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_isinterest As System.Nullable(Of Global.System.Boolean), ByRef p_outscrollnumber As System.Nullable(Of Global.System.Int32), ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean), ByVal connectionStringName As String ) As DataSet

		' Forwards a caller-chosen connection string name with no transaction. p_outscrollnumber,
		' p_out_trancashid and [error] stay ByRef so the outputs written by the called overload
		' reach this caller.
		Return pr_x_SbCaRdAccClosingSave( Nothing, return_value, p_orgelementid, p_workingdate, p_accountheadid, p_accountid, p_interestrate, p_interestamount, p_lastintchargeon, p_closingcharges, p_servicetax, p_totalclosingchages, p_isinclusive, p_activityeventstring, p_modeoftrancode, p_transactionamount, p_trfaccountheadid, p_trfaccountid, p_tokenno, p_userid, p_isinterest, p_outscrollnumber, p_out_trancashid, [error], debug, connectionStringName )

	End Function

	''' <summary>
	''' Executes the pr_x_SbCaRdAccClosingSave sproc
	''' </summary>
	Public Shared Function pr_x_SbCaRdAccClosingSave ( Byval transaction As DbTransaction, ByRef return_value As System.Nullable(Of Global.System.Int32), ByVal p_orgelementid As System.Nullable(Of Global.System.Int32), ByVal p_workingdate As System.Nullable(Of Global.System.DateTime), ByVal p_accountheadid As System.Nullable(Of Global.System.Int32), ByVal p_accountid As System.Nullable(Of Global.System.Int32), ByVal p_interestrate As System.Nullable(Of Global.System.Decimal), ByVal p_interestamount As System.Nullable(Of Global.System.Decimal), ByVal p_lastintchargeon As System.Nullable(Of Global.System.DateTime), ByVal p_closingcharges As System.Nullable(Of Global.System.Decimal), ByVal p_servicetax As System.Nullable(Of Global.System.Decimal), ByVal p_totalclosingchages As System.Nullable(Of Global.System.Decimal), ByVal p_isinclusive As System.Nullable(Of Global.System.Boolean), ByVal p_activityeventstring As Global.System.String, ByVal p_modeoftrancode As System.Nullable(Of Global.System.Int32), ByVal p_transactionamount As System.Nullable(Of Global.System.Decimal), ByVal p_trfaccountheadid As System.Nullable(Of Global.System.Int32), ByVal p_trfaccountid As System.Nullable(Of Global.System.Int32), ByVal p_tokenno As System.Nullable(Of Global.System.Int32), ByVal p_userid As System.Nullable(Of Global.System.Int32), ByVal p_isinterest As System.Nullable(Of Global.System.Boolean), ByRef p_outscrollnumber As System.Nullable(Of Global.System.Int32), ByRef p_out_trancashid As System.Nullable(Of Global.System.Int32), ByRef [error] As Global.System.String, ByVal debug As System.Nullable(Of Global.System.Boolean) ) As DataSet

		' Runs the save inside the caller's transaction with the default connection string;
		' committing or rolling back, and closing the connection, stay with the caller.
		Return pr_x_SbCaRdAccClosingSave( transaction, return_value, p_orgelementid, p_workingdate, p_accountheadid, p_accountid, p_interestrate, p_interestamount, p_lastintchargeon, p_closingcharges, p_servicetax, p_totalclosingchages, p_isinclusive, p_activityeventstring, p_modeoftrancode, p_transactionamount, p_trfaccountheadid, p_trfaccountid, p_tokenno, p_userid, p_isinterest, p_outscrollnumber, p_out_trancashid, [error], debug, Nothing )

	End Function	

End Class
