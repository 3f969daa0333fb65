' Wraps SQL Server stored procedures as shared functions on the partial class
' SqlStoredProcedureExecutor, and each call returns the procedure's result sets as a DataSet.
' Shorter overloads pass Nothing for the transaction, the connection string name or both, and
' forward to the longest overload. The longest overload picks an Enterprise Library Database and
' builds a stored-procedure command. It turns each Nothing argument into DBNull, runs the command,
' and copies the return value and the @error output back through ByRef parameters. ConfigManager
' supplies the default connection string name and the command timeout that these overloads share.
#Region "Imports"

Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region " Methods "


    ''' <summary>
    ''' Runs Pr_g_UpdateG_GLEntry outside any caller transaction against the default connection by
    ''' forwarding Nothing for both. return_value and error are passed on ByRef, so whatever the
    ''' full overload writes into them reaches this caller unchanged.
    ''' </summary>
    Public Shared Function Pr_g_UpdateG_GLEntry(ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_transactiondate As System.Nullable(Of DateTime), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_userid As System.Nullable(Of Int32), _
                                                ByVal p_xml As String, _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_g_UpdateG_GLEntry(Nothing, return_value, p_transactiondate, p_orgelementid, p_userid, p_xml, [error], debug, Nothing)

        Return dataSet

    End Function

    ''' <summary>
    ''' Runs Pr_g_UpdateG_GLEntry on the database named by connectionStringName with no transaction.
    ''' A Nothing or empty name still selects the ConfigManager default, because the full overload
    ''' tests it with String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function Pr_g_UpdateG_GLEntry(ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_transactiondate As System.Nullable(Of DateTime), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_userid As System.Nullable(Of Int32), _
                                                ByVal p_xml As String, _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

        Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_g_UpdateG_GLEntry(Nothing, return_value, p_transactiondate, p_orgelementid, p_userid, p_xml, [error], debug, connectionStringName)

        Return dataSet

    End Function

    ''' <summary>
    ''' Runs Pr_g_UpdateG_GLEntry inside the caller's transaction on the default connection. The
    ''' caller keeps ownership of the transaction and its connection, which the full overload leaves
    ''' open so the caller can commit or roll back afterwards.
    ''' </summary>
    Public Shared Function Pr_g_UpdateG_GLEntry(ByVal transaction As DbTransaction, _
                                                ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_transactiondate As System.Nullable(Of DateTime), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_userid As System.Nullable(Of Int32), _
                                                ByVal p_xml As String, _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_g_UpdateG_GLEntry(transaction, return_value, p_transactiondate, p_orgelementid, p_userid, p_xml, [error], debug, Nothing)

        Return dataSet

    End Function
    Public Shared Function Pr_g_UpdateG_GLEntry(ByVal transaction As DbTransaction, _
                                                ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_transactiondate As System.Nullable(Of DateTime), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_userid As System.Nullable(Of Int32), _
                                                ByVal p_xml As String, _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

        Dim defaultDatabase As Database

        ' Nothing and an empty string both count as no name. So a caller passing "" or Nothing
        ' gets the database named by ConfigManager.ConnectionStringName, and only a non-empty name
        ' is passed through to DatabaseFactory.
        If (String.IsNullOrEmpty(connectionStringName)) Then

            defaultDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            defaultDatabase = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' GetStoredProcCommand creates a command whose CommandType is StoredProcedure with this
        ' procedure name as its text. Every parameter added below is attached to this command
        ' object.
        Dim command As DbCommand = defaultDatabase.GetStoredProcCommand("Pr_g_UpdateG_GLEntry")

        ' A ReturnValue parameter sends nothing to the server. The value given here is ignored on
        ' the way in, and the procedure's integer RETURN status lands in this parameter once
        ' execution finishes.
        defaultDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' For a Nullable, Is Nothing tests HasValue. A date with a value is sent as is, while an
        ' empty Nullable becomes DBNull.Value so the procedure receives SQL NULL. For example,
        ' p_transactiondate = Nothing arrives as @p_TransactionDate = NULL.
        If (Not p_transactiondate Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)

        Else

            defaultDatabase.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Same mapping as above. An empty p_orgelementid is sent as NULL, and a value such as 12
        ' is sent as the integer 12.
        If (Not p_orgelementid Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else

            defaultDatabase.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If (Not p_userid Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)

        Else

            defaultDatabase.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Only a Nothing string becomes NULL. Any other string, including an empty one, is sent as
        ' a non-Unicode varchar because of DbType.AnsiString.
        If (Not p_xml Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_Xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)

        Else

            defaultDatabase.AddParameter(command, "@p_Xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The size is set after the parameter exists, by looking it up by name in
        ' command.Parameters. SqlClient sends at most Size characters of a variable-length input.
        ' A 9000-character p_xml therefore reaches the procedure as its first 8000 characters.
        command.Parameters("@p_Xml").Size = 8000

        ' InputOutput means the caller's current error text is sent in, and the procedure may
        ' overwrite it. A Nothing error is passed as the value as it stands, so what the server
        ' receives depends on how the library handles Nothing.
        defaultDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Size 4000 bounds both the text sent in and the longest @error value SqlClient reads back
        ' after execution.
        command.Parameters("@error").Size = 4000

        ' The debug flag follows the same Nullable rule: True or False is sent as a bit, and an
        ' empty Nullable is sent as NULL.
        If (Not debug Is Nothing) Then

            defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try


            ' The timeout is applied inside the Try, just before execution. That way the Finally
            ' block still runs if reading ConfigManager.CommandTimeOut or the execution itself
            ' throws.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet

            ' Without a transaction, the library executes on a connection of its own. With one,
            ' the command runs on the transaction's connection, so its changes commit or roll back
            ' with the caller's other work.
            If (transaction Is Nothing) Then
                dataSet = defaultDatabase.ExecuteDataSet(command)

            Else
                dataSet = defaultDatabase.ExecuteDataSet(command, transaction)

            End If

            ' Output values are read only after ExecuteDataSet returns, because SqlClient fills
            ' them once all result sets have been consumed. A DBNull result leaves the caller's
            ' return_value as it was. A procedure that ends with RETURN 0 sets it to 0.
            If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' If the procedure leaves @error NULL, the caller's error string is left untouched
            ' rather than being set to Nothing. Any text the procedure assigns replaces it.
            If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(defaultDatabase.GetParameterValue(command, "@error"), String)
            End If


            ' The DataSet holds one table per result set the procedure produced, filled in the
            ' order the procedure selected them.
            Return dataSet


        Catch ex As System.Exception

            ' Rethrows the exception, so the caller sees the failure. Because both ByRef copies
            ' happen only after a successful execution, return_value and error keep their incoming
            ' values when this path is taken.
            Throw ex

        Finally

            ' Only a connection this method could have opened is closed, which is why a passed
            ' transaction skips this block. Closing the transaction's connection here would cut
            ' off the caller's later commit or rollback. The Nothing and Open checks avoid
            ' touching a connection that was never created or is already closed.
            If ((transaction Is Nothing) _
                        AndAlso (Not command.Connection Is Nothing) _
                        AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then

                command.Connection.Close()

            End If

        End Try

	End Function

    ''' <summary>
    ''' Runs Pr_g_YearEndProcess with no transaction on the default connection. The ByRef
    ''' return_value and error are forwarded so the caller sees what the full overload writes back.
    ''' </summary>
    Public Shared Function Pr_g_YearEndProcess(ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_financialyearid As System.Nullable(Of Int32), _
                                                ByVal p_carryforwardgl As System.Nullable(Of Boolean), _
                                                ByVal p_carryforwardcash As System.Nullable(Of Boolean), _
                                                ByVal p_processedby As System.Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_g_YearEndProcess(Nothing, return_value, p_orgelementid, p_financialyearid, p_carryforwardgl, p_carryforwardcash, p_processedby, [error], debug, Nothing)

        Return dataSet

    End Function

    ''' <summary>
    ''' Runs Pr_g_YearEndProcess on the named connection without a transaction. A Nothing or empty
    ''' name still falls back to the ConfigManager default.
    ''' </summary>
    Public Shared Function Pr_g_YearEndProcess(ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_financialyearid As System.Nullable(Of Int32), _
                                                ByVal p_carryforwardgl As System.Nullable(Of Boolean), _
                                                ByVal p_carryforwardcash As System.Nullable(Of Boolean), _
                                                ByVal p_processedby As System.Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

        Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_g_YearEndProcess(Nothing, return_value, p_orgelementid, p_financialyearid, p_carryforwardgl, p_carryforwardcash, p_processedby, [error], debug, connectionStringName)

        Return dataSet

    End Function

    ''' <summary>
    ''' Runs Pr_g_YearEndProcess inside the caller's transaction on the default connection. The
    ''' caller stays responsible for committing or rolling back and for closing the connection.
    ''' </summary>
    Public Shared Function Pr_g_YearEndProcess(ByVal transaction As DbTransaction, _
                                                ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_financialyearid As System.Nullable(Of Int32), _
                                                ByVal p_carryforwardgl As System.Nullable(Of Boolean), _
                                                ByVal p_carryforwardcash As System.Nullable(Of Boolean), _
                                                ByVal p_processedby As System.Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_g_YearEndProcess(transaction, return_value, p_orgelementid, p_financialyearid, p_carryforwardgl, p_carryforwardcash, p_processedby, [error], debug, Nothing)

        Return dataSet

    End Function
    Public Shared Function Pr_g_YearEndProcess(ByVal transaction As DbTransaction, _
                                                ByRef return_value As System.Nullable(Of Int32), _
                                                ByVal p_orgelementid As System.Nullable(Of Int32), _
                                                ByVal p_financialyearid As System.Nullable(Of Int32), _
                                                ByVal p_carryforwardgl As System.Nullable(Of Boolean), _
                                                ByVal p_carryforwardcash As System.Nullable(Of Boolean), _
                                                ByVal p_processedby As System.Nullable(Of Int32), _
                                                ByRef [error] As String, _
                                                ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

        ' The database choice mirrors the other full overloads: an empty or Nothing
        ' connectionStringName means ConfigManager.ConnectionStringName.
        Dim defaultDatabase As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then

            defaultDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            defaultDatabase = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim command As DbCommand = defaultDatabase.GetStoredProcCommand("Pr_g_YearEndProcess")

        defaultDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Both ids are sent as integers when present and as NULL when the Nullable is empty. For
        ' example, p_financialyearid = 5 with p_orgelementid = Nothing arrives as
        ' @p_financialYearId = 5 and @p_orgElementId = NULL.
        If (Not p_orgelementid Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else

            defaultDatabase.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If (Not p_financialyearid Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)

        Else

            defaultDatabase.AddParameter(command, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Each carry-forward flag has three possible states at the server: True, False, or NULL
        ' when the caller left the Nullable empty.
        If (Not p_carryforwardgl Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_CarryForwardGL", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_carryforwardgl)

        Else

            defaultDatabase.AddParameter(command, "@p_CarryForwardGL", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        If (Not p_carryforwardcash Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_CarryForwardCash", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_carryforwardcash)

        Else

            defaultDatabase.AddParameter(command, "@p_CarryForwardCash", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' p_processedby follows the same Nullable-to-NULL rule as the ids above.
        If (Not p_processedby Is Nothing) Then

            defaultDatabase.AddParameter(command, "@p_ProcessedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_processedby)

        Else

            defaultDatabase.AddParameter(command, "@p_ProcessedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' No input here is a string except @error, so its 4000-character size is the only length
        ' limit set on this command.
        defaultDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        command.Parameters("@error").Size = 4000

        If (Not debug Is Nothing) Then

            defaultDatabase.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            defaultDatabase.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        Try


            ' The timeout comes from the same ConfigManager setting used by the other procedures.
            ' A long-running call is bounded by that shared value, not by a per-procedure one.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet

            If (transaction Is Nothing) Then
                dataSet = defaultDatabase.ExecuteDataSet(command)

            Else
                dataSet = defaultDatabase.ExecuteDataSet(command, transaction)

            End If

            ' The same post-execution copy as in Pr_g_UpdateG_GLEntry. A DBNull return status or
            ' @error leaves the caller's ByRef value as passed in.
            If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@error")) Then
                [error] = CType(defaultDatabase.GetParameterValue(command, "@error"), String)
            End If


            Return dataSet


        Catch ex As System.Exception

            Throw ex

        Finally

            ' The connection is closed here only when this call ran without a caller transaction
            ' and the connection is still open.
            If ((transaction Is Nothing) _
                        AndAlso (Not command.Connection Is Nothing) _
                        AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then

                command.Connection.Close()

            End If

        End Try

	End Function

	''' <summary>
	''' Runs Pr_h_GetDesignations with no transaction on the default connection, forwarding
	''' p_criteria and the ByRef outputs.
	''' </summary>
	Public Shared Function Pr_h_GetDesignations(ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetDesignations(Nothing, return_value, p_criteria, [error], debug, Nothing)

		Return dataSet

	End Function

	''' <summary>
	''' Runs Pr_h_GetDesignations on the named connection. A Nothing or empty name selects the
	''' ConfigManager default.
	''' </summary>
	Public Shared Function Pr_h_GetDesignations(ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetDesignations(Nothing, return_value, p_criteria, [error], debug, connectionStringName)

		Return dataSet

	End Function
	
	''' <summary>
	''' Runs Pr_h_GetDesignations inside the caller's transaction, leaving its connection open
	''' afterwards.
	''' </summary>
	Public Shared Function Pr_h_GetDesignations(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetDesignations(transaction, return_value, p_criteria, [error], debug, Nothing)

		Return dataSet

	End Function
	Public Shared Function Pr_h_GetDesignations(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim defaultDatabase As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then

			defaultDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			defaultDatabase = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim command As DbCommand = defaultDatabase.GetStoredProcCommand("Pr_h_GetDesignations")

		defaultDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' A Nothing criteria string is sent as NULL. Any other value, including an empty string,
		' is sent as varchar.
		If (Not p_criteria Is Nothing) Then

			defaultDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)

		Else

			defaultDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		' Only 100 characters of criteria reach the procedure. A 150-character p_criteria is cut
		' to its first 100 before it is sent.
		command.Parameters("@p_Criteria").Size = 100

		defaultDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

		command.Parameters("@error").Size = 4000

		If (Not debug Is Nothing) Then

			defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

		Else

			defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		Try


			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSet As DataSet

			' Choosing ExecuteDataSet with or without the transaction decides whether the Finally
			' block below may close the connection.
			If (transaction Is Nothing) Then
				dataSet = defaultDatabase.ExecuteDataSet(command)

			Else
				dataSet = defaultDatabase.ExecuteDataSet(command, transaction)

			End If

			' Output values are copied only after the DataSet has been filled, when SqlClient has
			' set them.
			If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If

			If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@error")) Then
				[error] = CType(defaultDatabase.GetParameterValue(command, "@error"), String)
			End If


			Return dataSet


		Catch ex As System.Exception

			Throw ex

		Finally

			' Without a transaction, the connection is closed here if it is still open. With a
			' transaction it is left to the caller.
			If ((transaction Is Nothing) _
						AndAlso (Not command.Connection Is Nothing) _
						AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then

				command.Connection.Close()

			End If

		End Try

	End Function

	''' <summary>
	''' Runs Pr_h_GetEmployeesList with no transaction on the default connection.
	''' </summary>
	Public Shared Function Pr_h_GetEmployeesList(ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetEmployeesList(Nothing, return_value, p_criteria, [error], debug, Nothing)

		Return dataSet

	End Function

	''' <summary>
	''' Runs Pr_h_GetEmployeesList on the named connection, falling back to the default for a
	''' Nothing or empty name.
	''' </summary>
	Public Shared Function Pr_h_GetEmployeesList(ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetEmployeesList(Nothing, return_value, p_criteria, [error], debug, connectionStringName)

		Return dataSet

	End Function
	
	''' <summary>
	''' Runs Pr_h_GetEmployeesList inside the caller's transaction, so the read shares that
	''' transaction's connection.
	''' </summary>
	Public Shared Function Pr_h_GetEmployeesList(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetEmployeesList(transaction, return_value, p_criteria, [error], debug, Nothing)

		Return dataSet

	End Function
	''' <summary>
	''' Full overload for Pr_h_GetEmployeesList. It has the same shape as Pr_h_GetDesignations, but
	''' allows a longer criteria string.
	''' </summary>
	Public Shared Function Pr_h_GetEmployeesList(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_criteria As String, _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim defaultDatabase As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then

			defaultDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			defaultDatabase = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim command As DbCommand = defaultDatabase.GetStoredProcCommand("Pr_h_GetEmployeesList")

		defaultDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		If (Not p_criteria Is Nothing) Then

			defaultDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)

		Else

			defaultDatabase.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		' Here criteria may be up to 1000 characters, compared with 100 for Pr_h_GetDesignations.
		' A 1200-character value reaches the procedure as its first 1000 characters.
		command.Parameters("@p_Criteria").Size = 1000

		defaultDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

		command.Parameters("@error").Size = 4000

		If (Not debug Is Nothing) Then

			defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

		Else

			defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		Try


			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSet As DataSet

			If (transaction Is Nothing) Then
				dataSet = defaultDatabase.ExecuteDataSet(command)

			Else
				dataSet = defaultDatabase.ExecuteDataSet(command, transaction)

			End If

			' A NULL return status keeps the caller's return_value. Any integer the procedure
			' returns replaces it.
			If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If

			If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@error")) Then
				[error] = CType(defaultDatabase.GetParameterValue(command, "@error"), String)
			End If


			Return dataSet


		Catch ex As System.Exception

			Throw ex

		Finally

			' Closes the connection only for calls made without a transaction, and only when it is
			' still open.
			If ((transaction Is Nothing) _
						AndAlso (Not command.Connection Is Nothing) _
						AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then

				command.Connection.Close()

			End If

		End Try

	End Function

	''' <summary>
	''' Runs Pr_h_GetLeaveApplications with no transaction on the default connection.
	''' </summary>
	Public Shared Function Pr_h_GetLeaveApplications(ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_considercanceledleaves As System.Nullable(Of Boolean), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetLeaveApplications(Nothing, return_value, p_considercanceledleaves, [error], debug, Nothing)

		Return dataSet

	End Function

	''' <summary>
	''' Runs Pr_h_GetLeaveApplications on the named connection, using the default when the name is
	''' Nothing or empty.
	''' </summary>
	Public Shared Function Pr_h_GetLeaveApplications(ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_considercanceledleaves As System.Nullable(Of Boolean), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetLeaveApplications(Nothing, return_value, p_considercanceledleaves, [error], debug, connectionStringName)

		Return dataSet

	End Function
	
	''' <summary>
	''' Runs Pr_h_GetLeaveApplications inside the caller's transaction, leaving its connection open.
	''' </summary>
	Public Shared Function Pr_h_GetLeaveApplications(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_considercanceledleaves As System.Nullable(Of Boolean), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetLeaveApplications(transaction, return_value, p_considercanceledleaves, [error], debug, Nothing)

		Return dataSet

	End Function
	Public Shared Function Pr_h_GetLeaveApplications(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByVal p_considercanceledleaves As System.Nullable(Of Boolean), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim defaultDatabase As Database

		If (String.IsNullOrEmpty(connectionStringName)) Then

			defaultDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

		Else

			defaultDatabase = DatabaseFactory.CreateDatabase(connectionStringName)

		End If

		Dim command As DbCommand = defaultDatabase.GetStoredProcCommand("Pr_h_GetLeaveApplications")

		defaultDatabase.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

		' p_considercanceledleaves reaches the procedure as True, False, or NULL when the caller
		' passes an empty Nullable.
		If (Not p_considercanceledleaves Is Nothing) Then

			defaultDatabase.AddParameter(command, "@p_ConsiderCanceledLeaves", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_considercanceledleaves)

		Else

			defaultDatabase.AddParameter(command, "@p_ConsiderCanceledLeaves", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		defaultDatabase.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

		command.Parameters("@error").Size = 4000

		If (Not debug Is Nothing) Then

			defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

		Else

			defaultDatabase.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

		End If

		Try


			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim dataSet As DataSet

			If (transaction Is Nothing) Then
				dataSet = defaultDatabase.ExecuteDataSet(command)

			Else
				dataSet = defaultDatabase.ExecuteDataSet(command, transaction)

			End If

			' Both output values are copied back after execution, and each is skipped when the
			' procedure left it NULL.
			If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(defaultDatabase.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If

			If Not IsDBNull(defaultDatabase.GetParameterValue(command, "@error")) Then
				[error] = CType(defaultDatabase.GetParameterValue(command, "@error"), String)
			End If


			Return dataSet


		Catch ex As System.Exception

			Throw ex

		Finally

			' The connection is closed only when it was not supplied through a transaction and is
			' still open.
			If ((transaction Is Nothing) _
						AndAlso (Not command.Connection Is Nothing) _
						AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then

				command.Connection.Close()

			End If

		End Try

	End Function

	''' <summary>
	''' Forwards Pr_h_GetLeaveTypeList with Nothing for the transaction and the connection string
	''' name. Only the ByRef return_value and error and the debug flag are passed on.
	''' </summary>
	Public Shared Function Pr_h_GetLeaveTypeList(ByRef return_value As System.Nullable(Of Int32), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetLeaveTypeList(Nothing, return_value, [error], debug, Nothing)

		Return dataSet

	End Function

	''' <summary>
	''' Forwards Pr_h_GetLeaveTypeList with the caller's connection string name and Nothing for the
	''' transaction.
	''' </summary>
	Public Shared Function Pr_h_GetLeaveTypeList(ByRef return_value As System.Nullable(Of Int32), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean), _
                                                ByVal connectionStringName As String) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetLeaveTypeList(Nothing, return_value, [error], debug, connectionStringName)

		Return dataSet

	End Function
	
	''' <summary>
	''' Forwards Pr_h_GetLeaveTypeList with the caller's transaction and Nothing for the connection
	''' string name. The ByRef outputs flow back through this overload to the caller.
	''' </summary>
	Public Shared Function Pr_h_GetLeaveTypeList(ByVal transaction As DbTransaction, _
												ByRef return_value As System.Nullable(Of Int32), _
												ByRef [error] As String, _
												ByVal debug As System.Nullable(Of Boolean)) As DataSet

		Dim dataSet As DataSet = SqlStoredProcedureExecutor.Pr_h_GetLeaveTypeList(transaction, return_value, [error], debug, Nothing)

		Return dataSet

	End Function
	

#End Region

End Class
