' Calls loan-related stored procedures as shared functions, each returning the procedure's result
' sets as a DataSet. Each shorter overload forwards to a full overload with Nothing for the
' transaction, the connection-string name, or both. The full overload picks a Database by name,
' binds every argument as a typed parameter, runs the command inside or outside the caller's
' transaction, and then copies non-NULL output values back into the ByRef arguments. The only
' state shared between calls is what ConfigManager supplies: the default connection-string name
' and the command timeout.
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor


''' <summary>
''' Full form for the daily-position procedure. Accepts an optional transaction and connection name,
''' and returns the DataSet. It fills the ByRef arguments from the procedure's output parameters.
''' Each ByRef output argument is sent in as the parameter's starting value, because the parameters
''' are InputOutput rather than Output. The caller's current values therefore reach the procedure.
''' </summary>
Public Shared Function pr_x_getLoanAndAdvanceAccountDailyPosition(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_date As System.Nullable(Of DateTime), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByRef p_out_overdueamount As System.Nullable(Of Decimal), _
ByRef p_out_noofinstallmentsoverdue As System.Nullable(Of Integer), _
ByRef p_out_expectedbalance As System.Nullable(Of Decimal), _
ByRef p_out_balance As System.Nullable(Of Decimal), _
ByRef p_out_defaultdate As System.Nullable(Of DateTime), _
ByRef p_out_interestoverdueamount As System.Nullable(Of Decimal), _
ByRef p_out_principleoverdueamount As System.Nullable(Of Decimal), _
ByRef p_out_npamasterid As System.Nullable(Of Integer), _
ByRef p_out_securedpercentage As System.Nullable(Of Decimal), _
ByRef p_out_unsecuredpercentage As System.Nullable(Of Decimal), _
ByRef p_out_securityamount As System.Nullable(Of Decimal), _
ByRef p_out_securedamount As System.Nullable(Of Decimal), _
ByRef p_out_unsecuredamount As System.Nullable(Of Decimal), _
ByRef p_out_securedprovision As System.Nullable(Of Decimal), _
ByRef p_out_unsecuredprovision As System.Nullable(Of Decimal), _
ByVal p_isshowrecord As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet
	' Passing Nothing or an empty string selects the configured default connection. For example,
	' connectionStringName = "" resolves through ConfigManager.ConnectionStringName, not through a
	' lookup of "".
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
	  db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
	  db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	' The procedure name string must match the database object exactly. The command is built with
	' CommandType StoredProcedure, so parameters bind by name.
	Dim cmd = db.GetStoredProcCommand("pr_x_getLoanAndAdvanceAccountDailyPosition")
	' The value given for a ReturnValue parameter is not sent to the server. return_value only
	' receives the procedure's integer RETURN after execution.
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	' An input Nullable without a value is replaced with DBNull.Value so that an explicit SQL NULL
	' is sent. A null parameter Value would instead be treated as not supplied. The same pattern
	' repeats for every optional input below.
	If p_accountid.HasValue Then
		db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	Else
		db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_date.HasValue Then
		db.AddParameter(cmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
	Else
		db.AddParameter(cmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' @error is sent in with the caller's current string and read back afterwards. It lets the
	' procedure report a message alongside the result sets.
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	' A variable-length string output needs an explicit Size. Without one, ADO.NET cannot reserve
	' room for the returned text. The procedure can pass back at most 4000 characters.
	cmd.Parameters("@error").Size = 4000
	If debug.HasValue Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' DbType.Currency maps to the money type. Monetary outputs such as the overdue amount and the
	' balances travel with that type's fixed four decimal places.
	db.AddParameter(cmd, "@p_out_overdueAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_overdueamount)
	db.AddParameter(cmd, "@p_out_NoOfInstallmentsOverdue", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_noofinstallmentsoverdue)
	db.AddParameter(cmd, "@p_out_expectedBalance", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_expectedbalance)
	db.AddParameter(cmd, "@p_out_balance", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_balance)
	db.AddParameter(cmd, "@p_out_defaultDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_defaultdate)
	db.AddParameter(cmd, "@p_out_interestOverdueAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestoverdueamount)
	db.AddParameter(cmd, "@p_out_principleOverdueAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_principleoverdueamount)
	db.AddParameter(cmd, "@p_out_npaMasterId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_npamasterid)
	' The two percentage outputs use Decimal rather than Currency. Their scale is set just after
	' each is added, while the parameter is fetched back by name.
	db.AddParameter(cmd, "@p_out_securedPercentage", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_securedpercentage)
	Dim cmd_p_out_securedPercentage As IDbDataParameter = CType(cmd.Parameters("@p_out_securedPercentage"), IDbDataParameter)
	' Scale 2 fixes two digits after the decimal point for the exchanged percentage, so a value
	' such as 37.5 travels as 37.50.
	cmd_p_out_securedPercentage.Scale = 2
	db.AddParameter(cmd, "@p_out_unSecuredPercentage", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_unsecuredpercentage)
	Dim cmd_p_out_unSecuredPercentage As IDbDataParameter = CType(cmd.Parameters("@p_out_unSecuredPercentage"), IDbDataParameter)
	cmd_p_out_unSecuredPercentage.Scale = 2
	db.AddParameter(cmd, "@p_out_securityAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_securityamount)
	db.AddParameter(cmd, "@p_out_securedAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_securedamount)
	db.AddParameter(cmd, "@p_out_unSecuredAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_unsecuredamount)
	db.AddParameter(cmd, "@p_out_securedProvision", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_securedprovision)
	db.AddParameter(cmd, "@p_out_unSecuredProvision", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_unsecuredprovision)
	' This optional flag is the last input. Its position in the code does not matter, because
	' stored-procedure parameters bind by name, not by order.
	If p_isshowrecord.HasValue Then
		db.AddParameter(cmd, "@p_isShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowrecord)
	Else
		db.AddParameter(cmd, "@p_isShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	Try
		' The timeout comes from configuration and is set just before execution, so it applies to
		' this call alone.
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		' With no transaction, the Database opens and manages its own connection. With a
		' transaction, the command runs on that transaction's connection, so its work commits or
		' rolls back together with the caller's other statements.
		If transaction Is Nothing Then
		   ds = db.ExecuteDataSet(cmd)
		Else
		   ds = db.ExecuteDataSet(cmd, transaction)
		End If

		' Output and return values are read only after ExecuteDataSet has consumed every result
		' set; ADO.NET fills them at that point. A DBNull result leaves the ByRef argument as the
		' caller set it, so a caller that pre-set return_value to 0 still sees 0 if nothing comes
		' back.
		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If

		' When the procedure leaves @error NULL, the caller's original string stays unchanged. It
		' is not cleared to Nothing.
		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd, "@error"), String)
		End If

		' Each output below follows the same rule. A non-NULL value is unboxed into the matching
		' Nullable and overwrites the argument. A NULL keeps whatever value was passed in, so
		' callers that want "no value" to mean empty should pass Nothing.
		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_overdueAmount")) Then
			p_out_overdueamount = CType(db.GetParameterValue(cmd, "@p_out_overdueAmount"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_NoOfInstallmentsOverdue")) Then
			p_out_noofinstallmentsoverdue = CType(db.GetParameterValue(cmd, "@p_out_NoOfInstallmentsOverdue"), System.Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_expectedBalance")) Then
			p_out_expectedbalance = CType(db.GetParameterValue(cmd, "@p_out_expectedBalance"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_balance")) Then
			p_out_balance = CType(db.GetParameterValue(cmd, "@p_out_balance"), System.Nullable(Of Decimal))
		End If

		' The default date is a DateTime output. When no default applies and the procedure returns
		' NULL, p_out_defaultdate keeps the caller's input rather than becoming Nothing.
		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_defaultDate")) Then
			p_out_defaultdate = CType(db.GetParameterValue(cmd, "@p_out_defaultDate"), System.Nullable(Of DateTime))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_interestOverdueAmount")) Then
			p_out_interestoverdueamount = CType(db.GetParameterValue(cmd, "@p_out_interestOverdueAmount"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_principleOverdueAmount")) Then
			p_out_principleoverdueamount = CType(db.GetParameterValue(cmd, "@p_out_principleOverdueAmount"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_npaMasterId")) Then
			p_out_npamasterid = CType(db.GetParameterValue(cmd, "@p_out_npaMasterId"), System.Nullable(Of Integer))
		End If

		' The percentage read back here has already been shaped to two decimal places by the Scale
		' set when the parameter was bound.
		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_securedPercentage")) Then
			p_out_securedpercentage = CType(db.GetParameterValue(cmd, "@p_out_securedPercentage"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_unSecuredPercentage")) Then
			p_out_unsecuredpercentage = CType(db.GetParameterValue(cmd, "@p_out_unSecuredPercentage"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_securityAmount")) Then
			p_out_securityamount = CType(db.GetParameterValue(cmd, "@p_out_securityAmount"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_securedAmount")) Then
			p_out_securedamount = CType(db.GetParameterValue(cmd, "@p_out_securedAmount"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_unSecuredAmount")) Then
			p_out_unsecuredamount = CType(db.GetParameterValue(cmd, "@p_out_unSecuredAmount"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_securedProvision")) Then
			p_out_securedprovision = CType(db.GetParameterValue(cmd, "@p_out_securedProvision"), System.Nullable(Of Decimal))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_unSecuredProvision")) Then
			p_out_unsecuredprovision = CType(db.GetParameterValue(cmd, "@p_out_unSecuredProvision"), System.Nullable(Of Decimal))
		End If

		' The DataSet holds one table per result set the procedure selected, and it has none if
		' the procedure selects nothing.
		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' The connection is closed here only when this method owns it. A caller's transaction
		' needs its connection to stay open until commit or rollback, so it is never closed here.
		' The Nothing and State checks skip connections the Database has already released.
		If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
			cmd.Connection.Close()
		End If
	End Try
End Function


''' <summary>
''' Shortest form: no transaction and the default connection. It forwards both as Nothing to the
''' full overload at the end of this group.
''' </summary>
Public Shared Function pr_x_getLoanDetails(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_userid As System.Nullable(Of Integer), _
ByVal p_loantype As String, _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet
' ByRef arguments passed through here are updated by the full overload, so callers of this form
' still receive return_value and [error].
Return pr_x_getLoanDetails(Nothing, return_value, p_accountid, p_accountheadid, p_userid, p_loantype, [error], debug, Nothing)
End Function

''' <summary>
''' Lets the caller pick a named connection while running outside any transaction.
''' </summary>
Public Shared Function pr_x_getLoanDetails(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_userid As System.Nullable(Of Integer), _
ByVal p_loantype As String, _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet
Return pr_x_getLoanDetails(Nothing, return_value, p_accountid, p_accountheadid, p_userid, p_loantype, [error], debug, connectionStringName)
End Function

''' <summary>
''' Runs inside the caller's transaction on the default connection. The transaction's connection is
''' used and left open.
''' </summary>
Public Shared Function pr_x_getLoanDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_userid As System.Nullable(Of Integer), _
ByVal p_loantype As String, _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet
Return pr_x_getLoanDetails(transaction, return_value, p_accountid, p_accountheadid, p_userid, p_loantype, [error], debug, Nothing)
End Function

Public Shared Function pr_x_getLoanDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_userid As System.Nullable(Of Integer), _
ByVal p_loantype As String, _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet
	Dim db As Database
	' As above, Nothing or "" falls back to ConfigManager.ConnectionStringName.
	If String.IsNullOrEmpty(connectionStringName) Then
	  db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
	  db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim cmd = db.GetStoredProcCommand("pr_x_getLoanDetails")
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_accountid.HasValue Then
		db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	Else
		db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_accountheadid.HasValue Then
		db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	Else
		db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_userid.HasValue Then
		db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
	Else
		db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' A String has no HasValue, so the null test is on the reference itself. Nothing becomes SQL
	' NULL, while an empty string is sent as an empty value.
	If p_loantype IsNot Nothing Then
		db.AddParameter(cmd, "@p_loanType", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_loantype)
	Else
		db.AddParameter(cmd, "@p_loanType", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The loan type is a fixed-length one-character ANSI parameter. A longer value is cut to its
	' first character when sent, so "AB" arrives as "A", and an empty string is padded to one
	' space by the server's fixed-length type.
	cmd.Parameters("@p_loanType").Size = 1
	' As in the daily-position call, @error is InputOutput with room for 4000 characters, and a
	' NULL reply leaves the caller's string unchanged.
	db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
	cmd.Parameters("@error").Size = 4000
	If debug.HasValue Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		If transaction Is Nothing Then
		   ds = db.ExecuteDataSet(cmd)
		Else
		   ds = db.ExecuteDataSet(cmd, transaction)
		End If

		' Read after all result sets are filled. A NULL return keeps the caller's value.
		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If

		If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd, "@error"), String)
		End If

		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' Closes only a connection this call opened itself. A connection belonging to the caller's
		' transaction stays open.
		If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
			cmd.Connection.Close()
		End If
	End Try
End Function


Public Shared Function pr_x_getLoanProductsDetail(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_fromdate As System.Nullable(Of DateTime), _
ByVal p_todate As System.Nullable(Of DateTime), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByVal debug As System.Nullable(Of Boolean)) As DataSet
Return pr_x_getLoanProductsDetail(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_orgelementid, debug, Nothing)
End Function

Public Shared Function pr_x_getLoanProductsDetail(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_fromdate As System.Nullable(Of DateTime), _
ByVal p_todate As System.Nullable(Of DateTime), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet
Return pr_x_getLoanProductsDetail(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_orgelementid, debug, connectionStringName)
End Function

Public Shared Function pr_x_getLoanProductsDetail(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_fromdate As System.Nullable(Of DateTime), _
ByVal p_todate As System.Nullable(Of DateTime), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByVal debug As System.Nullable(Of Boolean)) As DataSet
Return pr_x_getLoanProductsDetail(transaction, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_orgelementid, debug, Nothing)
End Function

''' <summary>
''' Full form for the loan-products procedure. All six inputs are optional and become SQL NULL when
''' unset, so the procedure sees which filters the caller omitted. Only the return value is copied
''' back.
''' </summary>
Public Shared Function pr_x_getLoanProductsDetail(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), _
ByVal p_accountheadid As System.Nullable(Of Integer), _
ByVal p_accountid As System.Nullable(Of Integer), _
ByVal p_fromdate As System.Nullable(Of DateTime), _
ByVal p_todate As System.Nullable(Of DateTime), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
	  db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
	  db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim cmd = db.GetStoredProcCommand("pr_x_getLoanProductsDetail")
	db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
	If p_accountheadid.HasValue Then
		db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	Else
		db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_accountid.HasValue Then
		db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
	Else
		db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	' The two date bounds are independent. Either can be NULL, and nothing here checks that
	' p_fromdate precedes p_todate; any range rule belongs to the procedure.
	If p_fromdate.HasValue Then
		db.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
	Else
		db.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_todate.HasValue Then
		db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
	Else
		db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If p_orgelementid.HasValue Then
		db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
	Else
		db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	If debug.HasValue Then
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	Else
		db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	End If
	Try
		cmd.CommandTimeout = ConfigManager.CommandTimeOut
		Dim ds As DataSet
		If transaction Is Nothing Then
		   ds = db.ExecuteDataSet(cmd)
		Else
		   ds = db.ExecuteDataSet(cmd, transaction)
		End If

		' A NULL return leaves return_value as the caller passed it.
		If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
		End If

		Return ds
	Catch ex As Exception
		Throw ex
	Finally
		' Leaves a transaction's connection open for the caller to commit or roll back.
		If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
			cmd.Connection.Close()
		End If
	End Try
End Function


''' <summary>
''' Shortest form for the loan-repayment transaction procedure. It takes one repayment id, returns
''' the result sets, and passes return_value and [error] by reference.
''' </summary>
Public Shared Function pr_x_getLoanRepaymentTransactionDetails(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_loanrepaymentid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet
' Forwards with Nothing for both the transaction and the connection name, so it runs outside any
' transaction on the configured default connection.
Return pr_x_getLoanRepaymentTransactionDetails(Nothing, return_value, p_loanrepaymentid, [error], debug, Nothing)
End Function


End Class
