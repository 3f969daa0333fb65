' Wraps database stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. Each full overload picks a Database from a connection string name, falling
' back to ConfigManager.ConnectionStringName. It then builds a stored-procedure command and adds
' typed parameters, sending Nothing nullables as DBNull. It runs the command, alone or inside a
' caller's transaction. Afterwards it copies the return code and the @error output back through
' ByRef arguments. The shorter overloads only fill in Nothing for the transaction and/or
' connection name and forward to the full one, so behaviour changes belong in the full overload.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_DailyDepositInterestCalculation"
    ''' <summary>
    ''' Runs pr_x_DailyDepositInterestCalculation and returns every result set it produces. On
    ''' success, return_value and [error] are overwritten from the procedure's outputs; if either
    ''' output comes back as DBNull, the caller's original value is left in place.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestCalculation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal p_userid As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), _
    ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal p_interestflag As System.Nullable(Of Boolean), _
    ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' A null or empty connectionStringName both select the configured default, so passing ""
        ' behaves exactly like passing Nothing.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Each parameter below is matched to the procedure by name, so the names must match the
        ' procedure's own parameter names; the C# casing in the strings is kept deliberately and
        ' changing it only matters if the database collation is case-sensitive.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_DailyDepositInterestCalculation")
        ' The value given for a ReturnValue parameter is not sent to the server; return_value is
        ' only read back after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable argument follows the same rule: with a value it is passed as-is, without
        ' one it becomes DBNull so the procedure receives SQL NULL instead of a missing parameter.
        ' For example, p_fromdate = Nothing sends @p_FromDate = NULL.
        If p_fromdate.HasValue Then
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_uptodate.HasValue Then
            db.AddParameter(command, "@p_UptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            db.AddParameter(command, "@p_UptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_agentclientid.HasValue Then
            db.AddParameter(command, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(command, "@p_AgentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The two Boolean flags map to DbType.Boolean, which SqlClient sends as bit; Nothing again
        ' becomes NULL rather than False.
        If p_calculateunpostedinterest.HasValue Then
            db.AddParameter(command, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_calculateunpostedinterest)
        Else
            db.AddParameter(command, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_interestflag.HasValue Then
            db.AddParameter(command, "@p_interestFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_interestflag)
        Else
            db.AddParameter(command, "@p_interestFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so whatever string the caller passes in is sent to the procedure
        ' and may be replaced by the procedure's own message.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size; left at zero, SqlClient
        ' rejects the command. Messages longer than 4000 characters are truncated to this length.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is applied inside the Try, so a bad configured value surfaces through
            ' the same Finally cleanup as an execution failure.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim toReturn As DataSet
            ' Without a transaction, Enterprise Library opens and manages its own connection; with
            ' one, the command joins that transaction's connection and must target the same
            ' database.
            If transaction Is Nothing Then
                toReturn = db.ExecuteDataSet(command)
            Else
                toReturn = db.ExecuteDataSet(command, transaction)
            End If
            ' Output and return values are only available after ExecuteDataSet has read all result
            ' sets, which is why they are read here and not before execution.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' For example, if the procedure leaves @error as NULL, the caller's [error] keeps the
            ' value it was called with rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return toReturn
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection created for this call is closed; a connection that belongs to the
            ' caller's transaction stays open so the caller can still commit or roll back.
            If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = System.Data.ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "pr_x_DailyDepositInterestPosting"

    ''' <summary>
    ''' Runs pr_x_DailyDepositInterestPosting outside any transaction on the default configured
    ''' connection.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestPosting(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), _
    ByVal p_uptodate As System.Nullable(Of DateTime), ByVal p_passofficer As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_DailyDepositInterestPosting(Nothing, return_value, p_fromdate, p_uptodate, p_passofficer, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload but against the named connection string; Nothing or "" still
    ''' selects the default.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestPosting(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), _
    ByVal p_uptodate As System.Nullable(Of DateTime), ByVal p_passofficer As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_DailyDepositInterestPosting(Nothing, return_value, p_fromdate, p_uptodate, p_passofficer, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the procedure inside the caller's transaction on the default connection name. The
    ''' Database built from that name must reach the same server as the transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestPosting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal p_passofficer As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), _
    ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_DailyDepositInterestPosting(transaction, return_value, p_fromdate, p_uptodate, p_passofficer, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full implementation for pr_x_DailyDepositInterestPosting, which the other three overloads
    ''' forward to. It takes a pass-officer id instead of the user, agent and flag arguments of the
    ''' calculation procedure, but otherwise follows the same build, execute and read-back sequence.
    ''' </summary>
    Public Shared Function pr_x_DailyDepositInterestPosting(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_uptodate As System.Nullable(Of DateTime), ByVal p_passofficer As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), _
    ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Connection selection repeats the calculation procedure's rule: empty or null name means
        ' the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_DailyDepositInterestPosting")
        ' The return-value parameter is added first; its position does not affect name-based
        ' matching, but keeping it first mirrors the other wrappers.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_fromdate.HasValue Then
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_uptodate.HasValue Then
            db.AddParameter(command, "@p_UptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_uptodate)
        Else
            db.AddParameter(command, "@p_UptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' With no value, the procedure receives NULL for @p_passOfficer, so any default declared
        ' on the procedure side is not applied.
        If p_passofficer.HasValue Then
            db.AddParameter(command, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(command, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's [error] text is sent in and may come back changed; a 4000-character limit
        ' applies to the returned message.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim toReturn As DataSet
            ' The caller's transaction is not committed or rolled back here; that stays with the
            ' caller.
            If transaction Is Nothing Then
                toReturn = db.ExecuteDataSet(command)
            Else
                toReturn = db.ExecuteDataSet(command, transaction)
            End If
            ' Return code is copied only when non-null; CType unboxes the Int32 into the nullable
            ' ByRef argument.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return toReturn
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs whether execution succeeded or threw, but never touches a
            ' transaction-owned connection.
            If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = System.Data.ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "pr_x_DailyTransferClientPassing"

    ''' <summary>
    ''' Passes a single daily-transfer transaction number and officer id to
    ''' pr_x_DailyTransferClientPassing, with no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_x_DailyTransferClientPassing(ByRef return_value As System.Nullable(Of Int32), ByVal p_dailytransfertransactionnumber As System.Nullable(Of Int32), _
    ByVal p_passofficer As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_DailyTransferClientPassing(Nothing, return_value, p_dailytransfertransactionnumber, p_passofficer, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_DailyTransferClientPassing(ByRef return_value As System.Nullable(Of Int32), ByVal p_dailytransfertransactionnumber As System.Nullable(Of Int32), _
    ByVal p_passofficer As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_DailyTransferClientPassing(Nothing, return_value, p_dailytransfertransactionnumber, p_passofficer, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction-bound variant on the default connection name; forwards Nothing as the connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_x_DailyTransferClientPassing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_dailytransfertransactionnumber As System.Nullable(Of Int32), ByVal p_passofficer As System.Nullable(Of Int32), ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_DailyTransferClientPassing(transaction, return_value, p_dailytransfertransactionnumber, p_passofficer, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_DailyTransferClientPassing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), _
    ByVal p_dailytransfertransactionnumber As System.Nullable(Of Int32), ByVal p_passofficer As System.Nullable(Of Int32), ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Nothing or "" for connectionStringName falls back to ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_DailyTransferClientPassing")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing transaction number is still sent, as NULL, so the call reaches the procedure
        ' even when the caller has nothing to pass; any handling of that case happens in the
        ' database.
        If p_dailytransfertransactionnumber.HasValue Then
            db.AddParameter(command, "@p_dailyTransferTransactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_dailytransfertransactionnumber)
        Else
            db.AddParameter(command, "@p_dailyTransferTransactionNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_passofficer.HasValue Then
            db.AddParameter(command, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(command, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Same InputOutput @error contract as the other procedures; Size must be set immediately
        ' after adding it and before execution.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim toReturn As DataSet
            ' ExecuteDataSet fills and returns a new DataSet; when the procedure produces no
            ' result set, the DataSet simply has no tables.
            If transaction Is Nothing Then
                toReturn = db.ExecuteDataSet(command)
            Else
                toReturn = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' When the procedure leaves @error NULL, the ByRef [error] keeps its incoming value,
            ' so callers should clear it before the call if they test it afterwards.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return toReturn
        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections opened for this call without a transaction are closed here.
            If (transaction Is Nothing) AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = System.Data.ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
#End Region

#Region "pr_x_EcsMandate"

    ''' <summary>
    ''' Forwards pr_x_EcsMandate with no transaction and the default connection. Besides
    ''' return_value and [error], p_out_newtransactionno is ByRef and is passed straight through for
    ''' the forwarded call to fill in.
    ''' </summary>
    Public Overloads Shared Function pr_x_EcsMandate(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), _
    ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_ecstypeid As System.Nullable(Of Int32), _
    ByVal p_ecscompanyid As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_executionday As System.Nullable(Of Int32), _
    ByVal p_frequency As System.Nullable(Of Int32), ByVal p_ecsamount As System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_banklistid As System.Nullable(Of Int32), _
    ByVal p_branchlistid As System.Nullable(Of Int32), ByVal p_accountuserno As String, ByVal p_sequenceno As String, ByVal p_userid As System.Nullable(Of Int32), _
    ByRef p_out_newtransactionno As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_EcsMandate(Nothing, return_value, p_transactiontype, p_accountid, p_orgelementid, p_ecstypeid, p_ecscompanyid, p_fromdate, p_todate, p_executionday, p_frequency, p_ecsamount _
        , p_remarks, p_banklistid, p_branchlistid, p_accountuserno, p_sequenceno, p_userid, p_out_newtransactionno, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload but on the named connection string; Nothing or "" still means
    ''' the default.
    ''' </summary>
    Public Overloads Shared Function pr_x_EcsMandate(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), _
    ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_ecstypeid As System.Nullable(Of Int32), _
    ByVal p_ecscompanyid As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_executionday As System.Nullable(Of Int32), _
    ByVal p_frequency As System.Nullable(Of Int32), ByVal p_ecsamount As System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_banklistid As System.Nullable(Of Int32), _
    ByVal p_branchlistid As System.Nullable(Of Int32), ByVal p_accountuserno As String, ByVal p_sequenceno As String, ByVal p_userid As System.Nullable(Of Int32), _
    ByRef p_out_newtransactionno As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_EcsMandate(Nothing, return_value, p_transactiontype, p_accountid, p_orgelementid, p_ecstypeid, p_ecscompanyid, p_fromdate, p_todate, p_executionday, p_frequency, p_ecsamount _
        , p_remarks, p_banklistid, p_branchlistid, p_accountuserno, p_sequenceno, p_userid, p_out_newtransactionno, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction-bound variant on the default connection name; Nothing is forwarded as
    ''' connectionStringName.
    ''' </summary>
    Public Overloads Shared Function pr_x_EcsMandate(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiontype As System.Nullable(Of Int32), _
    ByVal p_accountid As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_ecstypeid As System.Nullable(Of Int32), _
    ByVal p_ecscompanyid As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_executionday As System.Nullable(Of Int32), _
    ByVal p_frequency As System.Nullable(Of Int32), ByVal p_ecsamount As System.Nullable(Of Decimal), ByVal p_remarks As String, ByVal p_banklistid As System.Nullable(Of Int32), _
    ByVal p_branchlistid As System.Nullable(Of Int32), ByVal p_accountuserno As String, ByVal p_sequenceno As String, ByVal p_userid As System.Nullable(Of Int32), _
    ByRef p_out_newtransactionno As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' All ByRef outputs, including p_out_newtransactionno, are forwarded by reference, so
        ' values set by the forwarded call reach this overload's caller.
        Return pr_x_EcsMandate(transaction, return_value, p_transactiontype, p_accountid, p_orgelementid, p_ecstypeid, p_ecscompanyid, p_fromdate, p_todate, p_executionday, p_frequency, p_ecsamount _
           , p_remarks, p_banklistid, p_branchlistid, p_accountuserno, p_sequenceno, p_userid, p_out_newtransactionno, [error], debug, Nothing)
    End Function


#End Region

End Class
