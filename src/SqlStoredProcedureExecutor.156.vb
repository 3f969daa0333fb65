Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
        
        #Region "pr_p_InsertLoanAnnexPeriodicCol"
        
        ''' <summary>
        ''' Builds a stored-procedure command for pr_p_InsertLoanAnnexPeriodicCol, binds one
        ''' parameter per argument, runs it and returns the DataSet filled from the result sets the
        ''' procedure yields. The ByRef return_value and [error] arguments act as outputs. After a
        ''' successful run they are overwritten when the procedure leaves a non-NULL value;
        ''' otherwise they keep what the caller passed in. Passing a transaction runs the command on
        ''' that transaction's connection and leaves closing it to the caller. Passing Nothing lets
        ''' the call manage its own connection. This region has no shorter overloads, so callers
        ''' supply all eight arguments.
        ''' </summary>
        Public Shared Function pr_p_InsertLoanAnnexPeriodicCol(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal periodictype As String, ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim db as Database
            ' Nothing and "" are treated alike here: both select the default name from
            ' ConfigManager.ConnectionStringName, so a caller cannot choose a connection string
            ' registered under an empty name.
            If String.IsNullOrEmpty(connectionStringName)
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' GetStoredProcCommand marks the command as a stored-procedure call. SqlClient binds
            ' such parameters by name, so the names below must match the procedure's declared
            ' parameter names exactly.
            Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_InsertLoanAnnexPeriodicCol")
            ' The ReturnValue direction means the server fills this parameter with the procedure's
            ' RETURN status. The incoming return_value is attached but is not something the
            ' procedure reads.
            db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue,  "",  DataRowVersion.Current,  return_value)
            ' A Nullable with no value is replaced by DBNull.Value so the procedure receives an
            ' explicit SQL NULL. SqlClient treats a bare null reference as a parameter value as
            ' "not supplied", which fails for a procedure without a default for that parameter.
            ' The same pattern repeats for the other input arguments of this method.
            If Not (loanannexid Is Nothing) Then        
                    db.AddParameter(cmd,"@LoanAnnexId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  loanannexid)
            Else
                    db.AddParameter(cmd,"@LoanAnnexId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' Only Nothing is mapped to NULL. Any other string, whatever its content, is sent to
            ' the procedure as given.
            If Not (periodictype Is Nothing) Then        
                    db.AddParameter(cmd,"@PeriodicType", DbType.AnsiString,  ParameterDirection.Input, "",DataRowVersion.Current,  periodictype)
            Else
                    db.AddParameter(cmd,"@PeriodicType", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            ' The size is set after AddParameter, on whichever branch ran, so it applies whether a
            ' value or NULL was bound. It declares @PeriodicType as a 10-character AnsiString
            ' (varchar) parameter. The parameter must already exist, because a lookup by a missing
            ' name in cmd.Parameters throws.
            cmd.Parameters("@PeriodicType").Size = 10
            If Not (createdby Is Nothing) Then        
                    db.AddParameter(cmd,"@CreatedBy", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  createdby)
            Else
                    db.AddParameter(cmd,"@CreatedBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' @error is InputOutput, so the caller's current [error] text is sent in and the
            ' procedure's final value comes back through the same parameter. It has no Nullable
            ' check and is bound as passed. A caller reusing one variable across calls therefore
            ' sends the previous call's message in as input.
            db.AddParameter(cmd,"@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current,  [error])
            ' A variable-length output parameter needs a declared size to receive data. 4000 lets
            ' the procedure hand back up to 4000 characters of error text.
            cmd.Parameters("@error").Size = 4000
            ' @debug is bound as a bit. Nothing sends NULL rather than False, so the procedure's
            ' own handling of NULL decides what an unset flag means.
            If Not (debug Is Nothing) Then        
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "",DataRowVersion.Current,  debug)
            Else
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            Try
                ' The timeout is read from configuration on each call, so each procedure shown
                ' here runs under the same limit. It is set inside Try, so any failure from here
                ' on still passes through the Finally block.
                cmd.CommandTimeout = ConfigManager.CommandTimeOut
                Dim ds As DataSet
            ' Without a transaction, the Database object opens a connection for this one call.
            ' With one, the command runs on the transaction's connection, so the caller can commit
            ' or roll back several calls together.
            If transaction Is Nothing
                ds = db.ExecuteDataSet(cmd)
            Else
                ' The transaction overload of ExecuteDataSet takes the connection from the
                ' transaction itself. The transaction must still be active and belong to a
                ' database reachable with the same provider as db.
                ds = db.ExecuteDataSet(cmd,transaction)
            End If
                ' Output and return values are read only after ExecuteDataSet has finished filling
                ' the DataSet, because SqlClient populates them once the result reader is closed.
                ' A DBNull result leaves the caller's variable untouched. For example, a caller
                ' that passed 5 keeps 5 if no status comes back, while a RETURN 0 sets it to 0.
                ' The Object from GetParameterValue becomes a Nullable(Of Integer) through
                ' implicit conversion on assignment.
                If Not (IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE"))) Then
                    return_value = db.GetParameterValue(cmd,"@RETURN_VALUE")
                End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@error"))) Then
                    ' CStr turns the returned varchar into the ByRef [error] string. Because this
                    ' write-back happens after execution, the caller sees the procedure's message
                    ' even when the returned DataSet holds no rows.
                    [error] = CStr(db.GetParameterValue(cmd,"@error"))
                End If
                ' Returning inside Try still runs the Finally block first, so the connection check
                ' below happens before the caller receives the DataSet. The DataSet stays usable
                ' afterward because it is disconnected from the connection.
                Return ds
            Catch ex As Exception 
                ' Rethrowing passes the failure to the caller. When execution itself fails, the
                ' ByRef outputs have not yet been written, so return_value and [error] still hold
                ' what the caller passed in.
                Throw ex
            Finally
                ' Close the connection if Transaction not defined, else you have to Close outside function
                If transaction Is Nothing
                    ' The library may already have closed or detached the connection it used, so
                    ' both the Nothing test and the Open test are needed to make this close a
                    ' no-op in those cases. With a transaction the whole block is skipped, since
                    ' closing here would end the caller's shared connection mid-transaction.
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If        
            End Try
            
        End Function
        
        #End Region
        
		
        #Region "pr_p_InsertUpdateCommittee"
        
        Public Shared Function pr_p_InsertUpdateCommittee(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByVal code As String, ByVal committeename As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal noofmembers As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim db as Database
            ' The overloads that lack a connectionStringName pass Nothing and arrive at this
            ' branch, which uses the configured default name.
            If String.IsNullOrEmpty(connectionStringName)
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_InsertUpdateCommittee")
            db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue,  "",  DataRowVersion.Current,  return_value)
            If Not (orgelementtypeid Is Nothing) Then        
                    db.AddParameter(cmd,"@OrgElementTypeId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  orgelementtypeid)
            Else
                    db.AddParameter(cmd,"@OrgElementTypeId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (appraisaltypeid Is Nothing) Then        
                    db.AddParameter(cmd,"@AppraisalTypeId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  appraisaltypeid)
            Else
                    db.AddParameter(cmd,"@AppraisalTypeId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' @code is the first string input. As with the others, Nothing becomes SQL NULL and
            ' the declared length is fixed just after binding.
            If Not (code Is Nothing) Then        
                    db.AddParameter(cmd,"@code", DbType.AnsiString,  ParameterDirection.Input, "",DataRowVersion.Current,  code)
            Else
                    db.AddParameter(cmd,"@code", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            ' Declared lengths differ per string: 50 for @code, 100 for @CommitteeName and 1000
            ' for @Remarks. Each is set right after its own AddParameter, because cmd.Parameters
            ' looks the name up and would throw if the parameter had not been added yet.
            cmd.Parameters("@code").Size = 50
            If Not (committeename Is Nothing) Then        
                    db.AddParameter(cmd,"@CommitteeName", DbType.AnsiString,  ParameterDirection.Input, "",DataRowVersion.Current,  committeename)
            Else
                    db.AddParameter(cmd,"@CommitteeName", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            cmd.Parameters("@CommitteeName").Size = 100
            If Not (seqno Is Nothing) Then        
                    db.AddParameter(cmd,"@SeqNo", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  seqno)
            Else
                    db.AddParameter(cmd,"@SeqNo", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (remarks Is Nothing) Then        
                    db.AddParameter(cmd,"@Remarks", DbType.AnsiString,  ParameterDirection.Input, "",DataRowVersion.Current,  remarks)
            Else
                    db.AddParameter(cmd,"@Remarks", DbType.AnsiString,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            cmd.Parameters("@Remarks").Size = 1000
            If Not (noofmembers Is Nothing) Then        
                    db.AddParameter(cmd,"@NoOfMembers", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  noofmembers)
            Else
                    db.AddParameter(cmd,"@NoOfMembers", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' @status is passed through as an Int32 without any range check here, so any integer,
            ' including a negative one, reaches the procedure.
            If Not (status Is Nothing) Then        
                    db.AddParameter(cmd,"@status", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  status)
            Else
                    db.AddParameter(cmd,"@status", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (createdby Is Nothing) Then        
                    db.AddParameter(cmd,"@CreatedBy", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  createdby)
            Else
                    db.AddParameter(cmd,"@CreatedBy", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' As in the other procedures, @error carries text both in and out, with room for 4000
            ' characters set on the next line.
            db.AddParameter(cmd,"@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current,  [error])
            cmd.Parameters("@error").Size = 4000
            If Not (debug Is Nothing) Then        
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "",DataRowVersion.Current,  debug)
            Else
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            Try
                ' The configured timeout covers the whole ExecuteDataSet call, including reading
                ' all result sets into the DataSet.
                cmd.CommandTimeout = ConfigManager.CommandTimeOut
                Dim ds As DataSet
            ' With Nothing, the library opens and releases its own connection. With a transaction,
            ' the command joins the caller's open connection instead.
            If transaction Is Nothing
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd,transaction)
            End If
                ' Each output is read behind its own DBNull test, so a NULL status leaves
                ' return_value unchanged while [error] may still be updated.
                If Not (IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE"))) Then
                    return_value = db.GetParameterValue(cmd,"@RETURN_VALUE")
                End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@error"))) Then
                    [error] = CStr(db.GetParameterValue(cmd,"@error"))
                End If
                Return ds
            Catch ex As Exception 
                ' The exception is passed on as is. No partial DataSet is returned, and the ByRef
                ' outputs keep their incoming values if execution failed.
                Throw ex
            Finally
                ' Close the connection if Transaction not defined, else you have to Close outside function
                If transaction Is Nothing
                    ' The Nothing and Open checks keep the close from acting on a connection the
                    ' library has already released.
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If        
            End Try
            
        End Function
        
        ''' <summary>
        ''' Shortest form: no transaction and the default connection string. return_value and
        ''' [error] are ByRef here as well, so values written by the main overload flow back through
        ''' this wrapper to the caller's variables.
        ''' </summary>
        Public Shared Function pr_p_InsertUpdateCommittee(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByVal code As String, ByVal committeename As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal noofmembers As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim ds As DataSet = pr_p_InsertUpdateCommittee(Nothing, return_value, orgelementtypeid, appraisaltypeid, code, committeename, seqno, remarks, noofmembers, status, createdby, [error], debug,  Nothing )
            Return ds
        End Function
        
        ''' <summary>
        ''' Transaction form with the default connection string. The caller keeps ownership of the
        ''' transaction's connection, because the main overload skips its close when a transaction
        ''' is given.
        ''' </summary>
        Public Shared Function pr_p_InsertUpdateCommittee(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByVal code As String, ByVal committeename As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal noofmembers As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim ds As DataSet = pr_p_InsertUpdateCommittee(transaction, return_value, orgelementtypeid, appraisaltypeid, code, committeename, seqno, remarks, noofmembers, status, createdby, [error], debug,  Nothing )
            Return ds
        End Function
        
        ''' <summary>
        ''' Named-connection form without a transaction. Passing Nothing or "" as
        ''' connectionStringName makes it behave like the shortest overload.
        ''' </summary>
        Public Shared Function pr_p_InsertUpdateCommittee(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementtypeid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByVal code As String, ByVal committeename As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal noofmembers As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim ds As DataSet = pr_p_InsertUpdateCommittee(Nothing, return_value, orgelementtypeid, appraisaltypeid, code, committeename, seqno, remarks, noofmembers, status, createdby, [error], debug,  connectionStringName )
            Return ds        
        End Function
        
        #End Region
        
		
        #Region "pr_p_LCAStatusCriteria"
        
        Public Shared Function pr_p_LCAStatusCriteria(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim db as Database
            ' Same fallback rule as the other procedures: Nothing or "" picks
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName)
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_LCAStatusCriteria")
            db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue,  "",  DataRowVersion.Current,  return_value)
            ' Each of the five ids is bound as Int32 with the same Nothing-to-NULL rule. No id is
            ' required by this method, so validating combinations is left to the procedure.
            If Not (p_level Is Nothing) Then        
                    db.AddParameter(cmd,"@p_level", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_level)
            Else
                    db.AddParameter(cmd,"@p_level", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_appraisalid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_AppraisalId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_appraisalid)
            Else
                    db.AddParameter(cmd,"@p_AppraisalId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_committeeid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_CommitteeId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_committeeid)
            Else
                    db.AddParameter(cmd,"@p_CommitteeId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_loancaseid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_loanCaseId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_loancaseid)
            Else
                    db.AddParameter(cmd,"@p_loanCaseId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_committeememberid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_CommitteeMemberId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_committeememberid)
            Else
                    db.AddParameter(cmd,"@p_CommitteeMemberId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' @returnQuery is InputOutput like @error. The caller's current returnquery is sent in
            ' and replaced afterward with the procedure's value when that value is not NULL. The
            ' size set on the next line gives it room for up to 4000 characters.
            db.AddParameter(cmd,"@returnQuery", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current,  returnquery)
            cmd.Parameters("@returnQuery").Size = 4000
            db.AddParameter(cmd,"@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current,  [error])
            cmd.Parameters("@error").Size = 4000
            If Not (debug Is Nothing) Then        
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "",DataRowVersion.Current,  debug)
            Else
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            Try
                cmd.CommandTimeout = ConfigManager.CommandTimeOut
                Dim ds As DataSet
            If transaction Is Nothing
                ds = db.ExecuteDataSet(cmd)
            Else
                ' Running on the caller's transaction means any rows this call reads or writes
                ' follow that transaction's scope and outcome.
                ds = db.ExecuteDataSet(cmd,transaction)
            End If
                ' The three outputs are read independently, each behind its own DBNull test. For
                ' example, if @returnQuery comes back NULL but @error holds text, returnquery
                ' keeps the caller's earlier text while [error] is replaced.
                If Not (IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE"))) Then
                    return_value = db.GetParameterValue(cmd,"@RETURN_VALUE")
                End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@returnQuery"))) Then
                    returnquery = CStr(db.GetParameterValue(cmd,"@returnQuery"))
                End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@error"))) Then
                    [error] = CStr(db.GetParameterValue(cmd,"@error"))
                End If
                Return ds
            Catch ex As Exception 
                ' Failures propagate to the caller with the outputs not yet written back.
                Throw ex
            Finally
                ' Close the connection if Transaction not defined, else you have to Close outside function
                If transaction Is Nothing
                    ' With no transaction, an open connection still attached to the command is
                    ' closed here. Otherwise nothing is done.
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If        
            End Try
            
        End Function
        
        ''' <summary>
        ''' Shortest form with no transaction and the default connection. The ByRef return_value,
        ''' returnquery and [error] pass straight through to the main overload.
        ''' </summary>
        Public Shared Function pr_p_LCAStatusCriteria(ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim ds As DataSet = pr_p_LCAStatusCriteria(Nothing, return_value, p_level, p_appraisalid, p_committeeid, p_loancaseid, p_committeememberid, returnquery, [error], debug,  Nothing )
            Return ds
        End Function
        
        ''' <summary>
        ''' Named-connection form. A null or empty name falls back to the configured default in the
        ''' main overload.
        ''' </summary>
        Public Shared Function pr_p_LCAStatusCriteria(ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim ds As DataSet = pr_p_LCAStatusCriteria(Nothing, return_value, p_level, p_appraisalid, p_committeeid, p_loancaseid, p_committeememberid, returnquery, [error], debug,  connectionStringName )
            Return ds        
        End Function
        
        ''' <summary>
        ''' Transaction form using the default connection name. The caller must close the
        ''' transaction's connection, since the main overload leaves it open.
        ''' </summary>
        Public Shared Function pr_p_LCAStatusCriteria(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim ds As DataSet = pr_p_LCAStatusCriteria(transaction, return_value, p_level, p_appraisalid, p_committeeid, p_loancaseid, p_committeememberid, returnquery, [error], debug,  Nothing )
            Return ds
        End Function
        
        #End Region
        
		
        #Region "pr_p_LCStatusCriteria"
        
        ''' <summary>
        ''' Same parameter list, output handling and overload set as pr_p_LCAStatusCriteria, but
        ''' executes pr_p_LCStatusCriteria. The two bodies differ only in the procedure name passed
        ''' to GetStoredProcCommand.
        ''' </summary>
        Public Shared Function pr_p_LCStatusCriteria(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim db as Database
            If String.IsNullOrEmpty(connectionStringName)
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_LCStatusCriteria")
            db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue,  "",  DataRowVersion.Current,  return_value)
            If Not (p_level Is Nothing) Then        
                    db.AddParameter(cmd,"@p_level", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_level)
            Else
                    db.AddParameter(cmd,"@p_level", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_appraisalid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_AppraisalId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_appraisalid)
            Else
                    db.AddParameter(cmd,"@p_AppraisalId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_committeeid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_CommitteeId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_committeeid)
            Else
                    db.AddParameter(cmd,"@p_CommitteeId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_loancaseid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_loanCaseId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_loancaseid)
            Else
                    db.AddParameter(cmd,"@p_loanCaseId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            If Not (p_committeememberid Is Nothing) Then        
                    db.AddParameter(cmd,"@p_CommitteeMemberId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  p_committeememberid)
            Else
                    db.AddParameter(cmd,"@p_CommitteeMemberId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If        
            ' Both text outputs need a declared size before execution so their returned values can
            ' be received. Each is set to 4000 right after binding.
            db.AddParameter(cmd,"@returnQuery", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current,  returnquery)
            cmd.Parameters("@returnQuery").Size = 4000
            db.AddParameter(cmd,"@error", DbType.AnsiString,  ParameterDirection.InputOutput, "", DataRowVersion.Current,  [error])
            cmd.Parameters("@error").Size = 4000
            If Not (debug Is Nothing) Then        
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "",DataRowVersion.Current,  debug)
            Else
                    db.AddParameter(cmd,"@debug", DbType.Boolean,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            Try
                cmd.CommandTimeout = ConfigManager.CommandTimeOut
                Dim ds As DataSet
            If transaction Is Nothing
                ds = db.ExecuteDataSet(cmd)
            Else
                ' Inside a transaction, the library leaves the connection open, so later calls on
                ' the same transaction can reuse it.
                ds = db.ExecuteDataSet(cmd,transaction)
            End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE"))) Then
                    return_value = db.GetParameterValue(cmd,"@RETURN_VALUE")
                End If
                ' A NULL @returnQuery leaves returnquery exactly as the caller passed it, so
                ' callers should not treat an unchanged value as proof the procedure set it.
                If Not (IsDBNull(db.GetParameterValue(cmd,"@returnQuery"))) Then
                    returnquery = CStr(db.GetParameterValue(cmd,"@returnQuery"))
                End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@error"))) Then
                    [error] = CStr(db.GetParameterValue(cmd,"@error"))
                End If
                Return ds
            Catch ex As Exception 
                ' The exception reaches the caller after the Finally block has run.
                Throw ex
            Finally
                ' Close the connection if Transaction not defined, else you have to Close outside function
                If transaction Is Nothing
                    ' This close is skipped when a transaction was supplied, since that connection
                    ' belongs to the caller.
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If        
            End Try
            
        End Function
        
        ''' <summary>
        ''' Shortest form: no transaction and the default connection string, with all outputs passed
        ''' through by reference.
        ''' </summary>
        Public Shared Function pr_p_LCStatusCriteria(ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim ds As DataSet = pr_p_LCStatusCriteria(Nothing, return_value, p_level, p_appraisalid, p_committeeid, p_loancaseid, p_committeememberid, returnquery, [error], debug,  Nothing )
            Return ds
        End Function
        
        ''' <summary>
        ''' Named-connection form without a transaction.
        ''' </summary>
        Public Shared Function pr_p_LCStatusCriteria(ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim ds As DataSet = pr_p_LCStatusCriteria(Nothing, return_value, p_level, p_appraisalid, p_committeeid, p_loancaseid, p_committeememberid, returnquery, [error], debug,  connectionStringName )
            Return ds        
        End Function
        
        ''' <summary>
        ''' Transaction form using the default connection string.
        ''' </summary>
        Public Shared Function pr_p_LCStatusCriteria(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_level As System.Nullable(Of Integer), ByVal p_appraisalid As System.Nullable(Of Integer), ByVal p_committeeid As System.Nullable(Of Integer), ByVal p_loancaseid As System.Nullable(Of Integer), ByVal p_committeememberid As System.Nullable(Of Integer), ByRef returnquery As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim ds As DataSet = pr_p_LCStatusCriteria(transaction, return_value, p_level, p_appraisalid, p_committeeid, p_loancaseid, p_committeememberid, returnquery, [error], debug,  Nothing )
            Return ds
        End Function
        
        #End Region
        
		
        #Region "pr_p_LoanAnnexColFormula"
        
        ''' <summary>
        ''' Runs the pr_p_LoanAnnexColFormula procedure and returns the data set it yields. Nothing in
        ''' a Nullable argument is sent as SQL NULL. return_value is written back only when the
        ''' procedure leaves it non-NULL.
        ''' </summary>
        Public Shared Function pr_p_LoanAnnexColFormula(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal schemecontributorid As System.Nullable(Of Integer), ByVal loanannexcolheadingid As System.Nullable(Of Integer), ByVal loanannexperiodiccolid As System.Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
            ' Connection choice follows the same rule as the other procedures: Nothing or ""
            ' selects ConfigManager.ConnectionStringName.
            Dim db as Database
            If String.IsNullOrEmpty(connectionStringName)
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' Unlike the other procedures here, this command has no @error, @debug or text output,
            ' so the only value handed back besides the DataSet is the RETURN status.
            Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_LoanAnnexColFormula")
            db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32,  ParameterDirection.ReturnValue,  "",  DataRowVersion.Current,  return_value)
            ' The four ids are all optional Int32 inputs. Any left as Nothing is sent as SQL NULL,
            ' and the procedure decides what a missing id means.
            If Not (loanannexid Is Nothing) Then
                    db.AddParameter(cmd,"@LoanAnnexId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  loanannexid)
            Else
                    db.AddParameter(cmd,"@LoanAnnexId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            If Not (schemecontributorid Is Nothing) Then
                    db.AddParameter(cmd,"@SchemeContributorId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  schemecontributorid)
            Else
                    db.AddParameter(cmd,"@SchemeContributorId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            If Not (loanannexcolheadingid Is Nothing) Then
                    db.AddParameter(cmd,"@LoanAnnexColHeadingId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  loanannexcolheadingid)
            Else
                    db.AddParameter(cmd,"@LoanAnnexColHeadingId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            If Not (loanannexperiodiccolid Is Nothing) Then
                    db.AddParameter(cmd,"@LoanAnnexPeriodicColId", DbType.Int32,  ParameterDirection.Input, "",DataRowVersion.Current,  loanannexperiodiccolid)
            Else
                    db.AddParameter(cmd,"@LoanAnnexPeriodicColId", DbType.Int32,  ParameterDirection.Input, "", DataRowVersion.Current,  DBNull.Value)
            End If
            Try
                cmd.CommandTimeout = ConfigManager.CommandTimeOut
                Dim ds As DataSet
                ' Without a transaction, ExecuteDataSet opens a connection just for this call.
                ' With one, it runs on the transaction's connection.
                If transaction Is Nothing
                    ds = db.ExecuteDataSet(cmd)
                Else
                    ds = db.ExecuteDataSet(cmd,transaction)
                End If
                If Not (IsDBNull(db.GetParameterValue(cmd,"@RETURN_VALUE"))) Then
                    return_value = db.GetParameterValue(cmd,"@RETURN_VALUE")
                End If
                Return ds
            Catch ex As Exception
                ' Rethrowing leaves return_value as the caller passed it when execution fails.
                Throw ex
            Finally
                ' Only a connection the method obtained itself is closed here. A transaction's
                ' connection stays open for the caller to finish the transaction.
                If transaction Is Nothing
                    If Not (cmd.Connection Is Nothing) Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Besides the main method, this is the only overload in the region: no transaction and the
        ''' default connection. A caller needing a named connection calls the main method with
        ''' Nothing as the transaction.
        ''' </summary>
        Public Shared Function pr_p_LoanAnnexColFormula(ByRef return_value As System.Nullable(Of Integer), ByVal loanannexid As System.Nullable(Of Integer), ByVal schemecontributorid As System.Nullable(Of Integer), ByVal loanannexcolheadingid As System.Nullable(Of Integer), ByVal loanannexperiodiccolid As System.Nullable(Of Integer)) As DataSet
            Dim ds As DataSet = pr_p_LoanAnnexColFormula(Nothing, return_value, loanannexid, schemecontributorid, loanannexcolheadingid, loanannexperiodiccolid,  Nothing )
            Return ds
        End Function
        
        #End Region
        
		
End Class
