' Wraps database stored procedures as shared functions. Each function builds a command, binds
' every argument as a typed parameter, runs it and returns the resulting DataSet. Every procedure
' gets a family of overloads: the shorter ones fill in Nothing for the transaction and/or
' connection-string name and forward to the longest one, which does the work. That worker resolves
' a Database from the given name or the configured default, sends unset Nullable arguments as
' DBNull, and runs the command inside the caller's transaction when one is passed. It then copies
' the return code and any error text back through ByRef arguments. The only thing shared between
' calls is the settings read from ConfigManager.
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_p_UpdateCoefficientItemSeqNo"

    ''' <summary>
    ''' Runs pr_p_UpdateCoefficientItemSeqNo with a head id, item id, sequence number and creating
    ''' user. Pass Nothing as the transaction to run on a connection of its own. The ByRef
    ''' return_value and [error] are overwritten only when the procedure hands back non-null values.
    ''' </summary>
    Public Shared Function pr_p_UpdateCoefficientItemSeqNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal coefficientitemid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' An empty string and Nothing are treated alike here: both fall back to the default name
        ' from ConfigManager, so callers that don't care which database is used can pass either.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name itself. The parameters below are bound by name,
        ' so each name must match a parameter declared by the procedure.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_UpdateCoefficientItemSeqNo")
        ' With the ReturnValue direction, the value passed in is not sent to the procedure. This
        ' slot only receives the procedure's integer return code once execution has finished.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each Nullable input is sent as its value when set and as DBNull.Value otherwise. For
        ' example, seqno = 3 binds @seqNo to 3, while seqno = Nothing binds it to a database NULL,
        ' leaving the procedure to decide what a missing value means.
        If coefficientheadid.HasValue Then
            db.AddParameter(dbCommand, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientheadid)
        Else
            db.AddParameter(dbCommand, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If coefficientitemid.HasValue Then
            db.AddParameter(dbCommand, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientitemid)
        Else
            db.AddParameter(dbCommand, "@CoefficientItemId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If seqno.HasValue Then
            db.AddParameter(dbCommand, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, seqno)
        Else
            db.AddParameter(dbCommand, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If createdby.HasValue Then
            db.AddParameter(dbCommand, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(dbCommand, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is both input and output: whatever text the caller holds in [error] is sent in,
        ' and the procedure may replace it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output needs an explicit size. With 4000, any message the procedure
        ' writes back that is longer than 4000 is cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        ' @debug follows the same Nothing-to-NULL rule, so False and Nothing reach the procedure
        ' as different values.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execution and read-back sit inside this Try so that the Finally below runs whether the
        ' call succeeds or throws.
        Try
            Dim ds As DataSet
            ' The timeout is read from ConfigManager on every call, so changing that setting
            ' affects all of these wrappers at once.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' With no transaction, the library supplies its own connection. With one, the command
            ' runs on the transaction's connection, so it commits or rolls back together with the
            ' caller's other work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after execution has completed. A DBNull result leaves
            ' the caller's variable as it was, so a return_value passed in as 5 stays 5 if the
            ' procedure reports no code.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' Likewise, [error] keeps its input text when the procedure leaves @error NULL. A
            ' caller that tests [error] for a new message needs to clear it before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            ' The ByRef outputs are already set by the time the DataSet, holding whatever result
            ' sets the procedure produced, is handed back.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it. A connection behind a
            ' caller's transaction is left open, because closing it would cut off that transaction
            ' before the caller commits. The Nothing check covers a command that never received a
            ' connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_UpdateColHeadingSeqNo"

    ''' <summary>
    ''' The simplest form: it forwards Nothing for both the transaction and the connection-string
    ''' name, so the call runs outside any transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_UpdateColHeadingSeqNo(ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_UpdateColHeadingSeqNo(Nothing, return_value, annexid, colheadingid, seqno, createdby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Lets the caller choose the connection-string name while still running outside any
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_p_UpdateColHeadingSeqNo(ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_UpdateColHeadingSeqNo(Nothing, return_value, annexid, colheadingid, seqno, createdby, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction and forwards Nothing for the connection-string name, so
    ''' the default is used.
    ''' </summary>
    Public Shared Function pr_p_UpdateColHeadingSeqNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_UpdateColHeadingSeqNo(transaction, return_value, annexid, colheadingid, seqno, createdby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Worker for pr_p_UpdateColHeadingSeqNo. It binds annexid, colheadingid, seqno and createdby,
    ''' then follows the same execute, read-back and close sequence as the coefficient-item method
    ''' above.
    ''' </summary>
    Public Shared Function pr_p_UpdateColHeadingSeqNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal colheadingid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the procedure name and the first two id parameters differ from the coefficient-item
        ' wrapper. @seqNo, @CreatedBy, @error and @debug are bound the same way.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_UpdateColHeadingSeqNo")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If annexid.HasValue Then
            db.AddParameter(dbCommand, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            db.AddParameter(dbCommand, "@AnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If colheadingid.HasValue Then
            db.AddParameter(dbCommand, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, colheadingid)
        Else
            db.AddParameter(dbCommand, "@ColHeadingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If seqno.HasValue Then
            db.AddParameter(dbCommand, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, seqno)
        Else
            db.AddParameter(dbCommand, "@seqNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If createdby.HasValue Then
            db.AddParameter(dbCommand, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, createdby)
        Else
            db.AddParameter(dbCommand, "@CreatedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            Dim ds As DataSet
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A return code from the procedure replaces return_value; if the code comes back as
            ' DBNull, the caller's value survives.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The same ownership rule applies: only a connection used outside a transaction is
            ' closed here.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_UpdateCommitteeSeqNo"

    ''' <summary>
    ''' Forwards with no transaction and the default connection. This procedure takes only three
    ''' ids, with no sequence number or creating user.
    ''' </summary>
    Public Shared Function pr_p_UpdateCommitteeSeqNo(ByRef return_value As Nullable(Of Integer), ByVal p_committeeid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_UpdateCommitteeSeqNo(Nothing, return_value, p_committeeid, p_orgelementid, p_appraisaltypeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_UpdateCommitteeSeqNo(ByRef return_value As Nullable(Of Integer), ByVal p_committeeid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_UpdateCommitteeSeqNo(Nothing, return_value, p_committeeid, p_orgelementid, p_appraisaltypeid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_UpdateCommitteeSeqNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_committeeid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_UpdateCommitteeSeqNo(transaction, return_value, p_committeeid, p_orgelementid, p_appraisaltypeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_UpdateCommitteeSeqNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_committeeid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' A fresh command is built on each call, so no parameter values carry over from one
        ' invocation to the next.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_UpdateCommitteeSeqNo")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_committeeid.HasValue Then
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
        Else
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_appraisaltypeid.HasValue Then
            db.AddParameter(dbCommand, "@p_AppraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_appraisaltypeid)
        Else
            db.AddParameter(dbCommand, "@p_AppraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The returned error text has the same 4000 limit as in the other wrappers.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            Dim ds As DataSet
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Both outputs are read before the Finally block closes the connection.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closed only when no caller transaction holds the connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_getLoanApplication"

    ''' <summary>
    ''' No-transaction, default-connection form of the pr_p_getLoanApplication call.
    ''' </summary>
    Public Shared Function pr_p_getLoanApplication(ByRef return_value As Nullable(Of Integer), ByVal p_applicantid As Nullable(Of Integer), ByVal p_scheduleid As Nullable(Of Integer), ByVal p_loancaseid As Nullable(Of Integer), ByVal p_schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_getLoanApplication(Nothing, return_value, p_applicantid, p_scheduleid, p_loancaseid, p_schemepurposeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_getLoanApplication(ByRef return_value As Nullable(Of Integer), ByVal p_applicantid As Nullable(Of Integer), ByVal p_scheduleid As Nullable(Of Integer), ByVal p_loancaseid As Nullable(Of Integer), ByVal p_schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_getLoanApplication(Nothing, return_value, p_applicantid, p_scheduleid, p_loancaseid, p_schemepurposeid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_getLoanApplication(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_applicantid As Nullable(Of Integer), ByVal p_scheduleid As Nullable(Of Integer), ByVal p_loancaseid As Nullable(Of Integer), ByVal p_schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_getLoanApplication(transaction, return_value, p_applicantid, p_scheduleid, p_loancaseid, p_schemepurposeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Worker for pr_p_getLoanApplication. Any of the four ids may be left unset and is then sent
    ''' as NULL; what a NULL id means is up to the procedure.
    ''' </summary>
    Public Shared Function pr_p_getLoanApplication(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_applicantid As Nullable(Of Integer), ByVal p_scheduleid As Nullable(Of Integer), ByVal p_loancaseid As Nullable(Of Integer), ByVal p_schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The database selection and timeout handling are the same as in the update wrappers; only
        ' the procedure name and its inputs differ.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_getLoanApplication")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_applicantid.HasValue Then
            db.AddParameter(dbCommand, "@p_ApplicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicantid)
        Else
            db.AddParameter(dbCommand, "@p_ApplicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_scheduleid.HasValue Then
            db.AddParameter(dbCommand, "@p_ScheduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_scheduleid)
        Else
            db.AddParameter(dbCommand, "@p_ScheduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_loancaseid.HasValue Then
            db.AddParameter(dbCommand, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(dbCommand, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_schemepurposeid.HasValue Then
            db.AddParameter(dbCommand, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemepurposeid)
        Else
            db.AddParameter(dbCommand, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure's error and debug parameters are spelled @Error and @Debug. The size
        ' setting and the read-back below use that same spelling as the AddParameter call, so all
        ' three must be changed together.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            Dim ds As DataSet
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' As elsewhere, a NULL @Error leaves the caller's [error] text untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = db.GetParameterValue(dbCommand, "@Error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_p_getLoanCaseDetails"

    ''' <summary>
    ''' Only a loan-case id and the return code are exchanged with pr_p_getLoanCaseDetails. There is
    ''' no error or debug parameter, so no error text is ever read back.
    ''' </summary>
    Public Shared Function pr_p_getLoanCaseDetails(ByRef return_value As Nullable(Of Integer), ByVal p_intloancaseid As Nullable(Of Integer)) As DataSet
        Return pr_p_getLoanCaseDetails(Nothing, return_value, p_intloancaseid, Nothing)
    End Function

    Public Shared Function pr_p_getLoanCaseDetails(ByRef return_value As Nullable(Of Integer), ByVal p_intloancaseid As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        Return pr_p_getLoanCaseDetails(Nothing, return_value, p_intloancaseid, connectionStringName)
    End Function

    Public Shared Function pr_p_getLoanCaseDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_intloancaseid As Nullable(Of Integer)) As DataSet
        Return pr_p_getLoanCaseDetails(transaction, return_value, p_intloancaseid, Nothing)
    End Function

    ''' <summary>
    ''' This worker uses the same database selection, timeout and transaction handling as the
    ''' others, but the only output it reads back is the return code.
    ''' </summary>
    Public Shared Function pr_p_getLoanCaseDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_intloancaseid As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_getLoanCaseDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing id is sent as NULL, while p_intloancaseid = 42 binds @p_intLoanCaseId to 42.
        If p_intloancaseid.HasValue Then
            db.AddParameter(dbCommand, "@p_intLoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_intloancaseid)
        Else
            db.AddParameter(dbCommand, "@p_intLoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            Dim ds As DataSet
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' If the return code is DBNull, return_value keeps the value the caller passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closed here only when no caller transaction owns the connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_psd_BGAppraisalConfig"

    ''' <summary>
    ''' Forwards with Nothing for both the transaction and the connection-string name, passing the
    ''' sheet number, error text and debug flag through unchanged.
    ''' </summary>
    Public Shared Function pr_psd_BGAppraisalConfig(ByRef return_value As Nullable(Of Integer), ByVal p_sheetno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_psd_BGAppraisalConfig(Nothing, return_value, p_sheetno, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the caller's connection-string name. The [error] text is
    ''' passed ByRef, so any update made by the target overload reaches the caller.
    ''' </summary>
    Public Shared Function pr_psd_BGAppraisalConfig(ByRef return_value As Nullable(Of Integer), ByVal p_sheetno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_psd_BGAppraisalConfig(Nothing, return_value, p_sheetno, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing for the connection-string name, keeping
    ''' the same ByRef return_value and [error] flow.
    ''' </summary>
    Public Shared Function pr_psd_BGAppraisalConfig(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_sheetno As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_psd_BGAppraisalConfig(transaction, return_value, p_sheetno, [error], debug, Nothing)
    End Function

#End Region

End Class
