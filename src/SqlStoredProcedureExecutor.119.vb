' Wraps SQL Server report stored procedures as shared functions that return a DataSet, with each
' procedure getting a group of overloads in its own region. The shorter overloads fill in Nothing
' for the transaction, the connection string name or both, then delegate to the fullest overload.
' The fullest overload picks the database from the given or default connection string name and
' binds every argument as a typed parameter, sending a nullable with no value as DBNull. It runs
' the procedure on its own or inside the caller's transaction, copies the return code and the
' @error text back through ByRef arguments, and returns the result sets. Besides the arguments,
' the only settings these calls read are ConfigManager's default connection string name and its
' command timeout.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_ms_r_getAccountOfOtherBankDetails"
	''' <summary>
	''' Runs the procedure inside the caller's transaction, or on its own when transaction is
	''' Nothing, using the default connection string, because Nothing is passed for the connection
	''' name.
	''' </summary>
	Public Shared Function pr_ms_r_getAccountOfOtherBankDetails( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounttype As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		' Forwards every argument unchanged, so the ByRef return_value and error are updated by
		' the full overload before this one returns.
		Dim ds As DataSet = pr_ms_r_getAccountOfOtherBankDetails( _
			transaction, _
			return_value,p_orgelementid,p_date,p_accounttype,[error],debug, _
			Nothing)

		Return ds

	End Function

	''' <summary>
	''' Does the work for this procedure; connectionStringName may be Nothing or empty to use the
	''' configured default. When a transaction is given, the database built here should match the
	''' transaction's connection, since the command is run on that transaction.
	''' </summary>
	Public Shared Function pr_ms_r_getAccountOfOtherBankDetails( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounttype As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database

		' IsNullOrEmpty treats an empty string like Nothing, so "" also falls back to
		' ConfigManager.ConnectionStringName rather than failing lookup.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The parameters below are added by name; the names, not the order of the AddParameter
		' calls, are what SQL Server matches against the procedure's declared parameters.
		Dim Cmd As DbCommand=db.GetStoredProcCommand("pr_ms_r_getAccountOfOtherBankDetails")

		' A ReturnValue parameter ignores its input, so passing return_value here has no effect;
		' the server's RETURN code is read back after execution.
		db.AddParameter(Cmd,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)

		' A nullable with no value is sent as DBNull.Value, which the procedure sees as SQL NULL;
		' e.g. p_orgelementid = Nothing arrives as @p_orgElementId = NULL.
		If p_orgelementid.HasValue=True Then
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_orgelementid)
		Else
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		If p_date.HasValue=True Then
			db.AddParameter(Cmd,"@p_Date",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,p_date)
		Else
			db.AddParameter(Cmd,"@p_Date",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		If p_accounttype.HasValue=True Then
			db.AddParameter(Cmd,"@p_AccountType",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_accounttype)
		Else
			db.AddParameter(Cmd,"@p_AccountType",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' @error is both sent and returned: the caller's current text goes in, and whatever the
		' procedure leaves in it comes back through the ByRef argument.
		db.AddParameter(Cmd,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
		' An output string parameter needs an explicit Size, otherwise SqlClient rejects a size of
		' zero; 4000 caps the text the procedure can return here.
		Cmd.Parameters("@error").Size = 4000

		' Same null mapping as the inputs above: an unset debug flag reaches the procedure as NULL
		' rather than False.
		If debug.HasValue=True Then
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,debug)
		Else
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If


		Try
		' The timeout comes from configuration and applies to this command only; it is set inside
		' Try so a failure here still runs the Finally block.
		Cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet

			' Without a transaction, Enterprise Library supplies the connection for the call; with
			' one, the command joins the transaction's connection and the caller keeps control of
			' commit and rollback.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(Cmd)
			Else
				ds = db.ExecuteDataSet(Cmd, transaction)
			End If

			' Output values are only available after ExecuteDataSet has read every result set, so
			' these reads must follow the execution. A NULL result leaves the caller's existing
			' return_value untouched instead of clearing it.
			If IsDBNull(db.GetParameterValue(Cmd, "@RETURN_VALUE")) = False Then
				return_value = db.GetParameterValue(Cmd, "@RETURN_VALUE")
			End If

			' As with the return code, a NULL @error keeps the caller's original string; any
			' non-null text overwrites it.
			If IsDBNull(db.GetParameterValue(Cmd, "@error")) = False Then
				[error] = db.GetParameterValue(Cmd, "@error")
			End If

			Return ds

		Catch ex As Exception
			Throw (ex)
		Finally
			' The connection is closed only when no transaction was given; a transaction's
			' connection must stay open for the caller's later commands and for commit or
			' rollback.
			If transaction Is Nothing Then
				If (Not Cmd.Connection Is Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then
					Cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "pr_ms_r_getCWClassificationOfDeposits"
	''' <summary>
	''' Standalone call on the default connection string: both the transaction and
	''' connectionStringName are passed on as Nothing.
	''' </summary>
	Public Shared Function pr_ms_r_getCWClassificationOfDeposits( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounttype As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getCWClassificationOfDeposits( _
			Nothing, _
			return_value,p_orgelementid,p_date,p_accounttype,[error],debug, _
			Nothing)

		Return ds

	End Function

	''' <summary>
	''' Standalone call on a named connection string; an empty or Nothing name still falls back to
	''' the default in the full overload.
	''' </summary>
	Public Shared Function pr_ms_r_getCWClassificationOfDeposits( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounttype As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getCWClassificationOfDeposits( _
			Nothing, _
			return_value,p_orgelementid,p_date,p_accounttype,[error],debug, _
			connectionStringName)

		Return ds

	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string; passing Nothing as
	''' transaction makes it a standalone call.
	''' </summary>
	Public Shared Function pr_ms_r_getCWClassificationOfDeposits( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounttype As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getCWClassificationOfDeposits( _
			transaction, _
			return_value,p_orgelementid,p_date,p_accounttype,[error],debug, _
			Nothing)

		Return ds

	End Function

	Public Shared Function pr_ms_r_getCWClassificationOfDeposits( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounttype As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database

		' Nothing or "" selects ConfigManager.ConnectionStringName; any other value must name a
		' configured connection string.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim Cmd As DbCommand=db.GetStoredProcCommand("pr_ms_r_getCWClassificationOfDeposits")

		' The initial return_value is ignored by a ReturnValue parameter; only the value read
		' after execution matters.
		db.AddParameter(Cmd,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)

		If p_orgelementid.HasValue=True Then
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_orgelementid)
		Else
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		If p_date.HasValue=True Then
			db.AddParameter(Cmd,"@p_Date",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,p_date)
		Else
			db.AddParameter(Cmd,"@p_Date",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		If p_accounttype.HasValue=True Then
			db.AddParameter(Cmd,"@p_AccountType",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_accounttype)
		Else
			db.AddParameter(Cmd,"@p_AccountType",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' The caller's error text is sent in and may be replaced by the procedure's output, which
		' is limited to 4000 characters by the Size set next.
		db.AddParameter(Cmd,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
		Cmd.Parameters("@error").Size = 4000

		If debug.HasValue=True Then
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,debug)
		Else
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If


		Try
		Cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet

			' A Nothing transaction means a standalone execution; otherwise the command runs as
			' part of that transaction.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(Cmd)
			Else
				ds = db.ExecuteDataSet(Cmd, transaction)
			End If

			' Reading output values before execution would give nothing useful, so these reads
			' stay after ExecuteDataSet; NULL results keep the caller's values.
			If IsDBNull(db.GetParameterValue(Cmd, "@RETURN_VALUE")) = False Then
				return_value = db.GetParameterValue(Cmd, "@RETURN_VALUE")
			End If

			If IsDBNull(db.GetParameterValue(Cmd, "@error")) = False Then
				[error] = db.GetParameterValue(Cmd, "@error")
			End If

			Return ds

		Catch ex As Exception
			Throw (ex)
		Finally
			' Only connections not owned by a transaction are closed here, leaving transactional
			' connections open for the caller.
			If transaction Is Nothing Then
				If (Not Cmd.Connection Is Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then
					Cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted"
	''' <summary>
	''' Takes an account head rather than an account type. It runs standalone on the default
	''' connection string, with Nothing forwarded for both the transaction and the connection name.
	''' </summary>
	Public Shared Function pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
			Nothing, _
			return_value,p_orgelementid,p_date,p_accounthead,[error],debug, _
			Nothing)

		Return ds

	End Function

	''' <summary>
	''' Standalone execution on the given connection string name, falling back to the default when
	''' it is Nothing or empty.
	''' </summary>
	Public Shared Function pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
			Nothing, _
			return_value,p_orgelementid,p_date,p_accounthead,[error],debug, _
			connectionStringName)

		Return ds

	End Function

	''' <summary>
	''' Runs inside the given transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
			transaction, _
			return_value,p_orgelementid,p_date,p_accounthead,[error],debug, _
			Nothing)

		Return ds

	End Function

	Public Shared Function pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim Cmd As DbCommand=db.GetStoredProcCommand("pr_ms_r_getDetailsOfReviewsCompletedExtensionGranted")

		db.AddParameter(Cmd,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)

		If p_orgelementid.HasValue=True Then
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_orgelementid)
		Else
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		If p_date.HasValue=True Then
			db.AddParameter(Cmd,"@p_Date",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,p_date)
		Else
			db.AddParameter(Cmd,"@p_Date",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' An unset account head is sent as NULL, leaving the procedure to decide how NULL is
		' treated.
		If p_accounthead.HasValue=True Then
			db.AddParameter(Cmd,"@p_AccountHead",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_accounthead)
		Else
			db.AddParameter(Cmd,"@p_AccountHead",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' @error is input-output; its returned text replaces the ByRef argument only when it is
		' not NULL.
		db.AddParameter(Cmd,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
		Cmd.Parameters("@error").Size = 4000

		If debug.HasValue=True Then
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,debug)
		Else
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If


		Try
		Cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet

			' Standalone when transaction is Nothing; otherwise the command runs on the
			' transaction's connection.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(Cmd)
			Else
				ds = db.ExecuteDataSet(Cmd, transaction)
			End If

			' Both output reads follow execution; a NULL result leaves the caller's ByRef value as
			' it was.
			If IsDBNull(db.GetParameterValue(Cmd, "@RETURN_VALUE")) = False Then
				return_value = db.GetParameterValue(Cmd, "@RETURN_VALUE")
			End If

			If IsDBNull(db.GetParameterValue(Cmd, "@error")) = False Then
				[error] = db.GetParameterValue(Cmd, "@error")
			End If

			Return ds

		Catch ex As Exception
			Throw (ex)
		Finally
			' Closing is skipped for transactional calls so the caller's connection stays usable.
			If transaction Is Nothing Then
				If (Not Cmd.Connection Is Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then
					Cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "pr_ms_r_getExpiryDateWiseLoanReport"
	''' <summary>
	''' Takes an expiry-date range and a loan-amount range instead of a single date, and runs
	''' standalone on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_getExpiryDateWiseLoanReport( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_fromexpirydate As Nullable(Of Date) _
	,ByVal p_toexpirydate As Nullable(Of Date) _
	,ByVal p_fromloanamount As Nullable(Of Decimal) _
	,ByVal p_toloanamount As Nullable(Of Decimal) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getExpiryDateWiseLoanReport( _
			Nothing, _
			return_value,p_orgelementid,p_fromexpirydate,p_toexpirydate,p_fromloanamount,p_toloanamount,[error],debug, _
			Nothing)

		Return ds

	End Function

	''' <summary>
	''' Standalone execution on the named connection string, or on the default when the name is
	''' Nothing or empty.
	''' </summary>
	Public Shared Function pr_ms_r_getExpiryDateWiseLoanReport( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_fromexpirydate As Nullable(Of Date) _
	,ByVal p_toexpirydate As Nullable(Of Date) _
	,ByVal p_fromloanamount As Nullable(Of Decimal) _
	,ByVal p_toloanamount As Nullable(Of Decimal) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getExpiryDateWiseLoanReport( _
			Nothing, _
			return_value,p_orgelementid,p_fromexpirydate,p_toexpirydate,p_fromloanamount,p_toloanamount,[error],debug, _
			connectionStringName)

		Return ds

	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_ms_r_getExpiryDateWiseLoanReport( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_fromexpirydate As Nullable(Of Date) _
	,ByVal p_toexpirydate As Nullable(Of Date) _
	,ByVal p_fromloanamount As Nullable(Of Decimal) _
	,ByVal p_toloanamount As Nullable(Of Decimal) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getExpiryDateWiseLoanReport( _
			transaction, _
			return_value,p_orgelementid,p_fromexpirydate,p_toexpirydate,p_fromloanamount,p_toloanamount,[error],debug, _
			Nothing)

		Return ds

	End Function

	''' <summary>
	''' Full overload for the range report; each of the four range bounds is optional on its own, so
	''' e.g. only p_toloanamount = 50000 sends NULL for the other three bounds.
	''' </summary>
	Public Shared Function pr_ms_r_getExpiryDateWiseLoanReport( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_fromexpirydate As Nullable(Of Date) _
	,ByVal p_toexpirydate As Nullable(Of Date) _
	,ByVal p_fromloanamount As Nullable(Of Decimal) _
	,ByVal p_toloanamount As Nullable(Of Decimal) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim Cmd As DbCommand=db.GetStoredProcCommand("pr_ms_r_getExpiryDateWiseLoanReport")

		db.AddParameter(Cmd,"@RETURN_VALUE",DbType.Int32,ParameterDirection.ReturnValue,"",DataRowVersion.Current,return_value)

		If p_orgelementid.HasValue=True Then
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,p_orgelementid)
		Else
			db.AddParameter(Cmd,"@p_orgElementId",DbType.Int32,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' The from and to dates are bound independently; nothing here checks that from comes
		' before to.
		If p_fromexpirydate.HasValue=True Then
			db.AddParameter(Cmd,"@p_FromExpiryDate",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,p_fromexpirydate)
		Else
			db.AddParameter(Cmd,"@p_FromExpiryDate",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		If p_toexpirydate.HasValue=True Then
			db.AddParameter(Cmd,"@p_ToExpiryDate",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,p_toexpirydate)
		Else
			db.AddParameter(Cmd,"@p_ToExpiryDate",DbType.DateTime,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' Decimal amounts are bound as DbType.Currency, which SqlClient maps to SQL money, so the
		' values must fit that type's range and scale.
		If p_fromloanamount.HasValue=True Then
			db.AddParameter(Cmd,"@p_FromLoanAmount",DbType.Currency,ParameterDirection.Input,"",DataRowVersion.Current,p_fromloanamount)
		Else
			db.AddParameter(Cmd,"@p_FromLoanAmount",DbType.Currency,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' The upper amount bound follows the same Currency and NULL rules as the lower one.
		If p_toloanamount.HasValue=True Then
			db.AddParameter(Cmd,"@p_ToLoanAmount",DbType.Currency,ParameterDirection.Input,"",DataRowVersion.Current,p_toloanamount)
		Else
			db.AddParameter(Cmd,"@p_ToLoanAmount",DbType.Currency,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If

		' The @error text is sent in and read back with a 4000-character Size, as in the other
		' procedures.
		db.AddParameter(Cmd,"@error",DbType.AnsiString,ParameterDirection.InputOutput,"",DataRowVersion.Current,[error])
		Cmd.Parameters("@error").Size = 4000

		If debug.HasValue=True Then
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,debug)
		Else
			db.AddParameter(Cmd,"@debug",DbType.Boolean,ParameterDirection.Input,"",DataRowVersion.Current,DBNull.Value)
		End If


		Try
		Cmd.CommandTimeout = ConfigManager.CommandTimeOut

		Dim ds As DataSet

			' Without a transaction the call is standalone; with one, it joins that transaction.
			If transaction Is Nothing Then
				ds = db.ExecuteDataSet(Cmd)
			Else
				ds = db.ExecuteDataSet(Cmd, transaction)
			End If

			' Output values are read only after execution; NULL leaves return_value and error as
			' the caller passed them.
			If IsDBNull(db.GetParameterValue(Cmd, "@RETURN_VALUE")) = False Then
				return_value = db.GetParameterValue(Cmd, "@RETURN_VALUE")
			End If

			If IsDBNull(db.GetParameterValue(Cmd, "@error")) = False Then
				[error] = db.GetParameterValue(Cmd, "@error")
			End If

			Return ds

		Catch ex As Exception
			Throw (ex)
		Finally
			' Only a connection not owned by a transaction is closed.
			If transaction Is Nothing Then
				If (Not Cmd.Connection Is Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then
					Cmd.Connection.Close()
				End If
			End If
		End Try

	End Function

#End Region

#Region "pr_ms_r_getFDCollateralAsSecurityInLoanAdvance"
	''' <summary>
	''' Standalone call on the default connection string, forwarding Nothing for both the
	''' transaction and the connection name to the overload that takes them.
	''' </summary>
	Public Overloads Shared Function pr_ms_r_getFDCollateralAsSecurityInLoanAdvance( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		' All the work is done by the overload that takes a transaction and a connection string
		' name; this wrapper only supplies Nothing for both.
		Dim ds As DataSet = pr_ms_r_getFDCollateralAsSecurityInLoanAdvance( _
			Nothing, _
			return_value,p_orgelementid,p_date,p_accounthead,[error],debug, _
			Nothing)

		Return ds

	End Function

	''' <summary>
	''' Standalone call on the given connection string name, with Nothing forwarded as the
	''' transaction.
	''' </summary>
	Public Overloads Shared Function pr_ms_r_getFDCollateralAsSecurityInLoanAdvance( _
	ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	,ByVal connectionStringName As String _
	) As DataSet

		Dim ds As DataSet = pr_ms_r_getFDCollateralAsSecurityInLoanAdvance( _
			Nothing, _
			return_value,p_orgelementid,p_date,p_accounthead,[error],debug, _
			connectionStringName)

		Return ds

	End Function

	''' <summary>
	''' Runs inside the caller's transaction on the default connection string, forwarding Nothing as
	''' the connection name.
	''' </summary>
	Public Overloads Shared Function pr_ms_r_getFDCollateralAsSecurityInLoanAdvance( _
	ByVal transaction As DbTransaction _
	,ByRef return_value As Nullable(Of Integer) _
	,ByVal p_orgelementid As Nullable(Of Integer) _
	,ByVal p_date As Nullable(Of Date) _
	,ByVal p_accounthead As Nullable(Of Integer) _
	,ByRef [error] As String _
	,ByVal debug As Nullable(Of Boolean) _
	) As DataSet

		' Forwards the transaction and every argument unchanged, so the ByRef return_value and
		' error reflect that call's results.
		Dim ds As DataSet = pr_ms_r_getFDCollateralAsSecurityInLoanAdvance( _
			transaction, _
			return_value,p_orgelementid,p_date,p_accounthead,[error],debug, _
			Nothing)

		Return ds

	End Function

#End Region

End Class
