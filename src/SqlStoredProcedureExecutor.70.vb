' Calls the stored procedures pr_c_LoanRepaymentEMI, pr_c_LoanRepaymentFlat and
' pr_c_LoanRepaymentReducing through the Enterprise Library Database API and returns each call's
' result sets as a DataSet. For EMI and Flat, three thin overloads fill in Nothing for a
' transaction or connection string name the caller did not give and forward to a full overload.
' The full overload picks the database, adds one parameter per argument, runs the command with or
' without the caller's transaction, and copies return and output values back into the ByRef
' arguments. Inputs without a value are sent as DBNull. Outputs the procedure leaves NULL keep the
' caller's earlier value. The connection is closed afterwards only when no transaction was passed.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

       ''' <summary>
       ''' Shortest EMI overload: it runs without a transaction on the configured default connection
       ''' by passing Nothing for both the transaction and the connection string name.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentEMI( _
           ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_instappfreq As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_loanamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_sanctiondate As Nullable(Of DateTime) _
           , ByVal p_noofinstallment As Nullable(Of Decimal) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByRef p_out_installmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
       ) As DataSet
		' return_value, p_out_installmentamount and [error] are handed on by reference, so the
		' values the full overload writes back reach this method's caller unchanged.
		Dim result As DataSet = pr_c_LoanRepaymentEMI( _
               Nothing _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_instappfreq _
           , p_firstinstallmentdate _
           , p_loanamount _
           , p_installmentamount _
           , p_interestrate _
           , p_sanctiondate _
           , p_noofinstallment _
           , p_saverecord _
           , p_out_installmentamount _
           , [error] _
           , debug _
           , Nothing _
           )
		Return result
	End Function

       ''' <summary>
       ''' Like the shortest overload, but the caller picks a named connection string; Nothing or an
       ''' empty name still falls back to the configured default in the full overload.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentEMI( _
           ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_instappfreq As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_loanamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_sanctiondate As Nullable(Of DateTime) _
           , ByVal p_noofinstallment As Nullable(Of Decimal) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByRef p_out_installmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
       ) As DataSet
		Dim result As DataSet = pr_c_LoanRepaymentEMI( _
               Nothing _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_instappfreq _
           , p_firstinstallmentdate _
           , p_loanamount _
           , p_installmentamount _
           , p_interestrate _
           , p_sanctiondate _
           , p_noofinstallment _
           , p_saverecord _
           , p_out_installmentamount _
           , [error] _
           , debug _
           , connectionStringName _
           )
		Return result
	End Function

       ''' <summary>
       ''' Runs the procedure inside the caller's transaction; the Database object is still built
       ''' from the configured default connection name while the command executes on the transaction
       ''' passed in.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentEMI( _
           ByVal transaction As DbTransaction _
           , ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_instappfreq As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_loanamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_sanctiondate As Nullable(Of DateTime) _
           , ByVal p_noofinstallment As Nullable(Of Decimal) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByRef p_out_installmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
       ) As DataSet
		Dim result As DataSet = pr_c_LoanRepaymentEMI( _
               transaction _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_instappfreq _
           , p_firstinstallmentdate _
           , p_loanamount _
           , p_installmentamount _
           , p_interestrate _
           , p_sanctiondate _
           , p_noofinstallment _
           , p_saverecord _
           , p_out_installmentamount _
           , [error] _
           , debug _
           , Nothing _
           )
		Return result
	End Function

       ''' <summary>
       ''' Full EMI overload that the other three reach: it chooses the database, adds the return
       ''' value, each input, the two InputOutput parameters and debug, then executes and copies
       ''' results back into the ByRef arguments.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentEMI( _
                 ByVal transaction As DbTransaction _
           , ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_instappfreq As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_loanamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_sanctiondate As Nullable(Of DateTime) _
           , ByVal p_noofinstallment As Nullable(Of Decimal) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByRef p_out_installmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
       ) As DataSet
		' Both Nothing and "" select ConfigManager.ConnectionStringName; any other text is handed
		' to DatabaseFactory as the name of a configured connection string.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' The parameter names added below are the names under which the procedure receives its
		' values.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_c_LoanRepaymentEMI")
' ReturnValue direction: the procedure's integer return code is read from this parameter after
' execution, and only that later value is copied into return_value.
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' Each nullable input follows the same pattern: with HasValue its value is bound, otherwise
' DBNull.Value is sent so the procedure sees SQL NULL; e.g. p_accountheadid = Nothing arrives as
' NULL, while 12 arrives as 12.
if p_accountheadid.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_accountHeadId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_accountheadid)
else
		db.AddParameter ( _
		command, _
		"@p_accountHeadId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_accountid.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_accountId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_accountid)
else
		db.AddParameter ( _
		command, _
		"@p_accountId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_expirydate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_expiryDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_expirydate)
else
		db.AddParameter ( _
		command, _
		"@p_expiryDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' The frequency is typed Int16 on both sides, so the argument type already limits it to -32768
' through 32767.
if p_instappfreq.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_instAppFreq", _
		DbType.Int16, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_instappfreq)
else
		db.AddParameter ( _
		command, _
		"@p_instAppFreq", _
		DbType.Int16, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_firstinstallmentdate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_firstInstallmentDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_firstinstallmentdate)
else
		db.AddParameter ( _
		command, _
		"@p_firstInstallmentDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' Amounts are bound as DbType.Currency, unlike the interest rate and installment count below,
' which use DbType.Decimal.
if p_loanamount.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_loanAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_loanamount)
else
		db.AddParameter ( _
		command, _
		"@p_loanAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_installmentamount.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_installmentAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_installmentamount)
else
		db.AddParameter ( _
		command, _
		"@p_installmentAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_interestrate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_interestRate", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_interestrate)
else
		db.AddParameter ( _
		command, _
		"@p_interestRate", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' Set after the If/Else so the scale applies whether a value or NULL was bound; the lookup by name
' needs the parameter added just above, and a scale of 2 describes rates such as 10.50.
DirectCast(command.Parameters("@p_interestRate"), IDbDataParameter).Scale = CByte(2)
if p_sanctiondate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_sanctionDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_sanctiondate)
else
		db.AddParameter ( _
		command, _
		"@p_sanctionDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' The installment count is sent as a decimal, with no scale set, unlike the interest rate.
if p_noofinstallment.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_noOfInstallment", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_noofinstallment)
else
		db.AddParameter ( _
		command, _
		"@p_noOfInstallment", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' p_saverecord goes to the procedure as given; this wrapper does nothing different for True or
' False, and Nothing becomes NULL as with the other inputs.
if p_saverecord.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_saveRecord", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_saverecord)
else
		db.AddParameter ( _
		command, _
		"@p_saveRecord", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' InputOutput: the caller's current p_out_installmentamount is sent in, and after execution it is
' replaced only if the procedure returns a non-NULL value.
db.AddParameter(command, "@p_out_installmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_installmentamount)
' [error] is InputOutput as well, so the text the caller holds is sent to the procedure and is
' overwritten only by a non-NULL reply.
db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' Variable-length output strings need an explicit size, so this caps the text that can come back
' in @error at 4000 characters; it must follow the AddParameter call that creates the parameter.
command.Parameters("@error").Size = 4000
if debug.HasValue Then
		db.AddParameter ( _
		command, _
		"@debug", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		debug)
else
		db.AddParameter ( _
		command, _
		"@debug", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
		Try
               ' The timeout comes from configuration and is set before both execution paths, so
               ' it applies with or without a transaction.
               command.CommandTimeout = ConfigManager.CommandTimeOut
               Dim results As DataSet

               ' Without a transaction the library opens its own connection for the call; with
               ' one, the command runs on the transaction's connection, so its work commits or
               ' rolls back with the caller's transaction.
               If transaction Is Nothing Then 'Execute Dataset Normally, If transaction not passed
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If
' Return and output values are read only after ExecuteDataSet has returned; each is copied back
' only when it is not DBNull, so a NULL leaves the caller's variable as it was before the call.
if (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
' The boxed Int32 unboxes directly into Nullable(Of Int32).
return_value = DirectCast(db.GetParameterValue ( _
command _
, "@RETURN_VALUE") _
, Nullable(Of Int32))
End If
' Example: the caller passes Nothing; if the procedure sets 2500.00 the variable becomes 2500.00,
' and if it leaves NULL the variable stays Nothing.
if (Not IsDBNull(db.GetParameterValue(command, "@p_out_installmentAmount"))) Then
p_out_installmentamount = DirectCast(db.GetParameterValue ( _
command _
, "@p_out_installmentAmount") _
, Nullable(Of Decimal))
End If
' CType turns the returned parameter value into the String held by the ByRef [error] argument.
if (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
[error] = CType( _
db.GetParameterValue ( _
command ,"@error") _
, String)
End If
			' The DataSet holds one table for each result set the procedure selects, and none if
			' it selects nothing.
			Return results
		Catch ex As Exception
			' Any failure from execution or from reading parameters goes on to the caller, and the
			' Finally block runs before control leaves this method.
			Throw ex
      Finally

       'Close DB Connection, if no transaction
       If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) Then
           ' This runs only when no transaction was given, because the caller's transaction owns
           ' its connection and still needs it open; the State check skips a connection that is
           ' already closed.
           If (command.Connection.State = ConnectionState.Open) Then
               command.Connection.Close()
           End If
       End If
End Try		

	End Function

       ''' <summary>
       ''' Shortest Flat overload: it passes Nothing for the transaction and the connection string
       ''' name, so the default connection is used with no transaction.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentFlat( _
           ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_installmentapplicationfrequency As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_disbursedamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_disbursementdate As Nullable(Of DateTime) _
           , ByVal p_periodinmonths As Nullable(Of Decimal) _
           , ByVal p_userid As Nullable(Of Int32) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByVal p_effectivedate As Nullable(Of DateTime) _
           , ByRef p_out_emi As Nullable(Of Decimal) _
           , ByRef p_out_principleinstallmentamount As Nullable(Of Decimal) _
           , ByRef p_out_interestinstallmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
       ) As DataSet
		' The three output amounts, [error] and return_value are all passed on by reference, so
		' values set by the full overload reach this caller.
		Dim result As DataSet = pr_c_LoanRepaymentFlat( _
               Nothing _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_installmentapplicationfrequency _
           , p_firstinstallmentdate _
           , p_disbursedamount _
           , p_installmentamount _
           , p_interestrate _
           , p_disbursementdate _
           , p_periodinmonths _
           , p_userid _
           , p_saverecord _
           , p_effectivedate _
           , p_out_emi _
           , p_out_principleinstallmentamount _
           , p_out_interestinstallmentamount _
           , [error] _
           , debug _
           , Nothing _
           )
		Return result
	End Function

       ''' <summary>
       ''' Flat overload for a caller-chosen connection string name; Nothing or "" falls back to the
       ''' configured default in the full overload.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentFlat( _
           ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_installmentapplicationfrequency As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_disbursedamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_disbursementdate As Nullable(Of DateTime) _
           , ByVal p_periodinmonths As Nullable(Of Decimal) _
           , ByVal p_userid As Nullable(Of Int32) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByVal p_effectivedate As Nullable(Of DateTime) _
           , ByRef p_out_emi As Nullable(Of Decimal) _
           , ByRef p_out_principleinstallmentamount As Nullable(Of Decimal) _
           , ByRef p_out_interestinstallmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
       ) As DataSet
		Dim result As DataSet = pr_c_LoanRepaymentFlat( _
               Nothing _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_installmentapplicationfrequency _
           , p_firstinstallmentdate _
           , p_disbursedamount _
           , p_installmentamount _
           , p_interestrate _
           , p_disbursementdate _
           , p_periodinmonths _
           , p_userid _
           , p_saverecord _
           , p_effectivedate _
           , p_out_emi _
           , p_out_principleinstallmentamount _
           , p_out_interestinstallmentamount _
           , [error] _
           , debug _
           , connectionStringName _
           )
		Return result
	End Function

       ''' <summary>
       ''' Flat overload that runs inside the caller's transaction, with the connection string name
       ''' left to the configured default.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentFlat( _
           ByVal transaction As DbTransaction _
           , ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_installmentapplicationfrequency As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_disbursedamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_disbursementdate As Nullable(Of DateTime) _
           , ByVal p_periodinmonths As Nullable(Of Decimal) _
           , ByVal p_userid As Nullable(Of Int32) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByVal p_effectivedate As Nullable(Of DateTime) _
           , ByRef p_out_emi As Nullable(Of Decimal) _
           , ByRef p_out_principleinstallmentamount As Nullable(Of Decimal) _
           , ByRef p_out_interestinstallmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
       ) As DataSet
		Dim result As DataSet = pr_c_LoanRepaymentFlat( _
               transaction _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_installmentapplicationfrequency _
           , p_firstinstallmentdate _
           , p_disbursedamount _
           , p_installmentamount _
           , p_interestrate _
           , p_disbursementdate _
           , p_periodinmonths _
           , p_userid _
           , p_saverecord _
           , p_effectivedate _
           , p_out_emi _
           , p_out_principleinstallmentamount _
           , p_out_interestinstallmentamount _
           , [error] _
           , debug _
           , Nothing _
           )
		Return result
	End Function

       ''' <summary>
       ''' Full Flat overload: it takes the same steps as the EMI one but has more inputs (period,
       ''' user, effective date) and three InputOutput amounts instead of one.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentFlat( _
            ByVal transaction As DbTransaction _
           , ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_installmentapplicationfrequency As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_disbursedamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_disbursementdate As Nullable(Of DateTime) _
           , ByVal p_periodinmonths As Nullable(Of Decimal) _
           , ByVal p_userid As Nullable(Of Int32) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByVal p_effectivedate As Nullable(Of DateTime) _
           , ByRef p_out_emi As Nullable(Of Decimal) _
           , ByRef p_out_principleinstallmentamount As Nullable(Of Decimal) _
           , ByRef p_out_interestinstallmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
       ) As DataSet
		' As in the EMI overload, Nothing or "" selects ConfigManager.ConnectionStringName, and
		' any other value names a configured connection string.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim command As DbCommand = db.GetStoredProcCommand("pr_c_LoanRepaymentFlat")
' The return code is read back after execution; the incoming return_value is not used as a result.
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' Each input binds its value when HasValue is true and DBNull.Value otherwise, so a missing
' argument reaches the procedure as NULL.
if p_accountheadid.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_accountHeadId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_accountheadid)
else
		db.AddParameter ( _
		command, _
		"@p_accountHeadId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_accountid.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_accountId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_accountid)
else
		db.AddParameter ( _
		command, _
		"@p_accountId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_expirydate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_expiryDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_expirydate)
else
		db.AddParameter ( _
		command, _
		"@p_expiryDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_installmentapplicationfrequency.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_installmentApplicationFrequency", _
		DbType.Int16, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_installmentapplicationfrequency)
else
		db.AddParameter ( _
		command, _
		"@p_installmentApplicationFrequency", _
		DbType.Int16, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_firstinstallmentdate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_firstInstallmentDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_firstinstallmentdate)
else
		db.AddParameter ( _
		command, _
		"@p_firstInstallmentDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' The disbursed amount is bound as DbType.Currency, like the installment amount below.
if p_disbursedamount.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_disbursedAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_disbursedamount)
else
		db.AddParameter ( _
		command, _
		"@p_disbursedAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_installmentamount.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_installmentAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_installmentamount)
else
		db.AddParameter ( _
		command, _
		"@p_installmentAmount", _
		DbType.Currency, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_interestrate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_interestRate", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_interestrate)
else
		db.AddParameter ( _
		command, _
		"@p_interestRate", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' The scale is set after the If/Else so it applies to both a value and NULL; rates are described
' with two decimal places, e.g. 9.75.
DirectCast(command.Parameters("@p_interestRate"), IDbDataParameter).Scale = CByte(2)
if p_disbursementdate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_disbursementDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_disbursementdate)
else
		db.AddParameter ( _
		command, _
		"@p_disbursementDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' Months are a decimal rather than an integer, so fractional periods can be passed.
if p_periodinmonths.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_periodInMonths", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_periodinmonths)
else
		db.AddParameter ( _
		command, _
		"@p_periodInMonths", _
		DbType.Decimal, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' The period also gets a scale of 2, for values such as 18.50 months; like the rate, it must come
' after the parameter is added.
DirectCast(command.Parameters("@p_periodInMonths"), IDbDataParameter).Scale = CByte(2)
if p_userid.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_UserId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_userid)
else
		db.AddParameter ( _
		command, _
		"@p_UserId", _
		DbType.Int32, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_saverecord.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_saveRecord", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_saverecord)
else
		db.AddParameter ( _
		command, _
		"@p_saveRecord", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
if p_effectivedate.HasValue Then
		db.AddParameter ( _
		command, _
		"@p_EffectiveDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		p_effectivedate)
else
		db.AddParameter ( _
		command, _
		"@p_EffectiveDate", _
		DbType.DateTime, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
' The three amounts are InputOutput: each sends the caller's current value and is replaced only
' when the procedure returns a non-NULL value for it.
db.AddParameter(command, "@p_out_EMI", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_emi)
db.AddParameter(command, "@p_out_principleInstallmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_principleinstallmentamount)
db.AddParameter(command, "@p_out_interestInstallmentAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestinstallmentamount)
' [error] is sent in and read back in the same way as in the EMI call.
db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' Sets the buffer for the returned message; text beyond 4000 characters cannot come back through
' @error.
command.Parameters("@error").Size = 4000
if debug.HasValue Then
		db.AddParameter ( _
		command, _
		"@debug", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		debug)
else
		db.AddParameter ( _
		command, _
		"@debug", _
		DbType.Boolean, _
		ParameterDirection.Input, _
		"", _
		DataRowVersion.Current, _
		DbNull.Value)
end if
		Try
               ' The configured timeout covers both the transactional and the non-transactional
               ' execution below.
               command.CommandTimeout = ConfigManager.CommandTimeOut
               Dim results As DataSet

               ' With a transaction, the command runs on that transaction's connection and its
               ' work becomes part of it; without one, the library opens a connection for this
               ' call.
               If transaction Is Nothing Then 'Execute Dataset Normally, If transaction not passed
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If
' Outputs can be read only after execution finishes; each DBNull check keeps the caller's earlier
' value when the procedure returned NULL.
if (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
return_value = DirectCast(db.GetParameterValue ( _
command _
, "@RETURN_VALUE") _
, Nullable(Of Int32))
End If
' Example: the caller passes p_out_emi = Nothing; the procedure returns 1234.56, so p_out_emi
' becomes 1234.56, while the other outputs are handled the same way, one at a time.
if (Not IsDBNull(db.GetParameterValue(command, "@p_out_EMI"))) Then
p_out_emi = DirectCast(db.GetParameterValue ( _
command _
, "@p_out_EMI") _
, Nullable(Of Decimal))
End If
if (Not IsDBNull(db.GetParameterValue(command, "@p_out_principleInstallmentAmount"))) Then
p_out_principleinstallmentamount = DirectCast(db.GetParameterValue ( _
command _
, "@p_out_principleInstallmentAmount") _
, Nullable(Of Decimal))
End If
if (Not IsDBNull(db.GetParameterValue(command, "@p_out_interestInstallmentAmount"))) Then
p_out_interestinstallmentamount = DirectCast(db.GetParameterValue ( _
command _
, "@p_out_interestInstallmentAmount") _
, Nullable(Of Decimal))
End If
' A NULL message leaves [error] with whatever text the caller passed in.
if (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
[error] = CType( _
db.GetParameterValue ( _
command ,"@error") _
, String)
End If
			' The caller gets the procedure's result sets along with the updated ByRef values.
			Return results
		Catch ex As Exception
			' Errors go on to the caller after the Finally block below has run.
			Throw ex
      Finally

       'Close DB Connection, if no transaction
       If ((transaction Is Nothing) AndAlso (Not command.Connection Is Nothing)) Then
           ' A caller-supplied transaction keeps its connection open; only the connection used
           ' without a transaction is closed here, and only if it is still open.
           If (command.Connection.State = ConnectionState.Open) Then
               command.Connection.Close()
           End If
       End If
End Try		

	End Function

       ''' <summary>
       ''' Reducing overload without a transaction or connection name; compared with Flat it adds
       ''' p_interestcompoundingfrequency, an Int16 that sits next to the installment application
       ''' frequency.
       ''' </summary>
       Public Shared Function pr_c_LoanRepaymentReducing( _
           ByRef return_value As Nullable(Of Int32) _
           , ByVal p_accountheadid As Nullable(Of Int32) _
           , ByVal p_accountid As Nullable(Of Int32) _
           , ByVal p_expirydate As Nullable(Of DateTime) _
           , ByVal p_installmentapplicationfrequency As Nullable(Of Int16) _
           , ByVal p_interestcompoundingfrequency As Nullable(Of Int16) _
           , ByVal p_firstinstallmentdate As Nullable(Of DateTime) _
           , ByVal p_disbursedamount As Nullable(Of Decimal) _
           , ByVal p_installmentamount As Nullable(Of Decimal) _
           , ByVal p_interestrate As Nullable(Of Decimal) _
           , ByVal p_disbursementdate As Nullable(Of DateTime) _
           , ByVal p_periodinmonths As Nullable(Of Decimal) _
           , ByVal p_userid As Nullable(Of Int32) _
           , ByVal p_saverecord As Nullable(Of Boolean) _
           , ByVal p_effectivedate As Nullable(Of DateTime) _
           , ByRef p_out_emi As Nullable(Of Decimal) _
           , ByRef p_out_principleinstallmentamount As Nullable(Of Decimal) _
           , ByRef p_out_interestinstallmentamount As Nullable(Of Decimal) _
           , ByRef [error] As String _
           , ByVal debug As Nullable(Of Boolean) _
       ) As DataSet
		' Forwards every argument in order, adding Nothing for the transaction first and Nothing
		' for the connection string name last, so the configured default connection is used with
		' no transaction.
		Dim result As DataSet = pr_c_LoanRepaymentReducing( _
               Nothing _
               , return_value _
           , p_accountheadid _
           , p_accountid _
           , p_expirydate _
           , p_installmentapplicationfrequency _
           , p_interestcompoundingfrequency _
           , p_firstinstallmentdate _
           , p_disbursedamount _
           , p_installmentamount _
           , p_interestrate _
           , p_disbursementdate _
           , p_periodinmonths _
           , p_userid _
           , p_saverecord _
           , p_effectivedate _
           , p_out_emi _
           , p_out_principleinstallmentamount _
           , p_out_interestinstallmentamount _
           , [error] _
           , debug _
           , Nothing _
           )
		' The returned DataSet and the ByRef outputs come straight from the overload called above.
		Return result
	End Function

End Class
