Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
    
    '''<summary>
    '''This Procedure Checks Sanction is done or not.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Overloads Shared Function pr_p_CheckSanctionedLC( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal p_orgelementid As System.Nullable(Of Integer) _
     , ByVal p_loancaseid As System.Nullable(Of Integer) _
     , ByVal p_appraisalcode As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        Dim db As Database
        ' Nothing or an empty name falls back to the configured default connection string.
        ' Every overload that forwards Nothing therefore runs against that database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_CheckSanctionedLC")

        ' A ReturnValue parameter is never sent to the server, so the incoming return_value
        ' does not matter. It is filled only after execution succeeds.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing value is sent as DBNull, so the procedure receives NULL instead of the
        ' parameter being left out.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_loancaseid.HasValue) Then
            db.AddParameter(dbCommand, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(dbCommand, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Only Nothing becomes SQL NULL. An empty string is sent as an empty string.
        If (Not (p_appraisalcode) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_appraisalCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_appraisalcode)
        Else
            db.AddParameter(dbCommand, "@p_appraisalCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This AddParameter overload takes no size, so each string size is set right after the
        ' parameter is added. An appraisal code longer than 50 is cut to 50 rather than
        ' rejected.
        dbCommand.Parameters("@p_appraisalCode").Size = 50
        ' @error is InputOutput, so whatever the caller holds in [error] is sent to the
        ' procedure as well as read back. The size of 4000 caps the text both ways, and longer
        ' error text comes back cut to 4000.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from shared configuration, so every procedure in this class
            ' waits the same length of time. It is set inside the Try so a failure here still
            ' reaches the Finally.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction, the command runs on the transaction's connection. The
                ' database created above then only supplies the provider, so the transaction
                ' should come from that same database.
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has filled the DataSet and
            ' finished with the result sets, because ADO.NET fills return and output
            ' parameters only then. A NULL coming back leaves the caller's ByRef variable
            ' unchanged, so an old error text passed in survives a call where the procedure
            ' leaves @error NULL.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The DataSet is returned even when return_value is nonzero or [error] holds text.
            ' No exception is raised for those cases here, so callers must check both
            ' themselves.
            Return retVal
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed here only when this method opened it. A transaction
            ' passed in by the caller owns its connection, which must stay open for the
            ' caller's later commands and for the commit or rollback, so it is left alone.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    
    '''<summary>
    '''This procedure verifies if employee is custodian (Support) or not (User).If employee is belongs to CEO  and Treasure office
    '''then that employee is custodian (Support) else User.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_CheckUserIdentification( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementid As System.Nullable(Of Integer) _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        ' Forwards with no transaction and Nothing as the connection name. The call runs on
        ' the default connection, which is closed before returning.
        Return SqlStoredProcedureExecutor.pr_p_CheckUserIdentification((Nothing), return_value, orgelementid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''This procedure verifies if employee is custodian (Support) or not (User).If employee is belongs to CEO  and Treasure office
    '''then that employee is custodian (Support) else User.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_CheckUserIdentification( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementid As System.Nullable(Of Integer) _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        ' With no transaction, the named connection is opened and closed within this single
        ' call.
        Return SqlStoredProcedureExecutor.pr_p_CheckUserIdentification((Nothing), return_value, orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection string name, and
    ''' leaves the connection open for the caller.
    ''' </summary>
    Public Shared Function pr_p_CheckUserIdentification( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementid As System.Nullable(Of Integer) _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        ' Passing Nothing as the connection name selects the configured default database for
        ' the provider.
        Return SqlStoredProcedureExecutor.pr_p_CheckUserIdentification(transaction, return_value, orgelementid, [error], debug, Nothing)
    End Function

    '''<summary>
    '''This procedure verifies if employee is custodian (Support) or not (User).If employee is belongs to CEO  and Treasure office
    '''then that employee is custodian (Support) else User.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_CheckUserIdentification( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementid As System.Nullable(Of Integer) _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_CheckUserIdentification")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (orgelementid.HasValue) Then
            db.AddParameter(dbCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' As with the other procedures, the caller's [error] is sent in and is only replaced
        ' when the procedure returns a non-NULL value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            ' This procedure uses the spelling @Debug, while pr_p_CheckSanctionedLC uses
            ' @debug. Keep each block's own spelling when copying code between procedures.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, [error] keeps whatever the caller passed
            ' in.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retVal
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open after this call.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    
    '''<summary>
    '''This Procedure returns 1 if all committees status is 'Communicate'(sanctioned),else returns 0
    '''and it also checks appraisal type is SMA-X or not,if so then it returns SMA type (SMA-1,SMA-2,SMA-3)
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="returnappraisalcode">name is :Appraisal type code,if SMA-X then return </param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_ChkPreviousLCStatus( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal loancaseid As System.Nullable(Of Integer) _
     , ByVal committeeid As System.Nullable(Of Integer) _
     , ByVal appraisaltypecode As String _
     , ByRef returnappraisalcode As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        ' Forwards with no transaction and the default connection. returnappraisalcode and
        ' [error] are passed ByRef all the way down, so the caller sees what the procedure
        ' returns.
        Return SqlStoredProcedureExecutor.pr_p_ChkPreviousLCStatus((Nothing), return_value, loancaseid, committeeid, appraisaltypecode, returnappraisalcode, [error], debug, Nothing)
    End Function

    '''<summary>
    '''This Procedure returns 1 if all committees status is 'Communicate'(sanctioned),else returns 0
    '''and it also checks appraisal type is SMA-X or not,if so then it returns SMA type (SMA-1,SMA-2,SMA-3)
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="returnappraisalcode">name is :Appraisal type code,if SMA-X then return </param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_ChkPreviousLCStatus( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal loancaseid As System.Nullable(Of Integer) _
     , ByVal committeeid As System.Nullable(Of Integer) _
     , ByVal appraisaltypecode As String _
     , ByRef returnappraisalcode As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        ' With no transaction, the named connection is opened and closed within this single
        ' call.
        Return SqlStoredProcedureExecutor.pr_p_ChkPreviousLCStatus((Nothing), return_value, loancaseid, committeeid, appraisaltypecode, returnappraisalcode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string name, and the
    ''' connection stays open afterwards.
    ''' </summary>
    Public Shared Function pr_p_ChkPreviousLCStatus( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal loancaseid As System.Nullable(Of Integer) _
     , ByVal committeeid As System.Nullable(Of Integer) _
     , ByVal appraisaltypecode As String _
     , ByRef returnappraisalcode As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_p_ChkPreviousLCStatus(transaction, return_value, loancaseid, committeeid, appraisaltypecode, returnappraisalcode, [error], debug, Nothing)
    End Function

    '''<summary>
    '''This Procedure returns 1 if all committees status is 'Communicate'(sanctioned),else returns 0
    '''and it also checks appraisal type is SMA-X or not,if so then it returns SMA type (SMA-1,SMA-2,SMA-3)
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="returnappraisalcode">name is :Appraisal type code,if SMA-X then return </param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_ChkPreviousLCStatus( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal loancaseid As System.Nullable(Of Integer) _
     , ByVal committeeid As System.Nullable(Of Integer) _
     , ByVal appraisaltypecode As String _
     , ByRef returnappraisalcode As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_ChkPreviousLCStatus")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (loancaseid.HasValue) Then
            db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(dbCommand, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (committeeid.HasValue) Then
            db.AddParameter(dbCommand, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            db.AddParameter(dbCommand, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not (appraisaltypecode) Is Nothing) Then
            db.AddParameter(dbCommand, "@AppraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
        Else
            db.AddParameter(dbCommand, "@AppraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The input code and the returned code both use a size of 25. Keep them the same
        ' length so any code sent can also come back whole.
        dbCommand.Parameters("@AppraisalTypeCode").Size = 25
        ' @ReturnAppraisalCode is InputOutput, so the caller's returnappraisalcode is also
        ' sent to the procedure. If the procedure returns NULL, the caller's old value stays,
        ' so reset it before the call when a fresh answer is needed. Codes longer than 25 are
        ' cut.
        db.AddParameter(dbCommand, "@ReturnAppraisalCode", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, returnappraisalcode)
        dbCommand.Parameters("@ReturnAppraisalCode").Size = 25
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Each output is read and checked for NULL on its own. A NULL appraisal code does
            ' not stop return_value or [error] from being updated.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@ReturnAppraisalCode")))) Then
                returnappraisalcode = CType(db.GetParameterValue(dbCommand, "@ReturnAppraisalCode"), String)
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retVal
        Catch ex As System.Exception
            Throw ex
        Finally
            ' As in the other procedures, a caller's transaction keeps its connection open.
            ' Only a connection opened by this call is closed.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    
    '''<summary>
    '''This procedure returns the formula for the given column id.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_ColumnFormula( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal p_columnid As System.Nullable(Of Integer) _
     , ByVal p_annexid As System.Nullable(Of Integer) _
     , ByVal p_coltype As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        ' Forwards with no transaction and the default connection, so the connection is closed
        ' once the DataSet is filled.
        Return SqlStoredProcedureExecutor.pr_p_ColumnFormula((Nothing), return_value, p_columnid, p_annexid, p_coltype, [error], debug, Nothing)
    End Function

    '''<summary>
    '''This procedure returns the formula for the given column id.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_ColumnFormula( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal p_columnid As System.Nullable(Of Integer) _
     , ByVal p_annexid As System.Nullable(Of Integer) _
     , ByVal p_coltype As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        ' With no transaction, the named connection is opened and closed within this single
        ' call.
        Return SqlStoredProcedureExecutor.pr_p_ColumnFormula((Nothing), return_value, p_columnid, p_annexid, p_coltype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, so the connection stays open for the caller's
    ''' remaining work.
    ''' </summary>
    Public Shared Function pr_p_ColumnFormula( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal p_columnid As System.Nullable(Of Integer) _
     , ByVal p_annexid As System.Nullable(Of Integer) _
     , ByVal p_coltype As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_p_ColumnFormula(transaction, return_value, p_columnid, p_annexid, p_coltype, [error], debug, Nothing)
    End Function

    '''<summary>
    '''This procedure returns the formula for the given column id.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_ColumnFormula( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal p_columnid As System.Nullable(Of Integer) _
     , ByVal p_annexid As System.Nullable(Of Integer) _
     , ByVal p_coltype As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_ColumnFormula")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_columnid.HasValue) Then
            db.AddParameter(dbCommand, "@p_columnid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_columnid)
        Else
            db.AddParameter(dbCommand, "@p_columnid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_annexid.HasValue) Then
            db.AddParameter(dbCommand, "@p_Annexid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_annexid)
        Else
            db.AddParameter(dbCommand, "@p_Annexid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Nothing is sent as NULL, while an empty column type is sent as an empty string.
        If (Not (p_coltype) Is Nothing) Then
            db.AddParameter(dbCommand, "@p_Coltype", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_coltype)
        Else
            db.AddParameter(dbCommand, "@p_Coltype", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A column type longer than 10 is cut to 10 before it reaches the procedure.
        dbCommand.Parameters("@p_Coltype").Size = 10
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error leaves the caller's [error] unchanged.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retVal
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Only a connection opened by this call is closed here.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    
    '''<summary>
    '''Reads branches as per Committee Name.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_CommitteeBranches( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer) _
     , ByVal committeename As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        ' Forwards with no transaction and the default connection, so the connection is closed
        ' before returning.
        Return SqlStoredProcedureExecutor.pr_p_CommitteeBranches((Nothing), return_value, orgelementtypeid, committeename, [error], debug, Nothing)
    End Function

    '''<summary>
    '''Reads branches as per Committee Name.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_CommitteeBranches( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer) _
     , ByVal committeename As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        ' With no transaction, the named connection is opened and closed within this single
        ' call.
        Return SqlStoredProcedureExecutor.pr_p_CommitteeBranches((Nothing), return_value, orgelementtypeid, committeename, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, so the connection stays open for the caller.
    ''' </summary>
    Public Shared Function pr_p_CommitteeBranches( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer) _
     , ByVal committeename As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean)) _
     As System.Data.DataSet
        Return SqlStoredProcedureExecutor.pr_p_CommitteeBranches(transaction, return_value, orgelementtypeid, committeename, [error], debug, Nothing)
    End Function

    '''<summary>
    '''Reads branches as per Committee Name.
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    '''<param name="error">returns error description when stored proc has error.</param>
    '''<param name="debug">while 1 then debug on</param>
    Public Shared Function pr_p_CommitteeBranches( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer) _
     , ByVal committeename As String _
     , ByRef [error] As String _
     , ByVal debug As System.Nullable(Of Boolean) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_CommitteeBranches")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (orgelementtypeid.HasValue) Then
            db.AddParameter(dbCommand, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)
        Else
            db.AddParameter(dbCommand, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Only Nothing becomes NULL. An empty committee name is sent as an empty string.
        If (Not (committeename) Is Nothing) Then
            db.AddParameter(dbCommand, "@CommitteeName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, committeename)
        Else
            db.AddParameter(dbCommand, "@CommitteeName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A committee name longer than 255 is cut to 255 rather than rejected.
        dbCommand.Parameters("@CommitteeName").Size = 255
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim retVal As System.Data.DataSet
            If (transaction Is Nothing) Then
                retVal = db.ExecuteDataSet(dbCommand)
            Else
                retVal = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error leaves the caller's [error] unchanged, so clear it first if stale
            ' text would mislead.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return retVal
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open after this call.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = System.Data.ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    
    '''<summary>
    '''This is the stored procedure which is responsible for the fetching of the committee type for the employee
    '''</summary>
    '''<param name="return_value">May be an integer value like 0 for successful exit from stored proc, or nonzero for failure.</param>
    Public Shared Function pr_p_CommitteeForEmployee( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal employeeid As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer)) _
     As System.Data.DataSet
        ' Forwards with no transaction and Nothing as the connection name, selecting the
        ' default connection. Unlike the other procedures, this one takes no error or debug
        ' arguments.
        Return SqlStoredProcedureExecutor.pr_p_CommitteeForEmployee((Nothing), return_value, employeeid, orgelementtypeid, Nothing)
    End Function
    Public Shared Function pr_p_CommitteeForEmployee( _
     ByRef return_value As System.Nullable(Of Integer) _
     , ByVal employeeid As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer) _
     , ByVal connectionStringName As String) _
     As System.Data.DataSet
        ' Forwards with no transaction, so the named connection is used only for this call.
        Return SqlStoredProcedureExecutor.pr_p_CommitteeForEmployee((Nothing), return_value, employeeid, orgelementtypeid, connectionStringName)
    End Function
    Public Shared Function pr_p_CommitteeForEmployee( _
     ByVal transaction As DbTransaction _
     , ByRef return_value As System.Nullable(Of Integer) _
     , ByVal employeeid As System.Nullable(Of Integer) _
     , ByVal orgelementtypeid As System.Nullable(Of Integer)) _
     As System.Data.DataSet
        ' Forwards the caller's transaction with Nothing as the connection name, so the
        ' default connection string name is used.
        Return SqlStoredProcedureExecutor.pr_p_CommitteeForEmployee(transaction, return_value, employeeid, orgelementtypeid, Nothing)
    End Function

End Class
