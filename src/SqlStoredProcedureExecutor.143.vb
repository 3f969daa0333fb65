' Wraps stored procedures as shared functions that each return the procedure's result sets as a
' DataSet. Each procedure has short overloads that fill in Nothing for the transaction and/or the
' connection string name and pass everything on to its longest overload. That overload gets a
' Database from Enterprise Library's DatabaseFactory and builds a stored-procedure command. It
' adds a return-value parameter, the procedure's Int32 inputs, a 4000-character @error
' input/output parameter and a @debug flag, then runs the command with or without the caller's
' transaction. After a successful run it copies the return value and @error back through the ByRef
' arguments, and it closes the connection only when no transaction was given. Nothing is shared
' between calls, since each call builds its own Database and command.
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    '''<summary>
	'''Uses ("pr_p_GetOrgElementType"
    '''</summary>
	''' <param name="return_value"></param>
	''' <param name="orgelemetid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
    ''' <returns>a DataSet containing "Table" if multiple resultsets 
    ''' are not returned. </returns>
	 Public Shared Function pr_p_GetOrgElementType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal orgelemetid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		' An empty or Nothing name both fall back to ConfigManager.ConnectionStringName, so "" and
		' Nothing behave the same; any other text must match a configured connection entry or
		' CreateDatabase throws.
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' GetStoredProcCommand marks the command as a stored procedure, so this text is run as a
		' procedure name and not parsed as SQL.
		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetOrgElementType")


		' With ReturnValue direction the procedure's RETURN status is written into this parameter
		' after execution; the value passed in from return_value is not what matters, only what is
		' read back further down.
		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' When the Nullable is empty, DBNull.Value is sent explicitly, because boxing an empty
		' Nullable gives Nothing, which ADO.NET treats as an unset value rather than SQL NULL;
		' e.g. orgelemetid = 17 sends 17, orgelemetid = Nothing sends NULL.
		If orgelemetid.HasValue Then
			db.AddParameter(cmd, "@orgElemetId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelemetid)
		Else
			db.AddParameter(cmd, "@orgElemetId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' InputOutput means the caller's current [error] text is sent in, and whatever the
		' procedure leaves in the parameter is read back after execution.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Variable-length output parameters need a size so the provider can hold the returned
		' text; this caps @error at 4000 characters, so a longer message comes back cut to its
		' first 4000.
		cmd.Parameters("@error").Size = 4000

		' Same Nullable mapping as the id: True or False is sent as given, and Nothing becomes SQL
		' NULL rather than False.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		' The Try covers only execution and reading outputs, so a failure while resolving the
		' Database or adding parameters escapes before the Finally, when this method has not run
		' anything yet.
		Try
			' CommandTimeout is in seconds and is set per command from
			' ConfigManager.CommandTimeOut, so every call here shares the same configured limit.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			' Without a transaction Enterprise Library opens its own connection for this one call;
			' with one, the command runs on the transaction's connection, so it sees that
			' transaction's uncommitted work and is committed or rolled back with it.
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' Output and return values exist only once execution has finished, which is why they
			' are read after ExecuteDataSet; a DBNull result leaves the caller's return_value
			' unchanged, and any other value is converted from Object into Nullable(Of Int32) on
			' assignment.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' If the procedure leaves @error NULL, the caller's original string is kept; e.g.
			' passing "old" and getting NULL back leaves [error] = "old", so a reused variable
			' keeps stale text unless cleared before the call.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If


			' The data adapter names the result tables "Table", "Table1", "Table2" and so on, in
			' the order the procedure returns its result sets.
			Return results
		Catch ex As Exception
			' On failure the exception reaches the caller, and return_value and [error] keep their
			' values from entry because the copy-back steps above were not reached.
			Throw ex
		Finally
			' Only a connection this method owns is closed; a caller's transaction needs its
			' connection to stay open for later commands and for Commit or Rollback.
			If (transaction Is Nothing) Then
				' Checking for Nothing and for the Open state means Close is only called when
				' there is an open connection on the command.
				If Not (cmd.Connection Is Nothing) Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function


	 ''' <summary>
	 ''' Shortest form: no transaction and no connection name, so the call runs on its own
	 ''' connection to the configured default database.
	 ''' </summary>
	 Public Shared Function pr_p_GetOrgEmpData(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetOrgEmpData(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses ("pr_p_GetOrgEmpData"
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns>a DataSet containing "Table" if multiple resultsets 
    ''' are not returned. </returns>
    Public Shared Function pr_p_GetOrgEmpData(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Runs outside any transaction against the named connection entry, or the default entry
        ' when the name is empty.
        Return pr_p_GetOrgEmpData(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Passing Nothing as the name still resolves the default Database to build the command, while
    ''' execution itself happens on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_p_GetOrgEmpData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetOrgEmpData(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetOrgEmpData(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetOrgEmpData")


		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' p_orgelementid = 5 sends 5, and Nothing sends SQL NULL, so the procedure decides what a
		' missing id means.
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The same 4000-character limit applies, so a longer @error text is cut when read back.
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			' The transaction choice also decides who closes the connection in the Finally below.
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			' Return status is copied back only when the procedure produced one; otherwise the
			' caller's value stays.
			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' A NULL @error leaves the caller's string as it was on entry.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If


			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' With a caller transaction the connection is left open for the caller to finish the
			' transaction.
			If (transaction Is Nothing) Then
				If Not (cmd.Connection Is Nothing) Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function


	 ''' <summary>
	 ''' Delegates with no transaction and the default connection name.
	 ''' </summary>
	 Public Shared Function pr_p_GetOrgLCApplication(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetOrgLCApplication(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses ("pr_p_GetOrgLCApplication"
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns>a DataSet containing "Table" if multiple resultsets 
    ''' are not returned. </returns>
    Public Shared Function pr_p_GetOrgLCApplication(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetOrgLCApplication(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction against the default Database.
    ''' </summary>
    Public Shared Function pr_p_GetOrgLCApplication(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetOrgLCApplication(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetOrgLCApplication(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetOrgLCApplication")


		db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Empty Nullable becomes SQL NULL; e.g. Nothing sends NULL instead of leaving the
		' parameter unset.
		If p_orgelementid.HasValue Then
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Caps the text read back from @error at 4000 characters.
		cmd.Parameters("@error").Size = 4000

		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If


		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			' Nothing selects a library-managed connection; otherwise the transaction's connection
			' is used.
			If (transaction Is Nothing) Then
				results = db.ExecuteDataSet(cmd)
			Else
				results = db.ExecuteDataSet(cmd, transaction)
			End If

			If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
			End If


			' Keeps the caller's [error] when the procedure leaves the parameter NULL.
			If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = db.GetParameterValue(cmd, "@error")
			End If


			Return results
		Catch ex As Exception
			Throw ex
		Finally
			' Closes only connections this call opened; a caller's transaction keeps its
			' connection.
			If (transaction Is Nothing) Then
				If Not (cmd.Connection Is Nothing) Then
					If cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End If
		End Try

	End Function


    ''' <summary>
    ''' This procedure takes no input values, so the overloads carry only return_value, [error],
    ''' debug and the optional transaction and connection name.
    ''' </summary>
    Public Shared Function pr_p_GetQuerySanctionedLoanCases(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetQuerySanctionedLoanCases(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetQuerySanctionedLoanCases(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetQuerySanctionedLoanCases(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_p_GetQuerySanctionedLoanCases(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetQuerySanctionedLoanCases(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetQuerySanctionedLoanCases(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetQuerySanctionedLoanCases")


        ' No input parameters sit between the return value and @error here, unlike the other
        ' procedures in this class.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                ' Without a transaction the library opens and uses its own connection for this
                ' single call.
                results = db.ExecuteDataSet(cmd)
            Else
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If


            ' As elsewhere, a NULL @error keeps the caller's previous text.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If Not (cmd.Connection Is Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Argument order is element type id first, then element id; pr_p_GetROOrgElement takes them
    ''' the other way round, and since both are Nullable(Of Int32) a swapped pair still compiles.
    ''' </summary>
    Public Shared Function pr_p_GetROCommittee(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetROCommittee(Nothing, return_value, p_orgelementtypeid, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses ("pr_p_GetROCommittee"
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_orgelementtypeid"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns>a DataSet containing "Table" if multiple resultsets 
    ''' are not returned. </returns>
    Public Shared Function pr_p_GetROCommittee(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection entry with no transaction.
        Return pr_p_GetROCommittee(Nothing, return_value, p_orgelementtypeid, p_orgelementid, [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_p_GetROCommittee(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction, with Nothing meaning the default connection name.
        Return pr_p_GetROCommittee(transaction, return_value, p_orgelementtypeid, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same steps as the other full overloads, with two independent Int32 inputs.
    ''' </summary>
    Public Shared Function pr_p_GetROCommittee(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetROCommittee")


        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each Nullable is mapped on its own; e.g. typeid = 3 and id = Nothing send
        ' @p_OrgElementTypeId 3 and @p_OrgElementId NULL.
        If p_orgelementtypeid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementtypeid)
        Else
            db.AddParameter(cmd, "@p_OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Text returned in @error is limited to 4000 characters.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(cmd)
            Else
                ' The caller's transaction supplies the connection, so this read sees that
                ' transaction's uncommitted changes.
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction passed in means the caller owns the connection, so it is not closed
            ' here.
            If (transaction Is Nothing) Then
                If Not (cmd.Connection Is Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Takes element id before element type id, the reverse of pr_p_GetROCommittee, so check the
    ''' order when switching between the two.
    ''' </summary>
    Public Shared Function pr_p_GetROOrgElement(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetROOrgElement(Nothing, return_value, p_orgelementid, p_orgelementtypeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses ("pr_p_GetROOrgElement"
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="p_orgelementid"></param>
    ''' <param name="p_orgelementtypeid"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns>a DataSet containing "Table" if multiple resultsets 
    ''' are not returned. </returns>
    Public Shared Function pr_p_GetROOrgElement(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetROOrgElement(Nothing, return_value, p_orgelementid, p_orgelementtypeid, [error], debug, connectionStringName)
    End Function


    Public Shared Function pr_p_GetROOrgElement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetROOrgElement(transaction, return_value, p_orgelementid, p_orgelementtypeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetROOrgElement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_orgelementtypeid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetROOrgElement")


        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' id = Nothing sends SQL NULL; e.g. id = 8 with typeid = Nothing sends 8 and NULL.
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementtypeid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementtypeid)
        Else
            db.AddParameter(cmd, "@p_OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' @error read back is capped at 4000 characters.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(cmd)
            Else
                results = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' The return status is converted from Object to Nullable(Of Int32) only when it is
                ' not DBNull.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If


            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it without a caller transaction.
            If (transaction Is Nothing) Then
                If Not (cmd.Connection Is Nothing) Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Delegates with no transaction and the default connection name; the only input is loancaseid.
    ''' </summary>
    Public Shared Function pr_p_GetReportOptionAnnexuresNewLoanApp(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetReportOptionAnnexuresNewLoanApp(Nothing, return_value, loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses ("pr_p_GetReportOptionAnnexuresNewLoanApp"
    ''' </summary>
    ''' <param name="return_value"></param>
    ''' <param name="loancaseid"></param>
    ''' <param name="error"></param>
    ''' <param name="debug"></param>
    ''' <returns>a DataSet containing "Table" if multiple resultsets 
    ''' are not returned. </returns>
    Public Shared Function pr_p_GetReportOptionAnnexuresNewLoanApp(ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes the given connection name on, with no transaction.
        Return pr_p_GetReportOptionAnnexuresNewLoanApp(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs within the caller's transaction, resolving the default connection name because Nothing
    ''' is passed.
    ''' </summary>
    Public Shared Function pr_p_GetReportOptionAnnexuresNewLoanApp(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal loancaseid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetReportOptionAnnexuresNewLoanApp(transaction, return_value, loancaseid, [error], debug, Nothing)
    End Function

End Class
