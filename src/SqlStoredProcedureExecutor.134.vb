' These are shared wrappers that run SQL Server stored procedures about committee members,
' committee queries and committee sequence numbers through the Enterprise Library Data block. Each
' procedure has several overloads. The shorter ones fill in Nothing for the transaction and/or the
' connection string name and forward to a longer one. The full overload resolves the database from
' configuration, builds a stored-procedure command and turns each unset input into SQL NULL. It
' then fills a DataSet, copies the return value and any output strings back into the caller's
' ByRef arguments, and closes the connection itself only when no transaction was supplied. ByRef
' arguments are passed straight through each forwarding call, so values written by the full
' overload reach the original caller's variables.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Runs the appraisal grid procedure inside the caller's transaction (or none, when Nothing)
    ''' against the configured default connection. It does this by forwarding to the full overload
    ''' with a Nothing connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeMemberAppraisalGridData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal appraisaltypecode As String, ByVal committeeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Passing Nothing as the connection string name makes the full overload use
        ' ConfigManager.ConnectionStringName. Because return_value and [error] are forwarded
        ' ByRef, the outputs land in the caller's own variables.
        Dim pr_p_GetCommitteeMemberAppraisalGridDataReturn As DataSet = pr_p_GetCommitteeMemberAppraisalGridData(transaction, return_value, appraisaltypecode, committeeid, orgelementid, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberAppraisalGridDataReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberAppraisalGridData
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberAppraisalGridData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal appraisaltypecode As String, ByVal committeeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database = Nothing
        ' Both Nothing and "" fall back to the configured name. For example, passing "" behaves
        ' exactly like passing Nothing, and only a non-empty name selects a different connection
        ' string entry.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command names the procedure directly, so the parameter names added below must match
        ' the procedure's own parameter names.
        Dim storedProcCommand As DbCommand = database.GetStoredProcCommand("pr_p_GetCommitteeMemberAppraisalGridData")
        ' This is a ReturnValue parameter, so the value passed in is not sent to the server. It
        ' only gives the procedure's RETURN status a slot that is read back after execution.
        database.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing string is replaced by DBNull.Value so the procedure receives an explicit SQL
        ' NULL instead of a parameter with no value.
        If (Not (appraisaltypecode) Is Nothing) Then
            database.AddParameter(storedProcCommand, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
        Else
            database.AddParameter(storedProcCommand, "@appraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The parameter is looked up by the exact name used just above, so a rename must change
        ' both places. The declared length is 10 AnsiString characters.
        storedProcCommand.Parameters("@appraisalTypeCode").Size = 10
        ' When HasValue is true the boxed integer is sent. Otherwise SQL NULL is sent, so a caller
        ' cannot tell the procedure "zero" by leaving the value unset.
        If committeeid.HasValue Then
            database.AddParameter(storedProcCommand, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            database.AddParameter(storedProcCommand, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If orgelementid.HasValue Then
            database.AddParameter(storedProcCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            database.AddParameter(storedProcCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's current [error] text is sent in, and whatever the
        ' procedure leaves in it is read back after execution.
        database.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a non-zero Size to carry text back. Here up to
        ' 4000 characters can return.
        storedProcCommand.Parameters("@error").Size = 4000
        ' An unset debug flag is sent as SQL NULL, not as False.
        If debug.HasValue Then
            database.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and is applied to every execution of this
            ' command, with or without a transaction.
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction the data block opens and manages its own connection. With one,
            ' the command runs on the transaction's connection so it joins the caller's unit of
            ' work.
            If (transaction Is Nothing) Then
                returnValue = database.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = database.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has fully loaded the
            ' results. If the procedure returned NULL, return_value keeps whatever the caller
            ' passed in.
            If Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Same rule for @error: a NULL result leaves the caller's [error] string as it was. A
            ' non-NULL result replaces it.
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@error")))) Then
                [error] = CType(database.GetParameterValue(storedProcCommand, "@error"), String)
            End If
            ' The DataSet holds every result set the procedure produced, and its tables are in
            ' result order.
            Return returnValue
        Catch ex As Exception
            ' The exception goes back to the caller, and the Finally block below still runs first.
            Throw ex
        Finally
            ' Cleanup only happens for non-transactional calls. A transaction's connection belongs
            ' to the caller and must stay open for later commands in that transaction.
            If transaction Is Nothing Then
                ' The Nothing check comes before the State check, and AndAlso stops evaluation
                ' early, so a command with no attached connection never throws here.
                If ((Not (storedProcCommand.Connection) Is Nothing) _
                            AndAlso (storedProcCommand.Connection.State = ConnectionState.Open)) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberCommitteeQuery
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberCommitteeQuery(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' The simplest form: no transaction and the default configured connection. Both are
        ' supplied as Nothing to the eight-argument overload.
        Dim pr_p_GetCommitteeMemberCommitteeQueryReturn As DataSet = pr_p_GetCommitteeMemberCommitteeQuery(Nothing, return_value, orgelementid, appraisaltypeid, return_query, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberCommitteeQueryReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberCommitteeQuery
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberCommitteeQuery(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the given connection string name without a transaction. An empty or Nothing name
        ' still falls back to the configured default in the full overload.
        Dim pr_p_GetCommitteeMemberCommitteeQueryReturn As DataSet = pr_p_GetCommitteeMemberCommitteeQuery(Nothing, return_value, orgelementid, appraisaltypeid, return_query, [error], debug, connectionStringName)
        Return pr_p_GetCommitteeMemberCommitteeQueryReturn
    End Function
    
    Public Shared Function pr_p_GetCommitteeMemberCommitteeQuery(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction on the default connection. The caller stays responsible
        ' for committing and closing, because the full overload leaves the connection open when a
        ' transaction is given.
        Dim pr_p_GetCommitteeMemberCommitteeQueryReturn As DataSet = pr_p_GetCommitteeMemberCommitteeQuery(transaction, return_value, orgelementid, appraisaltypeid, return_query, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberCommitteeQueryReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberCommitteeQuery
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberCommitteeQuery(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database = Nothing
        ' Nothing or an empty name selects ConfigManager.ConnectionStringName. Any other text is
        ' used as the connection string entry name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim storedProcCommand As DbCommand = database.GetStoredProcCommand("pr_p_GetCommitteeMemberCommitteeQuery")
        ' Only a slot for the procedure's RETURN status. The incoming return_value is not
        ' transmitted.
        database.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Unset organisation element id becomes SQL NULL. For example, orgelementid = 7 sends 7,
        ' and Nothing sends NULL.
        If orgelementid.HasValue Then
            database.AddParameter(storedProcCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            database.AddParameter(storedProcCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same nullable-to-NULL mapping for the appraisal type id.
        If appraisaltypeid.HasValue Then
            database.AddParameter(storedProcCommand, "@appraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypeid)
        Else
            database.AddParameter(storedProcCommand, "@appraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @Return_Query is InputOutput: the caller's return_query text goes in, and the
        ' procedure's text comes back through the same ByRef argument.
        database.AddParameter(storedProcCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Output text longer than this 4000-character Size cannot be returned through the
        ' parameter.
        storedProcCommand.Parameters("@Return_Query").Size = 4000
        database.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' The parameter is named @Debug here, unlike @debug in the grid procedures. The name
            ' must match this procedure's declaration.
            database.AddParameter(storedProcCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(storedProcCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' With no transaction the data block owns the connection for this call. With one, the
            ' command is bound to the transaction's connection.
            If (transaction Is Nothing) Then
                returnValue = database.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = database.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' The return value is copied only when it is not NULL, so a NULL status leaves the
            ' caller's return_value unchanged.
            If Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' The query text is copied back only when not NULL. For example, if the procedure
            ' leaves @Return_Query NULL, return_query keeps the value the caller sent in.
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@Return_Query")))) Then
                return_query = CType(database.GetParameterValue(storedProcCommand, "@Return_Query"), String)
            End If
            ' The error text follows the same rule, and the three outputs are read independently
            ' of one another.
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@error")))) Then
                [error] = CType(database.GetParameterValue(storedProcCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method, not a caller's transaction, was
            ' responsible for it.
            If transaction Is Nothing Then
                If ((Not (storedProcCommand.Connection) Is Nothing) _
                            AndAlso (storedProcCommand.Connection.State = ConnectionState.Open)) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberEmployeeQuery
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberEmployeeQuery(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByVal editmode As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' No transaction and the default connection. The three nullable ids, the query text and
        ' the error text are forwarded unchanged to the full overload.
        Dim pr_p_GetCommitteeMemberEmployeeQueryReturn As DataSet = pr_p_GetCommitteeMemberEmployeeQuery(Nothing, return_value, orgelementid, committeeid, editmode, return_query, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberEmployeeQueryReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberEmployeeQuery
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberEmployeeQuery(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByVal editmode As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' An explicit connection string name, with no transaction.
        Dim pr_p_GetCommitteeMemberEmployeeQueryReturn As DataSet = pr_p_GetCommitteeMemberEmployeeQuery(Nothing, return_value, orgelementid, committeeid, editmode, return_query, [error], debug, connectionStringName)
        Return pr_p_GetCommitteeMemberEmployeeQueryReturn
    End Function
    
    Public Shared Function pr_p_GetCommitteeMemberEmployeeQuery(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByVal editmode As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' A caller-supplied transaction on the default connection.
        Dim pr_p_GetCommitteeMemberEmployeeQueryReturn As DataSet = pr_p_GetCommitteeMemberEmployeeQuery(transaction, return_value, orgelementid, committeeid, editmode, return_query, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberEmployeeQueryReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberEmployeeQuery
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberEmployeeQuery(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByVal editmode As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database = Nothing
        ' An empty or Nothing name falls back to the configured connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameters added below must use this procedure's own names, including @committeeId
        ' and @EditMode spelled exactly as written.
        Dim storedProcCommand As DbCommand = database.GetStoredProcCommand("pr_p_GetCommitteeMemberEmployeeQuery")
        ' The ReturnValue slot is filled by the procedure's RETURN statement, and its input value
        ' is ignored.
        database.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable id is sent as its value when set and as SQL NULL when unset.
        If orgelementid.HasValue Then
            database.AddParameter(storedProcCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            database.AddParameter(storedProcCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If committeeid.HasValue Then
            database.AddParameter(storedProcCommand, "@committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            database.AddParameter(storedProcCommand, "@committeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' editmode is an integer, not a Boolean. Whatever integer the caller passes is sent
        ' unchanged, and Nothing sends NULL.
        If editmode.HasValue Then
            database.AddParameter(storedProcCommand, "@EditMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, editmode)
        Else
            database.AddParameter(storedProcCommand, "@EditMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The query text is sent in and read back through the same InputOutput parameter.
        database.AddParameter(storedProcCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' 4000 is the largest text that can come back in @Return_Query.
        storedProcCommand.Parameters("@Return_Query").Size = 4000
        database.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcCommand.Parameters("@error").Size = 4000
        ' An unset debug flag becomes SQL NULL.
        If debug.HasValue Then
            database.AddParameter(storedProcCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(storedProcCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' The transaction decides which connection runs the command and who is responsible for
            ' closing it.
            If (transaction Is Nothing) Then
                returnValue = database.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = database.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' A NULL return value leaves return_value as passed in.
            If Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' The query text is overwritten only when the procedure produced a non-NULL value.
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@Return_Query")))) Then
                return_query = CType(database.GetParameterValue(storedProcCommand, "@Return_Query"), String)
            End If
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@error")))) Then
                [error] = CType(database.GetParameterValue(storedProcCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Non-transactional calls close any connection still open on the command.
            ' Transactional calls leave it open for the caller.
            If transaction Is Nothing Then
                If ((Not (storedProcCommand.Connection) Is Nothing) _
                            AndAlso (storedProcCommand.Connection.State = ConnectionState.Open)) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberGridData
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberGridData(ByRef return_value As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Simplest form: no transaction, default connection, one committee id.
        Dim pr_p_GetCommitteeMemberGridDataReturn As DataSet = pr_p_GetCommitteeMemberGridData(Nothing, return_value, committeeid, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberGridDataReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberGridData
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberGridData(ByRef return_value As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named connection, no transaction.
        Dim pr_p_GetCommitteeMemberGridDataReturn As DataSet = pr_p_GetCommitteeMemberGridData(Nothing, return_value, committeeid, [error], debug, connectionStringName)
        Return pr_p_GetCommitteeMemberGridDataReturn
    End Function
    
    Public Shared Function pr_p_GetCommitteeMemberGridData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Caller's transaction, default connection.
        Dim pr_p_GetCommitteeMemberGridDataReturn As DataSet = pr_p_GetCommitteeMemberGridData(transaction, return_value, committeeid, [error], debug, Nothing)
        Return pr_p_GetCommitteeMemberGridDataReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMemberGridData
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMemberGridData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database = Nothing
        ' An empty or Nothing connection string name selects the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This procedure takes only a committee id, the error text and the debug flag, plus the
        ' return status.
        Dim storedProcCommand As DbCommand = database.GetStoredProcCommand("pr_p_GetCommitteeMemberGridData")
        database.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An unset committeeid sends SQL NULL rather than being left out of the call.
        If committeeid.HasValue Then
            database.AddParameter(storedProcCommand, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            database.AddParameter(storedProcCommand, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text goes in as sent by the caller and comes back only if the procedure sets
        ' it to a non-NULL value.
        database.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The configured timeout applies before the command runs, whichever execution path is
            ' taken.
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = database.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = database.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' The return status and error text are read after the DataSet is filled, and each is
            ' skipped when NULL.
            If Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@error")))) Then
                [error] = CType(database.GetParameterValue(storedProcCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls that ran without a caller's transaction.
            If transaction Is Nothing Then
                If ((Not (storedProcCommand.Connection) Is Nothing) _
                            AndAlso (storedProcCommand.Connection.State = ConnectionState.Open)) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMembers
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMembers(ByRef return_value As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' No transaction, default connection. The committee id goes to @p_CommitteeId.
        Dim pr_p_GetCommitteeMembersReturn As DataSet = pr_p_GetCommitteeMembers(Nothing, return_value, p_committeeid, [error], debug, Nothing)
        Return pr_p_GetCommitteeMembersReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMembers
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMembers(ByRef return_value As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Named connection, no transaction.
        Dim pr_p_GetCommitteeMembersReturn As DataSet = pr_p_GetCommitteeMembers(Nothing, return_value, p_committeeid, [error], debug, connectionStringName)
        Return pr_p_GetCommitteeMembersReturn
    End Function
    
    Public Shared Function pr_p_GetCommitteeMembers(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Caller's transaction, default connection.
        Dim pr_p_GetCommitteeMembersReturn As DataSet = pr_p_GetCommitteeMembers(transaction, return_value, p_committeeid, [error], debug, Nothing)
        Return pr_p_GetCommitteeMembersReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeMembers
    '''</summary>
    Public Shared Function pr_p_GetCommitteeMembers(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Create the database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database = Nothing
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameter name @p_CommitteeId below must match this procedure exactly.
        Dim storedProcCommand As DbCommand = database.GetStoredProcCommand("pr_p_GetCommitteeMembers")
        database.AddParameter(storedProcCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_committeeid is sent as its value when set, otherwise as SQL NULL.
        If p_committeeid.HasValue Then
            database.AddParameter(storedProcCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
        Else
            database.AddParameter(storedProcCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The InputOutput error text can return up to 4000 characters.
        database.AddParameter(storedProcCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(storedProcCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                ' Without a transaction the data block opens and closes a connection for this
                ' call.
                returnValue = database.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = database.ExecuteDataSet(storedProcCommand, transaction)
            End If
            ' return_value and [error] are each updated only when the procedure gives a non-NULL
            ' value.
            If Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"))) Then
                return_value = CType(database.GetParameterValue(storedProcCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (IsDBNull(database.GetParameterValue(storedProcCommand, "@error")))) Then
                [error] = CType(database.GetParameterValue(storedProcCommand, "@error"), String)
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open, and only non-transactional calls
            ' close it here.
            If transaction Is Nothing Then
                If ((Not (storedProcCommand.Connection) Is Nothing) _
                            AndAlso (storedProcCommand.Connection.State = ConnectionState.Open)) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeSeqNo
    '''</summary>
    Public Shared Function pr_p_GetCommitteeSeqNo(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' No transaction and no connection name: both are passed as Nothing to the seven-argument
        ' overload.
        Dim pr_p_GetCommitteeSeqNoReturn As DataSet = pr_p_GetCommitteeSeqNo(Nothing, return_value, orgelementtypeid, appraisaltypeid, [error], debug, Nothing)
        Return pr_p_GetCommitteeSeqNoReturn
    End Function
    
    '''<summary>
    ''' Stored procedure pr_p_GetCommitteeSeqNo
    '''</summary>
    Public Shared Function pr_p_GetCommitteeSeqNo(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Keeps the caller's connection string name and supplies Nothing for the transaction.
        ' return_value and [error] are forwarded ByRef so the outputs reach the caller.
        Dim pr_p_GetCommitteeSeqNoReturn As DataSet = pr_p_GetCommitteeSeqNo(Nothing, return_value, orgelementtypeid, appraisaltypeid, [error], debug, connectionStringName)
        Return pr_p_GetCommitteeSeqNoReturn
    End Function
    
    Public Shared Function pr_p_GetCommitteeSeqNo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Keeps the caller's transaction and supplies Nothing for the connection string name.
        Dim pr_p_GetCommitteeSeqNoReturn As DataSet = pr_p_GetCommitteeSeqNo(transaction, return_value, orgelementtypeid, appraisaltypeid, [error], debug, Nothing)
        Return pr_p_GetCommitteeSeqNoReturn
    End Function

End Class
