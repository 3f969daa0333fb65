' Runs named stored procedures as shared functions that each return the DataSet the procedure
' produces, along with its return code and an @error message. Every procedure has a full overload
' taking a transaction and a connection-string name. The shorter overloads fill whichever of those
' two they lack with Nothing and delegate. The full overload picks a Database from the given name
' or the configured default, then builds the command with Nothing mapped to DBNull. It runs the
' procedure either on its own connection or inside the caller's transaction, and copies the return
' code and @error back through ByRef arguments. The only state shared between calls is the
' ConfigManager's connection-string name and command timeout.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "pr_p_GetCheckForPreviousActivity"


    ''' <summary>
    ''' Runs pr_p_GetCheckForPreviousActivity and returns its result sets; return_value and [error]
    ''' are ByRef, so after a successful call they hold what the procedure sent back, unless the
    ''' procedure left them NULL.
    ''' </summary>
    Public Shared Function pr_p_GetCheckForPreviousActivity(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal appraisaltypecode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A connectionStringName of Nothing and one of "" both fall through to the configured
        ' default, so callers cannot select a connection whose name is empty.
        Dim db As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name itself, so it must match the database object
        ' exactly; each parameter added below is bound by name.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCheckForPreviousActivity")
        ' A ReturnValue parameter is not sent to the procedure; the value passed here is only a
        ' placeholder, and the real code is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable argument becomes either its value or DBNull; for example, loancaseid =
        ' Nothing makes the procedure receive @LoanCaseId as SQL NULL rather than 0.
        If (loancaseid.HasValue) Then
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (committeeid.HasValue) Then
            db.AddParameter(cmd, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            db.AddParameter(cmd, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only Nothing maps to NULL here; an empty string is passed through as an empty ANSI
        ' string, so "" and Nothing reach the procedure differently.
        If (Not (appraisaltypecode) Is Nothing) Then
            db.AddParameter(cmd, "@AppraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
        Else
            db.AddParameter(cmd, "@AppraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This AddParameter overload takes no size, so the size is set afterwards by looking the
        ' parameter up by the same name; a mismatch between the two names would fail at this
        ' lookup.
        cmd.Parameters.Item("@AppraisalTypeCode").Size = 25
        ' @error is InputOutput, so the caller's current text is sent in and may be replaced on
        ' return; the caller's ByRef variable is also the fallback if nothing comes back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs a non-zero size so the provider can hold the returned
        ' text; 4000 is the longest message this call can bring back.
        cmd.Parameters.Item("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The timeout is read from configuration on every call, so a changed setting affects the
        ' next execution without any state in this class.
        Dim _result As DataSet
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Finally, execute the command.
            If (transaction Is Nothing) Then
                _result = db.ExecuteDataSet(cmd)
            Else
                _result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are only readable once all result sets have been consumed,
            ' which ExecuteDataSet does before returning; a DBNull return code leaves the caller's
            ' return_value as it was.
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, the caller keeps whatever it passed in; e.g.
            ' passing "old" and getting NULL back leaves [error] = "old", so callers should clear
            ' it before calling.
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            ' The Finally block still runs before the caller receives the DataSet; because a
            ' DataSet holds its rows in memory, closing the connection afterwards does not empty
            ' it.
            Return _result
        Catch ex As Exception
            ' When execution throws, the ByRef assignments above are skipped, so return_value and
            ' [error] keep the values the caller passed in.
            Throw ex
        Finally
            ' Close the connection, if it was created by the method call.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' The simplest form runs on the configured default connection with no transaction, by passing
    ''' Nothing for both to the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetCheckForPreviousCommittee(ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal appraisaltypecode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckForPreviousCommittee(CType(Nothing, DbTransaction), return_value, loancaseid, committeeid, appraisaltypecode, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    ''' <summary>
    ''' This form uses the named connection string but no transaction; an empty or Nothing name
    ''' still falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_p_GetCheckForPreviousCommittee(ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal appraisaltypecode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetCheckForPreviousCommittee(CType(Nothing, DbTransaction), return_value, loancaseid, committeeid, appraisaltypecode, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' This form runs inside the caller's transaction with the default connection-string name; the
    ''' transaction must belong to a connection on the same database the factory resolves.
    ''' </summary>
    Public Shared Function pr_p_GetCheckForPreviousCommittee(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal appraisaltypecode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckForPreviousCommittee(transaction, return_value, loancaseid, committeeid, appraisaltypecode, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    ''' <summary>
    ''' Runs pr_p_GetCheckForPreviousCommittee with the same parameter shapes and sizes as the
    ''' previous-activity check. Only the procedure name differs, so changes to one usually need
    ''' matching changes to the other.
    ''' </summary>
    Public Shared Function pr_p_GetCheckForPreviousCommittee(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal appraisaltypecode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name is the only thing that makes this command different from the
        ' previous-activity one above.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCheckForPreviousCommittee")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (loancaseid.HasValue) Then
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (committeeid.HasValue) Then
            db.AddParameter(cmd, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, committeeid)
        Else
            db.AddParameter(cmd, "@CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' As with the other string inputs, only Nothing is sent as NULL; "" is sent as an empty
        ' string.
        If (Not (appraisaltypecode) Is Nothing) Then
            db.AddParameter(cmd, "@AppraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypecode)
        Else
            db.AddParameter(cmd, "@AppraisalTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after the add, by the same parameter name; 25 matches the value used for
        ' this parameter in the previous-activity check.
        cmd.Parameters.Item("@AppraisalTypeCode").Size = 25
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim _result As DataSet
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Finally, execute the command.
            If (transaction Is Nothing) Then
                _result = db.ExecuteDataSet(cmd)
            Else
                _result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when it is not DBNull, leaving the caller's
            ' value untouched otherwise.
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection, if it was created by the method call.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region


#Region "pr_p_GetCheckSanctionedLoanCase"


    ''' <summary>
    ''' This form uses the configured default connection and no transaction, delegating with Nothing
    ''' for both.
    ''' </summary>
    Public Shared Function pr_p_GetCheckSanctionedLoanCase(ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal appraisalcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckSanctionedLoanCase(CType(Nothing, DbTransaction), return_value, orgelementid, loancaseid, appraisalcode, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    ''' <summary>
    ''' This form uses the named connection string, or the default when the name is empty, without a
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_p_GetCheckSanctionedLoanCase(ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal appraisalcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetCheckSanctionedLoanCase(CType(Nothing, DbTransaction), return_value, orgelementid, loancaseid, appraisalcode, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' This form runs inside the caller's transaction on the default connection-string name.
    ''' </summary>
    Public Shared Function pr_p_GetCheckSanctionedLoanCase(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal appraisalcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckSanctionedLoanCase(transaction, return_value, orgelementid, loancaseid, appraisalcode, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    Public Shared Function pr_p_GetCheckSanctionedLoanCase(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByVal appraisalcode As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCheckSanctionedLoanCase")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The parameter order follows the procedure's declaration here, @OrgElementId before
        ' @LoanCaseId, although binding itself is by name.
        If (orgelementid.HasValue) Then
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (loancaseid.HasValue) Then
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A Nothing appraisalcode is sent as NULL; any other string, including "", is sent as
        ' given.
        If (Not (appraisalcode) Is Nothing) Then
            db.AddParameter(cmd, "@AppraisalCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, appraisalcode)
        Else
            db.AddParameter(cmd, "@AppraisalCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This code gets a size of 40, unlike the 25 used for the appraisal type code in the
        ' committee and activity checks.
        cmd.Parameters.Item("@AppraisalCode").Size = 40
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim _result As DataSet
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Finally, execute the command.
            If (transaction Is Nothing) Then
                _result = db.ExecuteDataSet(cmd)
            Else
                _result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Only non-NULL values overwrite the caller's return_value and [error]; NULLs leave
            ' the caller's own values in place.
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection, if it was created by the method call.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

    ''' <summary>
    ''' This form uses the configured default connection and no transaction to run the
    ''' scheme-purpose check.
    ''' </summary>
    Public Shared Function pr_p_GetCheckSchemePurposeId(ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckSchemePurposeId(CType(Nothing, DbTransaction), return_value, schemepurposeid, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    ''' <summary>
    ''' This form uses the named connection string without a transaction; an empty name falls back
    ''' to the default.
    ''' </summary>
    Public Shared Function pr_p_GetCheckSchemePurposeId(ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetCheckSchemePurposeId(CType(Nothing, DbTransaction), return_value, schemepurposeid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' This form runs the scheme-purpose check inside the caller's transaction on the default
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_p_GetCheckSchemePurposeId(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckSchemePurposeId(transaction, return_value, schemepurposeid, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    Public Shared Function pr_p_GetCheckSchemePurposeId(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCheckSchemePurposeId")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The parameter name here starts in lower case (@schemePurposeId); it must be spelled the
        ' way the procedure declares it.
        If (schemepurposeid.HasValue) Then
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The @error text travels both ways, and the size of 4000 lets a long message come back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim _result As DataSet
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Finally, execute the command.
            If (transaction Is Nothing) Then
                _result = db.ExecuteDataSet(cmd)
            Else
                _result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' After ExecuteDataSet has read every result set, the output values are available;
            ' DBNull results leave the ByRef arguments unchanged.
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection, if it was created by the method call.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' This form uses the configured default connection and no transaction to run the
    ''' block-applicant check.
    ''' </summary>
    Public Shared Function pr_p_GetCheckforBlockApplicant(ByRef return_value As Nullable(Of Integer), ByVal applicantid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckforBlockApplicant(CType(Nothing, DbTransaction), return_value, applicantid, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    ''' <summary>
    ''' This form uses the named connection string, or the default when the name is empty, without a
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_p_GetCheckforBlockApplicant(ByRef return_value As Nullable(Of Integer), ByVal applicantid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetCheckforBlockApplicant(CType(Nothing, DbTransaction), return_value, applicantid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' This form runs the block-applicant check inside the caller's transaction on the default
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_p_GetCheckforBlockApplicant(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal applicantid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetCheckforBlockApplicant(transaction, return_value, applicantid, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    Public Shared Function pr_p_GetCheckforBlockApplicant(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal applicantid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCheckforBlockApplicant")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An applicantid of Nothing is sent as SQL NULL, so the procedure itself decides what a
        ' missing applicant means.
        If (applicantid.HasValue) Then
            db.AddParameter(cmd, "@applicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, applicantid)
        Else
            db.AddParameter(cmd, "@applicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] value is sent in and replaced only if the procedure returns a
        ' non-NULL message.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters.Item("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim _result As DataSet
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Finally, execute the command.
            If (transaction Is Nothing) Then
                _result = db.ExecuteDataSet(cmd)
            Else
                _result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when present; otherwise return_value keeps what
            ' the caller passed.
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not ((IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return _result
        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection, if it was created by the method call.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#Region "pr_p_GetColumnHeading"


    ''' <summary>
    ''' This form gets column headings for a loan annex id using the default connection and no
    ''' transaction, passing Nothing for both.
    ''' </summary>
    Public Shared Function pr_p_GetColumnHeading(ByRef return_value As Nullable(Of Integer), ByVal p_loanannexid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetColumnHeading(CType(Nothing, DbTransaction), return_value, p_loanannexid, [error], debug, CType(Nothing, String))
        Return _result
    End Function

    ''' <summary>
    ''' This form passes the given connection-string name and no transaction; an empty name resolves
    ''' to the configured default.
    ''' </summary>
    Public Shared Function pr_p_GetColumnHeading(ByRef return_value As Nullable(Of Integer), ByVal p_loanannexid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetColumnHeading(CType(Nothing, DbTransaction), return_value, p_loanannexid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' This form runs inside the caller's transaction and passes Nothing as the connection-string
    ''' name, so the configured default is used.
    ''' </summary>
    Public Shared Function pr_p_GetColumnHeading(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_loanannexid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetColumnHeading(transaction, return_value, p_loanannexid, [error], debug, CType(Nothing, String))
        Return _result
    End Function

#End Region


End Class
