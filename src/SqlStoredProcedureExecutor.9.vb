' Wraps several SQL Server stored procedures as shared functions. Each function builds a command,
' binds its parameters, runs it and returns every result set in a DataSet. For each procedure, the
' shorter overloads fill in Nothing for a missing transaction or connection string name and
' forward to the longest overload, which does all the work. That overload picks a database by name
' or from the configured default, adds the return-value, input and input-output parameters, and
' applies the configured timeout. It then runs inside the caller's transaction when one is given,
' copies non-null outputs back into the ByRef arguments and, outside a transaction, closes any
' connection still open on the command. Calls share no state: each one gets its own Database from
' the factory and a fresh DbCommand.
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_h_GetUnApprovedLeaveApplications"
    Public Shared Function Pr_h_GetUnApprovedLeaveApplications( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet

        Dim _database As Database = Nothing
        ' A null or empty name both fall back to the configured default name, which is why
        ' forwarding overloads can simply pass Nothing. Any other name must exist in configuration
        ' or CreateDatabase fails before a command is built.
        If System.String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is typed as a stored procedure, so the text is run as a procedure name and
        ' its parameters are matched to the procedure by name, not by position.
        Dim _cmd As DbCommand = _database.GetStoredProcCommand("Pr_h_GetUnApprovedLeaveApplications")
        ' A ReturnValue parameter is never sent to the server; it only receives the integer from
        ' the procedure's RETURN statement, so the incoming return_value has no effect here.
        _database.AddParameter(_cmd, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' InputOutput sends the caller's current text in and lets the procedure overwrite it; the
        ' new value is read back after execution.
        _database.AddParameter(_cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' An explicit size gives the output buffer room for up to 4000 characters of returned
        ' text; longer text from the procedure is cut to that length.
        _cmd.Parameters("@error").Size = 4000
        ' A missing debug flag is bound as SQL NULL rather than left out, so the procedure always
        ' receives an @Debug argument.
        If debug.HasValue Then
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on every call and replaces the command's
            ' default, so one setting governs every procedure in this class.
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            ' Holds one DataTable per result set, in the order the procedure returns them; a
            ' procedure that returns no rows still yields a DataSet.
            Dim returnValue As DataSet
            ' Without a transaction, ExecuteDataSet opens and closes its own connection. With one,
            ' the command runs on the transaction's connection, so its effects commit or roll back
            ' together with the caller's other work.
            If transaction Is Nothing Then
                returnValue = _database.ExecuteDataSet(_cmd)
            Else
                returnValue = _database.ExecuteDataSet(_cmd, transaction)
            End If
            ' Outputs are read only after the DataSet is filled, because the provider sets output
            ' and return values once all result sets have been consumed. The IsDBNull guard means
            ' a NULL leaves return_value as the caller passed it.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@RETURN_VALUE")) Then return_value = CType(_database.GetParameterValue(_cmd, "@RETURN_VALUE"), Integer?)
            ' For example, if the caller passes earlier text in error and the procedure leaves
            ' @error NULL, that earlier text is kept, not replaced by Nothing; if the procedure
            ' writes a message, the message replaces it.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@error")) Then [error] = CType(_database.GetParameterValue(_cmd, "@error"), String)
            Return returnValue

        Catch e As System.Exception
            ' On any failure the copy-back lines above are skipped, so every ByRef output keeps
            ' its incoming value; the exception reaches the caller after the Finally block has
            ' run.
            Throw e
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction owns
            ' its connection, which must stay open until that transaction commits or rolls back.
            ' The Nothing and state checks avoid touching a command that has no connection or
            ' whose connection is already closed.
            If ((transaction Is Nothing) _
                        AndAlso ((_cmd.Connection IsNot Nothing) _
                        AndAlso (_cmd.Connection.State = ConnectionState.Open))) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_h_isTransferDateValid"
    ''' <summary>
    ''' Simplest form: runs with no transaction on the default connection. The ByRef outputs are
    ''' passed straight through, so the values set by the full overload reach this caller.
    ''' </summary>
    Public Shared Function Pr_h_isTransferDateValid( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_employeeid As Nullable(Of Integer), _
   ByVal p_transferdate As Nullable(Of DateTime), _
   ByRef p_lasteffectivedate As Nullable(Of DateTime)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_h_isTransferDateValid(DirectCast(Nothing, DbTransaction), return_value, p_employeeid, p_transferdate, p_lasteffectivedate, Nothing)
    End Function

    ''' <summary>
    ''' Same as above but against a named connection string; still outside any transaction.
    ''' </summary>
    Public Shared Function Pr_h_isTransferDateValid( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_employeeid As Nullable(Of Integer), _
   ByVal p_transferdate As Nullable(Of DateTime), _
   ByRef p_lasteffectivedate As Nullable(Of DateTime), _
   ByVal connectionStringName As System.String) As DataSet
        Return SqlStoredProcedureExecutor.Pr_h_isTransferDateValid(DirectCast(Nothing, DbTransaction), return_value, p_employeeid, p_transferdate, p_lasteffectivedate, connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction while using the default connection string name for the
    ''' Database; the command itself runs on the transaction's connection.
    ''' </summary>
    Public Shared Function Pr_h_isTransferDateValid( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_employeeid As Nullable(Of Integer), _
   ByVal p_transferdate As Nullable(Of DateTime), _
   ByRef p_lasteffectivedate As Nullable(Of DateTime)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_h_isTransferDateValid(transaction, return_value, p_employeeid, p_transferdate, p_lasteffectivedate, Nothing)
    End Function

    Public Shared Function Pr_h_isTransferDateValid( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_employeeid As Nullable(Of Integer), _
   ByVal p_transferdate As Nullable(Of DateTime), _
   ByRef p_lasteffectivedate As Nullable(Of DateTime), _
   ByVal connectionStringName As System.String) As DataSet

        Dim _database As Database = Nothing
        If System.String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _cmd As DbCommand = _database.GetStoredProcCommand("Pr_h_isTransferDateValid")
        _database.AddParameter(_cmd, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Each missing nullable input is bound as SQL NULL instead of being omitted, so the
        ' procedure always receives every parameter bound below.
        If p_employeeid.HasValue Then
            _database.AddParameter(_cmd, "@p_employeeid", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_employeeid)
        Else
            _database.AddParameter(_cmd, "@p_employeeid", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_transferdate.HasValue Then
            _database.AddParameter(_cmd, "@p_transferDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_transferdate)
        Else
            _database.AddParameter(_cmd, "@p_transferDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current p_lasteffectivedate is sent in, and the procedure may replace it;
        ' DbType.DateTime maps to the SQL Server datetime type.
        _database.AddParameter(_cmd, "@p_lastEffectiveDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, p_lasteffectivedate)

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            ' Same choice as the other procedures: standalone execution opens its own connection,
            ' while a given transaction supplies both connection and transaction.
            If transaction Is Nothing Then
                returnValue = _database.ExecuteDataSet(_cmd)
            Else
                returnValue = _database.ExecuteDataSet(_cmd, transaction)
            End If
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@RETURN_VALUE")) Then return_value = CType(_database.GetParameterValue(_cmd, "@RETURN_VALUE"), Integer?)
            ' For example, if the caller passes one date and the procedure writes a different
            ' date, the caller sees the new date; if the procedure writes NULL, the caller keeps
            ' the date it passed in.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@p_lastEffectiveDate")) Then p_lasteffectivedate = CType(_database.GetParameterValue(_cmd, "@p_lastEffectiveDate"), DateTime?)
            Return returnValue

        Catch e As System.Exception
            Throw e
        Finally
            ' The same ownership rule applies: inside a caller's transaction the connection is
            ' left open for that transaction.
            If ((transaction Is Nothing) _
                        AndAlso ((_cmd.Connection IsNot Nothing) _
                        AndAlso (_cmd.Connection.State = ConnectionState.Open))) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_p_ApplicantAddress"
    ''' <summary>
    ''' Simplest form for Pr_p_ApplicantAddress: no transaction, default connection; error is passed
    ''' ByRef so the procedure's message reaches this caller.
    ''' </summary>
    Public Shared Function Pr_p_ApplicantAddress( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_applicantid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_p_ApplicantAddress(DirectCast(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_p_ApplicantAddress( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_applicantid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet
        Return SqlStoredProcedureExecutor.Pr_p_ApplicantAddress(DirectCast(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function Pr_p_ApplicantAddress( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_applicantid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_p_ApplicantAddress(transaction, return_value, p_applicantid, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_p_ApplicantAddress( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_applicantid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet

        Dim _database As Database = Nothing
        If System.String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _cmd As DbCommand = _database.GetStoredProcCommand("Pr_p_ApplicantAddress")
        _database.AddParameter(_cmd, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A missing applicant id is sent as NULL; how a NULL id is handled is up to the procedure.
        If p_applicantid.HasValue Then
            _database.AddParameter(_cmd, "@p_ApplicantId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_applicantid)
        Else
            _database.AddParameter(_cmd, "@p_ApplicantId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This procedure spells the parameter @Error. The name added here must match the one read
        ' back after execution, so renaming one means renaming both.
        _database.AddParameter(_cmd, "@Error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Gives the returned message room for 4000 characters, the same as the other error outputs
        ' in this class.
        _cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = _database.ExecuteDataSet(_cmd)
            Else
                returnValue = _database.ExecuteDataSet(_cmd, transaction)
            End If
            ' Return code and message are copied back independently; a NULL in either leaves only
            ' that argument unchanged.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@RETURN_VALUE")) Then return_value = CType(_database.GetParameterValue(_cmd, "@RETURN_VALUE"), Integer?)
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@Error")) Then [error] = CType(_database.GetParameterValue(_cmd, "@Error"), String)
            Return returnValue

        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is closed only for standalone calls, so a caller's transaction is
            ' never cut off mid-way.
            If ((transaction Is Nothing) _
                        AndAlso ((_cmd.Connection IsNot Nothing) _
                        AndAlso (_cmd.Connection.State = ConnectionState.Open))) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_p_GetLoanCaseId"
    ''' <summary>
    ''' Simplest form for Pr_p_GetLoanCaseId: no transaction, default connection.
    ''' </summary>
    Public Shared Function Pr_p_GetLoanCaseId( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_loancaseid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_p_GetLoanCaseId(DirectCast(Nothing, DbTransaction), return_value, p_loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_p_GetLoanCaseId( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_loancaseid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet
        Return SqlStoredProcedureExecutor.Pr_p_GetLoanCaseId(DirectCast(Nothing, DbTransaction), return_value, p_loancaseid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function Pr_p_GetLoanCaseId( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_loancaseid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_p_GetLoanCaseId(transaction, return_value, p_loancaseid, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_p_GetLoanCaseId( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_loancaseid As Nullable(Of Integer), _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet

        Dim _database As Database = Nothing
        If System.String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _cmd As DbCommand = _database.GetStoredProcCommand("Pr_p_GetLoanCaseId")
        _database.AddParameter(_cmd, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A case id without a value is bound as NULL rather than zero, so the procedure can tell
        ' "not given" apart from an id of 0.
        If p_loancaseid.HasValue Then
            _database.AddParameter(_cmd, "@p_LoanCaseId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_loancaseid)
        Else
            _database.AddParameter(_cmd, "@p_LoanCaseId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @Error is InputOutput with a 4000-character buffer, like the other procedures that
        ' report an error text.
        _database.AddParameter(_cmd, "@Error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        _cmd.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = _database.ExecuteDataSet(_cmd)
            Else
                returnValue = _database.ExecuteDataSet(_cmd, transaction)
            End If
            ' As elsewhere, outputs are read after the DataSet is filled, and a NULL keeps the
            ' caller's incoming value.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@RETURN_VALUE")) Then return_value = CType(_database.GetParameterValue(_cmd, "@RETURN_VALUE"), Integer?)
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@Error")) Then [error] = CType(_database.GetParameterValue(_cmd, "@Error"), String)
            Return returnValue

        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is closed only when this call opened it, that is, when no transaction
            ' was passed.
            If ((transaction Is Nothing) _
                        AndAlso ((_cmd.Connection IsNot Nothing) _
                        AndAlso (_cmd.Connection.State = ConnectionState.Open))) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_r_GetLCReceivedRegister"
    ''' <summary>
    ''' Simplest form for Pr_r_GetLCReceivedRegister: no transaction, default connection; only
    ''' return_value is ByRef.
    ''' </summary>
    Public Shared Function Pr_r_GetLCReceivedRegister( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_passflag As Nullable(Of Integer), _
   ByVal p_orgelementid As Nullable(Of Integer), _
   ByVal p_fromdate As Nullable(Of DateTime), _
   ByVal p_todate As Nullable(Of DateTime), _
   ByVal p_criteria As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_r_GetLCReceivedRegister(DirectCast(Nothing, DbTransaction), return_value, p_passflag, p_orgelementid, p_fromdate, p_todate, p_criteria, debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_r_GetLCReceivedRegister( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_passflag As Nullable(Of Integer), _
   ByVal p_orgelementid As Nullable(Of Integer), _
   ByVal p_fromdate As Nullable(Of DateTime), _
   ByVal p_todate As Nullable(Of DateTime), _
   ByVal p_criteria As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet
        Return SqlStoredProcedureExecutor.Pr_r_GetLCReceivedRegister(DirectCast(Nothing, DbTransaction), return_value, p_passflag, p_orgelementid, p_fromdate, p_todate, p_criteria, debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function Pr_r_GetLCReceivedRegister( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_passflag As Nullable(Of Integer), _
   ByVal p_orgelementid As Nullable(Of Integer), _
   ByVal p_fromdate As Nullable(Of DateTime), _
   ByVal p_todate As Nullable(Of DateTime), _
   ByVal p_criteria As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_r_GetLCReceivedRegister(transaction, return_value, p_passflag, p_orgelementid, p_fromdate, p_todate, p_criteria, debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs Pr_r_GetLCReceivedRegister with a pass flag, an org element id, a from/to date pair and
    ''' a criteria string. Apart from the return code, every parameter is input-only, so the DataSet
    ''' is the only other result.
    ''' </summary>
    Public Shared Function Pr_r_GetLCReceivedRegister( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal p_passflag As Nullable(Of Integer), _
   ByVal p_orgelementid As Nullable(Of Integer), _
   ByVal p_fromdate As Nullable(Of DateTime), _
   ByVal p_todate As Nullable(Of DateTime), _
   ByVal p_criteria As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet

        Dim _database As Database = Nothing
        If System.String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _cmd As DbCommand = _database.GetStoredProcCommand("Pr_r_GetLCReceivedRegister")
        _database.AddParameter(_cmd, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If p_passflag.HasValue Then
            _database.AddParameter(_cmd, "@p_passFlag", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_passflag)
        Else
            _database.AddParameter(_cmd, "@p_passFlag", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            _database.AddParameter(_cmd, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            _database.AddParameter(_cmd, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The from and to dates are bound independently, each becoming NULL when absent. Any rule
        ' on their order or on open-ended ranges is left to the procedure.
        If p_fromdate.HasValue Then
            _database.AddParameter(_cmd, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            _database.AddParameter(_cmd, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            _database.AddParameter(_cmd, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            _database.AddParameter(_cmd, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' p_criteria is a String, so it is tested with Is Nothing instead of HasValue. Only
        ' Nothing becomes NULL; an empty string is still sent as text.
        If (Not p_criteria Is Nothing) Then
            _database.AddParameter(_cmd, "@p_criteria", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_criteria)
        Else
            _database.AddParameter(_cmd, "@p_criteria", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size caps the criteria text that is sent, because SqlClient truncates a longer
        ' input: a 1200-character criteria reaches the procedure as its first 1000 characters.
        _cmd.Parameters("@p_criteria").Size = 1000
        If debug.HasValue Then
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            _database.AddParameter(_cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = _database.ExecuteDataSet(_cmd)
            Else
                returnValue = _database.ExecuteDataSet(_cmd, transaction)
            End If
            ' Only the return code is read back, since this procedure binds no other output.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@RETURN_VALUE")) Then return_value = CType(_database.GetParameterValue(_cmd, "@RETURN_VALUE"), Integer?)
            Return returnValue

        Catch e As System.Exception
            Throw e
        Finally
            ' The same rule applies: with a transaction the connection stays open for the caller.
            If ((transaction Is Nothing) _
                        AndAlso ((_cmd.Connection IsNot Nothing) _
                        AndAlso (_cmd.Connection.State = ConnectionState.Open))) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_rp_GetSQParentGroupsName"
    ''' <summary>
    ''' Simplest form for Pr_rp_GetSQParentGroupsName: no transaction, default connection;
    ''' return_query and error are passed ByRef so both texts reach the caller.
    ''' </summary>
    Public Shared Function Pr_rp_GetSQParentGroupsName( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal groupid As Nullable(Of Integer), _
   ByRef return_query As System.String, _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_rp_GetSQParentGroupsName(DirectCast(Nothing, DbTransaction), return_value, groupid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_rp_GetSQParentGroupsName( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal groupid As Nullable(Of Integer), _
   ByRef return_query As System.String, _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet
        Return SqlStoredProcedureExecutor.Pr_rp_GetSQParentGroupsName(DirectCast(Nothing, DbTransaction), return_value, groupid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function Pr_rp_GetSQParentGroupsName( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal groupid As Nullable(Of Integer), _
   ByRef return_query As System.String, _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_rp_GetSQParentGroupsName(transaction, return_value, groupid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_rp_GetSQParentGroupsName( _
   ByVal transaction As DbTransaction, _
   ByRef return_value As Nullable(Of Integer), _
   ByVal groupid As Nullable(Of Integer), _
   ByRef return_query As System.String, _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean), _
   ByVal connectionStringName As System.String) As DataSet

        Dim _database As Database = Nothing
        If System.String.IsNullOrEmpty(connectionStringName) Then
            _database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _cmd As DbCommand = _database.GetStoredProcCommand("Pr_rp_GetSQParentGroupsName")
        _database.AddParameter(_cmd, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If groupid.HasValue Then
            _database.AddParameter(_cmd, "@GroupId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, groupid)
        Else
            _database.AddParameter(_cmd, "@GroupId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @Return_Query is InputOutput, so the caller's current text is sent in and may be
        ' replaced. Its 4000-character buffer is separate from the error buffer below, so each
        ' text can use the full length.
        _database.AddParameter(_cmd, "@Return_Query", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, return_query)
        _cmd.Parameters("@Return_Query").Size = 4000
        _database.AddParameter(_cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000
        ' This procedure's debug parameter is written @debug in lower case; the flag is sent as
        ' NULL when absent.
        If debug.HasValue Then
            _database.AddParameter(_cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            _database.AddParameter(_cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = _database.ExecuteDataSet(_cmd)
            Else
                returnValue = _database.ExecuteDataSet(_cmd, transaction)
            End If
            ' The three outputs are copied one by one, so a NULL in one does not stop the others
            ' from updating. For example, a filled @Return_Query with a NULL @error sets
            ' return_query and leaves error as passed in.
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@RETURN_VALUE")) Then return_value = CType(_database.GetParameterValue(_cmd, "@RETURN_VALUE"), Integer?)
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@Return_Query")) Then return_query = CType(_database.GetParameterValue(_cmd, "@Return_Query"), String)
            If Not IsDBNull(_database.GetParameterValue(_cmd, "@error")) Then [error] = CType(_database.GetParameterValue(_cmd, "@error"), String)
            Return returnValue

        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is closed only when no transaction was passed, so a caller's
            ' transaction keeps its connection.
            If ((transaction Is Nothing) _
                        AndAlso ((_cmd.Connection IsNot Nothing) _
                        AndAlso (_cmd.Connection.State = ConnectionState.Open))) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_rp_GetSQParentReportItemsName"
    ''' <summary>
    ''' Simplest form for Pr_rp_GetSQParentReportItemsName, keyed by a report id. It forwards with
    ''' no transaction and Nothing for the connection string name, which selects the configured
    ''' default, and passes return_value, return_query and error through ByRef.
    ''' </summary>
    Public Shared Function Pr_rp_GetSQParentReportItemsName( _
   ByRef return_value As Nullable(Of Integer), _
   ByVal reportid As Nullable(Of Integer), _
   ByRef return_query As System.String, _
   ByRef [error] As System.String, _
   ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.Pr_rp_GetSQParentReportItemsName(DirectCast(Nothing, DbTransaction), return_value, reportid, return_query, [error], debug, Nothing)
    End Function

#End Region

End Class
