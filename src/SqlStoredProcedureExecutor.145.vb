' Runs stored procedures as shared functions that return the procedure's result sets as a DataSet
' and copy its return code and output text back through ByRef arguments. Most procedures have
' several overloads: the shorter ones pass Nothing for the transaction, the connection string
' name, or both, and forward to the seven-argument form, which does all the work. That form picks
' a Database from the given connection string name or the configured default, builds the parameter
' list, and runs the command inside or outside the caller's transaction. It then reads the output
' parameters, closing the connection itself only when no transaction was supplied.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

	Public Shared Function pr_p_GetReportOptionSchemeDetails(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		' A null or empty name falls back to the configured default, so passing "" behaves the
		' same as passing Nothing.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetReportOptionSchemeDetails")
		' The value given for a ReturnValue parameter is not sent to the server; it only reserves
		' the slot that receives the procedure's RETURN code.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		' A Nothing Nullable is sent as DBNull.Value because ADO.NET treats a parameter whose
		' Value is null as not supplied, which fails for a procedure parameter with no default,
		' while DBNull sends SQL NULL.
		If schemeid IsNot Nothing Then
			db.AddParameter(cmd, "@schemeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, schemeid)
		Else
			db.AddParameter(cmd, "@schemeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' InputOutput means the caller's current [error] text is sent to the procedure and comes
		' back either unchanged or replaced by whatever the procedure assigns.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		' Variable-length output parameters need a nonzero Size before execution. The value 4000
		' also caps the returned text, so a longer message comes back cut to 4000 characters.
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Dim result As DataSet
		Try
			' The timeout comes from configuration rather than from the caller and applies to this
			' command only.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction the library opens a connection for the call and closes it once
			' the DataSet is filled. With one, the command runs on the transaction's connection,
			' so committing or rolling back stays with the caller.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' Return and output values are only available after every result set has been read,
			' which ExecuteDataSet has already done here. When a value is DBNull the ByRef
			' argument is left exactly as the caller passed it.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			' Example: a caller passing [error] = "" gets the procedure's message back if it set
			' one. It gets "" again if the procedure left the parameter alone, because the input
			' value round-trips through the InputOutput parameter.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this method is responsible for is closed; a caller's transaction
			' needs its connection to stay open for later commands. The Nothing and State checks
			' cover a command that never got a connection or whose connection the library already
			' closed.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, forwarding to the seven-argument form
	''' below.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientHead(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexCoefficientHead(Nothing, return_value, schemepurposeid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' Uses no transaction with an explicit connection string name; Nothing or "" still selects the
	''' default.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientHead(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexCoefficientHead(Nothing, return_value, schemepurposeid, return_query, [error], debug, connectionStringName)
		Return result
	End Function

	''' <summary>
	''' Runs within the caller's transaction. The Database is still created from the default
	''' connection string name, while execution uses the transaction's connection.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientHead(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexCoefficientHead(transaction, return_value, schemepurposeid, return_query, [error], debug, Nothing)
		Return result
	End Function

	Public Shared Function pr_p_GetSBQAnnexCoefficientHead(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQAnnexCoefficientHead")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		' A Nothing schemepurposeid reaches the procedure as SQL NULL rather than being left out,
		' so the command always carries all five parameters.
		If schemepurposeid IsNot Nothing Then
			db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, schemepurposeid)
		Else
			db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' @Return_Query is InputOutput with the same 4000-character limit as @error, so the
		' caller's incoming text is sent in and a longer result is cut to 4000.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		cmd.Parameters("@Return_Query").Size = 4000
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Dim result As DataSet
		Try
			' Set before execution, because the command object is only run once per call.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			' Each output is checked for DBNull separately, so a NULL @Return_Query leaves
			' return_query untouched while @error can still be copied back.
			If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Same ownership rule as above: a caller-supplied transaction keeps its connection
			' open.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, forwarding to the seven-argument form
	''' below.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientItem(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexCoefficientItem(Nothing, return_value, schemepurposeid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' An explicit connection string name without a transaction; an empty name still means the
	''' default.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientItem(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexCoefficientItem(Nothing, return_value, schemepurposeid, return_query, [error], debug, connectionStringName)
		Return result
	End Function

	''' <summary>
	''' Runs in the caller's transaction against the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientItem(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexCoefficientItem(transaction, return_value, schemepurposeid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' Runs pr_p_GetSBQAnnexCoefficientItem with the same parameter list as
	''' pr_p_GetSBQAnnexCoefficientHead. The two differ only in the procedure name given to
	''' GetStoredProcCommand, so a parameter change to one procedure does not carry over to the
	''' other.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexCoefficientItem(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQAnnexCoefficientItem")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		If schemepurposeid IsNot Nothing Then
			db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, schemepurposeid)
		Else
			db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's return_query text is sent in as the starting value of @Return_Query and may
		' be returned unchanged.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		cmd.Parameters("@Return_Query").Size = 4000
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Dim result As DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Choosing the overload by transaction decides who owns the connection, which the
			' Finally block relies on.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			' A DBNull @Return_Query leaves return_query as passed in.
			If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when the library opened it for this call.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, forwarding to the seven-argument form
	''' below.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexRowFormula(ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexRowFormula(Nothing, return_value, annexid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' An explicit connection string name without a transaction.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexRowFormula(ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexRowFormula(Nothing, return_value, annexid, return_query, [error], debug, connectionStringName)
		Return result
	End Function

	''' <summary>
	''' Runs in the caller's transaction using the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexRowFormula(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexRowFormula(transaction, return_value, annexid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' Runs pr_p_GetSBQAnnexRowFormula, keyed by annexid instead of a scheme purpose id; output
	''' handling matches the other procedures.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexRowFormula(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), annexid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQAnnexRowFormula")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		' A Nothing annexid is sent as SQL NULL through DBNull.Value.
		If annexid IsNot Nothing Then
			db.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, annexid)
		Else
			db.AddParameter(cmd, "@annexId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		' The 4000-character Size must be set after AddParameter, because that overload takes no
		' size argument.
		cmd.Parameters("@Return_Query").Size = 4000
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Dim result As DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			' Output values are read only after ExecuteDataSet has consumed all result sets.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection owned by this call is closed.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, forwarding to the seven-argument form
	''' below.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexes(Nothing, return_value, schemepurposeid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' An explicit connection string name without a transaction; "" falls back to the default.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexes(ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexes(Nothing, return_value, schemepurposeid, return_query, [error], debug, connectionStringName)
		Return result
	End Function

	''' <summary>
	''' Runs in the caller's transaction using the default connection string name.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQAnnexes(transaction, return_value, schemepurposeid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' Runs pr_p_GetSBQAnnexes for one scheme purpose id and returns its result sets plus the three
	''' ByRef outputs.
	''' </summary>
	Public Shared Function pr_p_GetSBQAnnexes(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), schemepurposeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQAnnexes")
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
		If schemepurposeid IsNot Nothing Then
			db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, schemepurposeid)
		Else
			db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		' As in the procedures above, @Return_Query and @error each carry the caller's text in and
		' at most 4000 characters out.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, return_query)
		cmd.Parameters("@Return_Query").Size = 4000
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
		End If
		Dim result As DataSet
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' With no transaction the connection is opened and released around this single call.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(cmd)
			Else
				result = db.ExecuteDataSet(cmd, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			' return_query is overwritten only when the procedure returns a non-NULL value.
			If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
			End If
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), String)
			End If
			Return result
		Catch ex As Exception
			Throw ex
		Finally
			' A transaction's connection stays open for the caller's later commands.
			If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Uses no transaction and the default connection string, passing Nothing for both to the
	''' seven-argument pr_p_GetSBQApplicantAddress overload.
	''' </summary>
	Public Shared Function pr_p_GetSBQApplicantAddress(ByRef return_value As System.Nullable(Of Int32), applicantid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQApplicantAddress(Nothing, return_value, applicantid, return_query, [error], debug, Nothing)
		Return result
	End Function

	''' <summary>
	''' Passes the caller's connection string name with no transaction; an empty name selects the
	''' default.
	''' </summary>
	Public Shared Function pr_p_GetSBQApplicantAddress(ByRef return_value As System.Nullable(Of Int32), applicantid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim result As DataSet = pr_p_GetSBQApplicantAddress(Nothing, return_value, applicantid, return_query, [error], debug, connectionStringName)
		Return result
	End Function

	''' <summary>
	''' Passes the caller's transaction and Nothing for the connection string name, so the default
	''' name is used.
	''' </summary>
	Public Shared Function pr_p_GetSBQApplicantAddress(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), applicantid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
		Dim result As DataSet = pr_p_GetSBQApplicantAddress(transaction, return_value, applicantid, return_query, [error], debug, Nothing)
		Return result
	End Function

End Class
