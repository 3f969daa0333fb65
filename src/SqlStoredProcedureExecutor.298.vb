' Wraps two stored procedures as shared functions that return the procedure's result sets as a
' DataSet and pass scalar outputs back through ByRef arguments. Each core overload gets an
' Enterprise Library Database from the given connection string name or the ConfigManager default.
' It binds all parameters to one stored procedure command, runs it standalone or in the caller's
' transaction, then copies non-NULL outputs back. The shorter weaker-section overloads only
' forward to the core one, passing Nothing for the transaction, the connection string name, or
' both. ConfigManager also supplies the command timeout.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Entity
Imports Pelravia.Bank.EntityMapper


Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetPrincipleStatement"


	''' <summary>
	''' Auto generated core method for Pelravia.Practices.EnterpriseLibrary.Data.StoredProcedure 'pr_x_r_GetPrincipleStatement'
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_accountid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <param name="connectionStringName">The name of the Connection String</param>
	Public Shared Function pr_x_r_GetPrincipleStatement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' Nothing and an empty connectionStringName are treated alike: both fall back to
		' ConfigManager.ConnectionStringName, so only a non-empty name selects a different
		' database.
		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' Every parameter below is attached to this one command instance, and the outputs are
		' later read back from the same instance, so it must not be replaced between binding and
		' reading.
		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_GetPrincipleStatement")

		' The return slot is bound first. Because its direction is ReturnValue, the value passed
		' in as return_value is not sent to the procedure, and only the status code the procedure
		' returns is read back after execution.
		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each optional input is sent as DBNull.Value when the Nullable has no value, so the
		' procedure receives SQL NULL. For example, a caller passing p_fromdate = Nothing gets
		' @p_FromDate = NULL rather than a parameter with no value at all.
		If p_fromdate.HasValue Then
			database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_todate.HasValue Then
			database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountid.HasValue Then
			database.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			database.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' @error is both input and output: the caller's current string is sent in, and the
		' procedure may replace it with its own message.
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit size. 4000 caps the text the
		' procedure can hand back through @error, so a longer message would not come back in full.
		command.Parameters("@error").Size = 4000
		' @Debug follows the same Nothing-to-NULL rule as the other inputs.
		If debug.HasValue Then
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Dim results As DataSet
		Try
			' The timeout is read from ConfigManager on every call and is in seconds, as
			' DbCommand.CommandTimeout defines.
			command.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction, Enterprise Library runs the command on a connection it opens
			' for the call. With one, the command runs on that transaction's connection, so
			' commit, rollback and closing stay with the caller.
			If transaction Is Nothing Then
				results = database.ExecuteDataSet(command)
			Else
				results = database.ExecuteDataSet(command, transaction)
			End If

			' Output values are read only after ExecuteDataSet has consumed every result set,
			' which is when the provider makes them available. A DBNull result leaves the caller's
			' ByRef variable as it was instead of setting it to Nothing.
			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			' Returning from inside the Try still runs the Finally block before the caller
			' receives the DataSet.
			Return results

		Catch ex As Exception
			' Any failure propagates to the caller. If ExecuteDataSet itself throws, neither
			' return_value nor error has been touched, so the caller's variables keep what they
			' held before the call.
			Throw ex
		Finally
			' Cleanup closes the command's connection only when this method owns it, meaning no
			' transaction was passed. It also requires a connection to be attached and still open.
			' With a transaction, the connection is left open for the caller.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Function


#End Region

#Region "pr_x_r_GetPriorityWeakerSectionDetails"


	''' <summary>
	''' Auto generated method for Pelravia.Practices.EnterpriseLibrary.Data.StoredProcedure 'pr_x_r_GetPriorityWeakerSectionDetails'
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="p_date"></param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_outtotalnoofunitsps"></param>
	''' <param name="p_outtotallimitsanctionedps"></param>
	''' <param name="p_outtotalamountadvancedps"></param>
	''' <param name="p_outtotaloutstandingps"></param>
	''' <param name="p_outtotalamountoverdueps"></param>
	''' <param name="p_outtotalnoofunitsws"></param>
	''' <param name="p_outtotallimitsanctionedws"></param>
	''' <param name="p_outtotalamountadvancedws"></param>
	''' <param name="p_outtotaloutstandingws"></param>
	''' <param name="p_outtotalamountoverduews"></param>
	''' <param name="p_outpspercentagetototal"></param>
	''' <param name="p_outwspercentagetototal"></param>
	''' <param name="p_outoverduepspercentagetototal"></param>
	''' <param name="p_outoverduewspercentagetototal"></param>
	''' <param name="p_outtotalnoofunitsnonps"></param>
	''' <param name="p_outtotaloutstandingnonps"></param>
	''' <param name="p_outtotaloutstandingadvances"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_x_r_GetPriorityWeakerSectionDetails(ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_outtotalnoofunitsps As Nullable(Of Int32), ByRef p_outtotallimitsanctionedps As Nullable(Of Decimal), ByRef p_outtotalamountadvancedps As Nullable(Of Decimal), ByRef p_outtotaloutstandingps As Nullable(Of Decimal), ByRef p_outtotalamountoverdueps As Nullable(Of Decimal), ByRef p_outtotalnoofunitsws As Nullable(Of Int32), ByRef p_outtotallimitsanctionedws As Nullable(Of Decimal), ByRef p_outtotalamountadvancedws As Nullable(Of Decimal), ByRef p_outtotaloutstandingws As Nullable(Of Decimal), ByRef p_outtotalamountoverduews As Nullable(Of Decimal), ByRef p_outpspercentagetototal As Nullable(Of Decimal), ByRef p_outwspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduepspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduewspercentagetototal As Nullable(Of Decimal), ByRef p_outtotalnoofunitsnonps As Nullable(Of Int32), ByRef p_outtotaloutstandingnonps As Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		' Simplest entry point: passes no transaction and Nothing for the connection string name,
		' so the core overload uses ConfigManager.ConnectionStringName and manages its own
		' connection.
		Return pr_x_r_GetPriorityWeakerSectionDetails(Nothing, return_value, p_date, p_orgelementid, p_outtotalnoofunitsps, p_outtotallimitsanctionedps, p_outtotalamountadvancedps, p_outtotaloutstandingps, p_outtotalamountoverdueps, p_outtotalnoofunitsws, p_outtotallimitsanctionedws, p_outtotalamountadvancedws, p_outtotaloutstandingws, p_outtotalamountoverduews, p_outpspercentagetototal, p_outwspercentagetototal, p_outoverduepspercentagetototal, p_outoverduewspercentagetototal, p_outtotalnoofunitsnonps, p_outtotaloutstandingnonps, p_outtotaloutstandingadvances, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Auto generated method for Pelravia.Practices.EnterpriseLibrary.Data.StoredProcedure 'pr_x_r_GetPriorityWeakerSectionDetails'
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="p_date"></param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_outtotalnoofunitsps"></param>
	''' <param name="p_outtotallimitsanctionedps"></param>
	''' <param name="p_outtotalamountadvancedps"></param>
	''' <param name="p_outtotaloutstandingps"></param>
	''' <param name="p_outtotalamountoverdueps"></param>
	''' <param name="p_outtotalnoofunitsws"></param>
	''' <param name="p_outtotallimitsanctionedws"></param>
	''' <param name="p_outtotalamountadvancedws"></param>
	''' <param name="p_outtotaloutstandingws"></param>
	''' <param name="p_outtotalamountoverduews"></param>
	''' <param name="p_outpspercentagetototal"></param>
	''' <param name="p_outwspercentagetototal"></param>
	''' <param name="p_outoverduepspercentagetototal"></param>
	''' <param name="p_outoverduewspercentagetototal"></param>
	''' <param name="p_outtotalnoofunitsnonps"></param>
	''' <param name="p_outtotaloutstandingnonps"></param>
	''' <param name="p_outtotaloutstandingadvances"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <param name="connectionStringName">The name of the Connection String</param>
	Public Shared Function pr_x_r_GetPriorityWeakerSectionDetails(ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_outtotalnoofunitsps As Nullable(Of Int32), ByRef p_outtotallimitsanctionedps As Nullable(Of Decimal), ByRef p_outtotalamountadvancedps As Nullable(Of Decimal), ByRef p_outtotaloutstandingps As Nullable(Of Decimal), ByRef p_outtotalamountoverdueps As Nullable(Of Decimal), ByRef p_outtotalnoofunitsws As Nullable(Of Int32), ByRef p_outtotallimitsanctionedws As Nullable(Of Decimal), ByRef p_outtotalamountadvancedws As Nullable(Of Decimal), ByRef p_outtotaloutstandingws As Nullable(Of Decimal), ByRef p_outtotalamountoverduews As Nullable(Of Decimal), ByRef p_outpspercentagetototal As Nullable(Of Decimal), ByRef p_outwspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduepspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduewspercentagetototal As Nullable(Of Decimal), ByRef p_outtotalnoofunitsnonps As Nullable(Of Int32), ByRef p_outtotaloutstandingnonps As Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		' Same as the overload without a connection string name, but targets the named connection
		' string. Nothing or an empty string still falls back to the ConfigManager default.
		Return pr_x_r_GetPriorityWeakerSectionDetails(Nothing, return_value, p_date, p_orgelementid, p_outtotalnoofunitsps, p_outtotallimitsanctionedps, p_outtotalamountadvancedps, p_outtotaloutstandingps, p_outtotalamountoverdueps, p_outtotalnoofunitsws, p_outtotallimitsanctionedws, p_outtotalamountadvancedws, p_outtotaloutstandingws, p_outtotalamountoverduews, p_outpspercentagetototal, p_outwspercentagetototal, p_outoverduepspercentagetototal, p_outoverduewspercentagetototal, p_outtotalnoofunitsnonps, p_outtotaloutstandingnonps, p_outtotaloutstandingadvances, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Auto generated method for Pelravia.Practices.EnterpriseLibrary.Data.StoredProcedure 'pr_x_r_GetPriorityWeakerSectionDetails'
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="p_date"></param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_outtotalnoofunitsps"></param>
	''' <param name="p_outtotallimitsanctionedps"></param>
	''' <param name="p_outtotalamountadvancedps"></param>
	''' <param name="p_outtotaloutstandingps"></param>
	''' <param name="p_outtotalamountoverdueps"></param>
	''' <param name="p_outtotalnoofunitsws"></param>
	''' <param name="p_outtotallimitsanctionedws"></param>
	''' <param name="p_outtotalamountadvancedws"></param>
	''' <param name="p_outtotaloutstandingws"></param>
	''' <param name="p_outtotalamountoverduews"></param>
	''' <param name="p_outpspercentagetototal"></param>
	''' <param name="p_outwspercentagetototal"></param>
	''' <param name="p_outoverduepspercentagetototal"></param>
	''' <param name="p_outoverduewspercentagetototal"></param>
	''' <param name="p_outtotalnoofunitsnonps"></param>
	''' <param name="p_outtotaloutstandingnonps"></param>
	''' <param name="p_outtotaloutstandingadvances"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_x_r_GetPriorityWeakerSectionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_outtotalnoofunitsps As Nullable(Of Int32), ByRef p_outtotallimitsanctionedps As Nullable(Of Decimal), ByRef p_outtotalamountadvancedps As Nullable(Of Decimal), ByRef p_outtotaloutstandingps As Nullable(Of Decimal), ByRef p_outtotalamountoverdueps As Nullable(Of Decimal), ByRef p_outtotalnoofunitsws As Nullable(Of Int32), ByRef p_outtotallimitsanctionedws As Nullable(Of Decimal), ByRef p_outtotalamountadvancedws As Nullable(Of Decimal), ByRef p_outtotaloutstandingws As Nullable(Of Decimal), ByRef p_outtotalamountoverduews As Nullable(Of Decimal), ByRef p_outpspercentagetototal As Nullable(Of Decimal), ByRef p_outwspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduepspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduewspercentagetototal As Nullable(Of Decimal), ByRef p_outtotalnoofunitsnonps As Nullable(Of Int32), ByRef p_outtotaloutstandingnonps As Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		' Runs inside the caller's transaction, with Nothing for the connection string name. The
		' core overload still builds its Database from the ConfigManager default, while execution
		' happens on the transaction's connection.
		Return pr_x_r_GetPriorityWeakerSectionDetails(transaction, return_value, p_date, p_orgelementid, p_outtotalnoofunitsps, p_outtotallimitsanctionedps, p_outtotalamountadvancedps, p_outtotaloutstandingps, p_outtotalamountoverdueps, p_outtotalnoofunitsws, p_outtotallimitsanctionedws, p_outtotalamountadvancedws, p_outtotaloutstandingws, p_outtotalamountoverduews, p_outpspercentagetototal, p_outwspercentagetototal, p_outoverduepspercentagetototal, p_outoverduewspercentagetototal, p_outtotalnoofunitsnonps, p_outtotaloutstandingnonps, p_outtotaloutstandingadvances, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Auto generated core method for Pelravia.Practices.EnterpriseLibrary.Data.StoredProcedure 'pr_x_r_GetPriorityWeakerSectionDetails'
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="p_date"></param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_outtotalnoofunitsps"></param>
	''' <param name="p_outtotallimitsanctionedps"></param>
	''' <param name="p_outtotalamountadvancedps"></param>
	''' <param name="p_outtotaloutstandingps"></param>
	''' <param name="p_outtotalamountoverdueps"></param>
	''' <param name="p_outtotalnoofunitsws"></param>
	''' <param name="p_outtotallimitsanctionedws"></param>
	''' <param name="p_outtotalamountadvancedws"></param>
	''' <param name="p_outtotaloutstandingws"></param>
	''' <param name="p_outtotalamountoverduews"></param>
	''' <param name="p_outpspercentagetototal"></param>
	''' <param name="p_outwspercentagetototal"></param>
	''' <param name="p_outoverduepspercentagetototal"></param>
	''' <param name="p_outoverduewspercentagetototal"></param>
	''' <param name="p_outtotalnoofunitsnonps"></param>
	''' <param name="p_outtotaloutstandingnonps"></param>
	''' <param name="p_outtotaloutstandingadvances"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <param name="connectionStringName">The name of the Connection String</param>
	Public Shared Function pr_x_r_GetPriorityWeakerSectionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_date As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_outtotalnoofunitsps As Nullable(Of Int32), ByRef p_outtotallimitsanctionedps As Nullable(Of Decimal), ByRef p_outtotalamountadvancedps As Nullable(Of Decimal), ByRef p_outtotaloutstandingps As Nullable(Of Decimal), ByRef p_outtotalamountoverdueps As Nullable(Of Decimal), ByRef p_outtotalnoofunitsws As Nullable(Of Int32), ByRef p_outtotallimitsanctionedws As Nullable(Of Decimal), ByRef p_outtotalamountadvancedws As Nullable(Of Decimal), ByRef p_outtotaloutstandingws As Nullable(Of Decimal), ByRef p_outtotalamountoverduews As Nullable(Of Decimal), ByRef p_outpspercentagetototal As Nullable(Of Decimal), ByRef p_outwspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduepspercentagetototal As Nullable(Of Decimal), ByRef p_outoverduewspercentagetototal As Nullable(Of Decimal), ByRef p_outtotalnoofunitsnonps As Nullable(Of Int32), ByRef p_outtotaloutstandingnonps As Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' Database resolution matches the principle statement call: Nothing or an empty name uses
		' ConfigManager.ConnectionStringName.
		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' All inputs, totals and @error hang off this single command, and every value read back
		' after execution comes from it.
		Dim command As DbCommand = database.GetStoredProcCommand("pr_x_r_GetPriorityWeakerSectionDetails")

		' Only the return status is read back from this slot; the incoming return_value is not
		' sent.
		database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' @p_Date and @p_orgElementId are pure inputs. A Nothing value becomes SQL NULL rather
		' than being left out.
		If p_date.HasValue Then
			database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
			database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If
		' Every total from here down is bound as InputOutput. Whatever the caller holds in each
		' ByRef argument is sent in as the starting value, and the procedure's result is read back
		' afterwards.
		database.AddParameter(command, "@p_OutTotalNoOfUnitsPs", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalnoofunitsps)
		' Money amounts use DbType.Currency, which maps to the SQL Server money type. The unit
		' counts stay Int32, and the percentages below use Decimal.
		database.AddParameter(command, "@p_OutTotalLimitSanctionedPs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotallimitsanctionedps)
		database.AddParameter(command, "@p_OutTotalAmountAdvancedPs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalamountadvancedps)
		database.AddParameter(command, "@p_OutTotalOutstandingPs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotaloutstandingps)
		database.AddParameter(command, "@p_OutTotalAmountOverduePs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalamountoverdueps)
		database.AddParameter(command, "@p_OutTotalNoOfUnitsWs", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalnoofunitsws)
		database.AddParameter(command, "@p_OutTotalLimitSanctionedWs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotallimitsanctionedws)
		database.AddParameter(command, "@p_OutTotalAmountAdvancedWs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalamountadvancedws)
		database.AddParameter(command, "@p_OutTotalOutstandingWs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotaloutstandingws)
		database.AddParameter(command, "@p_OutTotalAmountOverdueWs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalamountoverduews)
		database.AddParameter(command, "@p_OutPsPercentageToTotal", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outpspercentagetototal)
		' Each percentage parameter is given a scale of two decimal places, so a value such as
		' 12.5 is carried as 12.50, and digits past the second place are not carried.
		CType(command.Parameters("@p_OutPsPercentageToTotal"), IDbDataParameter).Scale = 2
		database.AddParameter(command, "@p_OutWsPercentageToTotal", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outwspercentagetototal)
		CType(command.Parameters("@p_OutWsPercentageToTotal"), IDbDataParameter).Scale = 2
		database.AddParameter(command, "@p_OutOverduePsPercentageToTotal", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outoverduepspercentagetototal)
		CType(command.Parameters("@p_OutOverduePsPercentageToTotal"), IDbDataParameter).Scale = 2
		database.AddParameter(command, "@p_OutOverdueWsPercentageToTotal", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outoverduewspercentagetototal)
		CType(command.Parameters("@p_OutOverdueWsPercentageToTotal"), IDbDataParameter).Scale = 2
		database.AddParameter(command, "@p_OutTotalNoOfUnitsNonPs", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotalnoofunitsnonps)
		database.AddParameter(command, "@p_OutTotalOutstandingNonPs", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotaloutstandingnonps)
		database.AddParameter(command, "@p_OutTotalOutstandingAdvances", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotaloutstandingadvances)
		' @error is sent in and read back like the totals. Its 4000 size limits how much message
		' text can come back.
		database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		' @Debug is input only, with the same Nothing-to-NULL rule.
		If debug.HasValue Then
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
		End If

		Dim results As DataSet
		' Execution follows the same two paths as the principle statement call: standalone on a
		' connection Enterprise Library opens, or on the caller's transaction with that
		' transaction's connection.
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				results = database.ExecuteDataSet(command)
			Else
				results = database.ExecuteDataSet(command, transaction)
			End If

			' Each output is copied back only when the procedure produced a non-NULL value. For
			' example, a caller passes p_outtotalnoofunitsps = 5 and the procedure sets
			' @p_OutTotalNoOfUnitsPs to NULL; the caller still sees 5 afterwards.
			If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
			End If
			' CType converts the boxed value returned by GetParameterValue into the Nullable type
			' of the ByRef argument. The parameter is read twice, once for the NULL test and once
			' for the copy.
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalNoOfUnitsPs")) Then
				p_outtotalnoofunitsps = CType(database.GetParameterValue(command, "@p_OutTotalNoOfUnitsPs"), Nullable(Of Int32))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalLimitSanctionedPs")) Then
				p_outtotallimitsanctionedps = CType(database.GetParameterValue(command, "@p_OutTotalLimitSanctionedPs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalAmountAdvancedPs")) Then
				p_outtotalamountadvancedps = CType(database.GetParameterValue(command, "@p_OutTotalAmountAdvancedPs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalOutstandingPs")) Then
				p_outtotaloutstandingps = CType(database.GetParameterValue(command, "@p_OutTotalOutstandingPs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalAmountOverduePs")) Then
				p_outtotalamountoverdueps = CType(database.GetParameterValue(command, "@p_OutTotalAmountOverduePs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalNoOfUnitsWs")) Then
				p_outtotalnoofunitsws = CType(database.GetParameterValue(command, "@p_OutTotalNoOfUnitsWs"), Nullable(Of Int32))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalLimitSanctionedWs")) Then
				p_outtotallimitsanctionedws = CType(database.GetParameterValue(command, "@p_OutTotalLimitSanctionedWs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalAmountAdvancedWs")) Then
				p_outtotalamountadvancedws = CType(database.GetParameterValue(command, "@p_OutTotalAmountAdvancedWs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalOutstandingWs")) Then
				p_outtotaloutstandingws = CType(database.GetParameterValue(command, "@p_OutTotalOutstandingWs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalAmountOverdueWs")) Then
				p_outtotalamountoverduews = CType(database.GetParameterValue(command, "@p_OutTotalAmountOverdueWs"), Nullable(Of Decimal))
			End If
			' The percentages come back at the two-decimal scale declared when they were bound.
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutPsPercentageToTotal")) Then
				p_outpspercentagetototal = CType(database.GetParameterValue(command, "@p_OutPsPercentageToTotal"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutWsPercentageToTotal")) Then
				p_outwspercentagetototal = CType(database.GetParameterValue(command, "@p_OutWsPercentageToTotal"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutOverduePsPercentageToTotal")) Then
				p_outoverduepspercentagetototal = CType(database.GetParameterValue(command, "@p_OutOverduePsPercentageToTotal"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutOverdueWsPercentageToTotal")) Then
				p_outoverduewspercentagetototal = CType(database.GetParameterValue(command, "@p_OutOverdueWsPercentageToTotal"), Nullable(Of Decimal))
			End If
			' The non-priority count and the overall outstanding totals are copied under the same
			' non-NULL rule as the rest.
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalNoOfUnitsNonPs")) Then
				p_outtotalnoofunitsnonps = CType(database.GetParameterValue(command, "@p_OutTotalNoOfUnitsNonPs"), Nullable(Of Int32))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalOutstandingNonPs")) Then
				p_outtotaloutstandingnonps = CType(database.GetParameterValue(command, "@p_OutTotalOutstandingNonPs"), Nullable(Of Decimal))
			End If
			If Not IsDBNull(database.GetParameterValue(command, "@p_OutTotalOutstandingAdvances")) Then
				p_outtotaloutstandingadvances = CType(database.GetParameterValue(command, "@p_OutTotalOutstandingAdvances"), Nullable(Of Decimal))
			End If
			' @error is copied last. A procedure that returns no message leaves the caller's
			' string as it was.
			If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
				[error] = CType(database.GetParameterValue(command, "@error"), String)
			End If

			' The DataSet holds whatever result sets the procedure selects. It is separate from
			' the scalar outputs already copied into the ByRef arguments.
			Return results

		Catch ex As Exception
			' An exception from ExecuteDataSet reaches the caller before any ByRef total has been
			' overwritten, so the caller's starting values survive a failed run.
			Throw ex
		Finally
			' As in the principle statement call, the connection is closed here only when no
			' transaction was supplied and a connection is attached and open.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try

	End Function


#End Region
End Class
