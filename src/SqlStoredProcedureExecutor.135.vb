' Wraps stored procedure calls in Shared functions that build a DbCommand through the Enterprise
' Library Database class, bind typed parameters, run the procedure into a DataSet and copy output
' values back into ByRef arguments. The shorter overloads only fill in Nothing for the
' transaction, the connection string name or both, then forward to the longest overload, which
' does all the work. Each full overload follows the same order: pick the database, add the
' return-value parameter, add inputs with Nothing sent as DBNull, add sized string outputs, set
' the timeout, execute inside or outside the caller's transaction, read outputs back, then close a
' connection the call opened itself. ConfigManager supplies the default connection string name and
' the command timeout to every call.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
#Region "Generated Methods"


    ''' <summary>
    ''' Full form for this procedure. A non-Nothing transaction makes the command join that
    ''' transaction and its connection. An empty or Nothing connectionStringName falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeSeqNo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByVal appraisaltypeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        ' IsNullOrEmpty treats "" the same as Nothing, so an empty name never reaches
        ' CreateDatabase and the configured default is used instead.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are added by name, so each name must match a parameter the procedure
        ' declares. The order of the AddParameter calls below does not carry meaning.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCommitteeSeqNo")
        ' A ReturnValue parameter receives the procedure's RETURN status after execution. The
        ' return_value passed in only fills the parameter slot, and the result is copied back into
        ' it further down.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable that holds no value compares as Nothing, so the parameter is still added but
        ' sent as SQL NULL through DBNull.Value. For example, orgelementtypeid = 7 sends 7, and an
        ' empty Nullable sends NULL.
        If Not orgelementtypeid Is Nothing Then
            db.AddParameter(cmd, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)
        Else
            db.AddParameter(cmd, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not appraisaltypeid Is Nothing Then
            db.AddParameter(cmd, "@AppraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, appraisaltypeid)
        Else
            db.AddParameter(cmd, "@AppraisalTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current text is sent in and the procedure may
        ' overwrite it. Its result is read back only after execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output needs an explicit Size. This sets the upper bound on how many
        ' characters of @error the call can return, here 4000.
        cmd.Parameters("@error").Size = 4000

        ' The debug flag follows the same rule as the other inputs: Nothing becomes NULL, and True
        ' or False is passed as a Boolean.
        If Not debug Is Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is read from ConfigManager on every call, so a change there applies to
            ' the next command built here.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dSet As DataSet
            ' Without a transaction, ExecuteDataSet manages its own connection. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back with
            ' the caller's other commands.
            If transaction Is Nothing Then
                dSet = db.ExecuteDataSet(cmd)
            Else
                dSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values can be read only after execution finishes. A DBNull result leaves the
            ' caller's ByRef variable as it was. For example, if the procedure returns no status,
            ' return_value keeps what the caller passed.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The same DBNull guard applies to @error. If the procedure leaves it NULL, the
            ' caller's [error] string is not replaced.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dSet
        Catch ex As Exception
            ' If execution or a read fails, the exception leaves the method before any later ByRef
            ' assignment, so the caller's outputs may be only partly updated.
            Throw ex
        Finally
            ' The connection is closed only when this call owns it. With a transaction, the
            ' connection belongs to the caller and must stay open for later commands and the
            ' commit or rollback. The Nothing and Open checks keep Close from being called on a
            ' missing or already-closed connection.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Runs with no transaction and the default connection string by forwarding Nothing for both.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeforZone(ByRef return_value As System.Nullable(Of Int32), ByVal apptypeid As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetCommitteeforZone(Nothing, return_value, apptypeid, loancaseid, orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Uses a named connection string but no transaction. An empty name still falls back to the
    ''' default in the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeforZone(ByRef return_value As System.Nullable(Of Int32), ByVal apptypeid As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_p_GetCommitteeforZone(Nothing, return_value, apptypeid, loancaseid, orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Joins the caller's transaction on the default connection string. The caller must keep that
    ''' transaction open until this returns.
    ''' </summary>
    Public Shared Function pr_p_GetCommitteeforZone(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal apptypeid As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetCommitteeforZone(transaction, return_value, apptypeid, loancaseid, orgelementid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_p_GetCommitteeforZone(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal apptypeid As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        ' Same connection-string fallback: Nothing or "" selects
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCommitteeforZone")
        ' The return status slot again. The incoming return_value does not affect what the
        ' procedure receives.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each input below follows the same rule: a value is passed as Int32, and an empty
        ' Nullable becomes DBNull. For example, apptypeid = 2 with loancaseid empty sends
        ' @appTypeId = 2 and @LoanCaseId = NULL.
        If Not apptypeid Is Nothing Then
            db.AddParameter(cmd, "@appTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, apptypeid)
        Else
            db.AddParameter(cmd, "@appTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not loancaseid Is Nothing Then
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not orgelementid Is Nothing Then
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is sent and returned through the same parameter, with room for up to 4000
        ' characters.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If Not debug Is Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dSet As DataSet
            ' The caller's transaction decides which ExecuteDataSet overload runs, and so which
            ' connection the command uses.
            If transaction Is Nothing Then
                dSet = db.ExecuteDataSet(cmd)
            Else
                dSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Results are copied back only when the provider returned a real value, not DBNull.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed. A connection tied to a transaction
            ' stays with its owner.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Simplest form: no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetCreditType(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetCreditType(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function pr_p_GetCreditType(ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_p_GetCreditType(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_p_GetCreditType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetCreditType(transaction, return_value, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_p_GetCreditType. Besides the return status, it returns two strings through
    ''' ByRef arguments, return_query and [error], and takes debug as its only plain input.
    ''' </summary>
    Public Shared Function pr_p_GetCreditType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetCreditType")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @Return_Query is InputOutput like @error. The caller's string is sent in, and whatever
        ' the procedure leaves there is returned.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Bounds the returned query text to 4000 characters. Any longer text the procedure
        ' produces does not come back in full.
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        ' The flag is bound as @Debug here, with a capital D. Names must match what this procedure
        ' declares.
        If Not debug Is Nothing Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dSet As DataSet
            If transaction Is Nothing Then
                dSet = db.ExecuteDataSet(cmd)
            Else
                dSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The three outputs are read in turn, and each one is guarded separately against
            ' DBNull. One NULL output does not stop the others from being copied back.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' If @Return_Query comes back NULL, return_query keeps the caller's original value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes a connection the call opened itself, as in the other procedures. A caller's
            ' transaction connection is left open.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default connection and no transaction. The three strings and the operation type are passed
    ''' straight through to the procedure.
    ''' </summary>
    Public Shared Function pr_p_GetDataBySqlAggFun(ByRef return_value As System.Nullable(Of Int32), ByVal p_operationtype As System.Nullable(Of Int32), ByVal p_fieldname As String, ByVal p_tablename As String, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetDataBySqlAggFun(Nothing, return_value, p_operationtype, p_fieldname, p_tablename, p_criteria, [error], debug, Nothing)
    End Function
    Public Shared Function pr_p_GetDataBySqlAggFun(ByRef return_value As System.Nullable(Of Int32), ByVal p_operationtype As System.Nullable(Of Int32), ByVal p_fieldname As String, ByVal p_tablename As String, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_p_GetDataBySqlAggFun(Nothing, return_value, p_operationtype, p_fieldname, p_tablename, p_criteria, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_p_GetDataBySqlAggFun(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_operationtype As System.Nullable(Of Int32), ByVal p_fieldname As String, ByVal p_tablename As String, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetDataBySqlAggFun(transaction, return_value, p_operationtype, p_fieldname, p_tablename, p_criteria, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_p_GetDataBySqlAggFun. It takes an Int32 operation type and three strings
    ''' whose declared lengths are set explicitly below.
    ''' </summary>
    Public Shared Function pr_p_GetDataBySqlAggFun(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_operationtype As System.Nullable(Of Int32), ByVal p_fieldname As String, ByVal p_tablename As String, ByVal p_criteria As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetDataBySqlAggFun")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An empty p_operationtype is sent as NULL. Otherwise its Int32 value is passed unchanged.
        If Not p_operationtype Is Nothing Then
            db.AddParameter(cmd, "@p_OperationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_operationtype)
        Else
            db.AddParameter(cmd, "@p_OperationType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' A Nothing string becomes DBNull, while an empty string "" is still sent as a real value
        ' because only Nothing is checked here.
        If Not p_fieldname Is Nothing Then
            db.AddParameter(cmd, "@p_FieldName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_fieldname)
        Else
            db.AddParameter(cmd, "@p_FieldName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size is set after either branch adds the parameter, so the 500-character length applies
        ' whether the value is text or NULL.
        cmd.Parameters("@p_FieldName").Size = 500

        If Not p_tablename Is Nothing Then
            db.AddParameter(cmd, "@p_TableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tablename)
        Else
            db.AddParameter(cmd, "@p_TableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @p_TableName gets the same 500-character declared length as the field name.
        cmd.Parameters("@p_TableName").Size = 500

        If Not p_criteria Is Nothing Then
            db.AddParameter(cmd, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(cmd, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The criteria string is given 4000 characters, the same bound as the @error output.
        cmd.Parameters("@p_Criteria").Size = 4000

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If Not debug Is Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dSet As DataSet
            ' Execution follows the same transaction rule. With no transaction, the command runs
            ' on a connection managed for this call.
            If transaction Is Nothing Then
                dSet = db.ExecuteDataSet(cmd)
            Else
                dSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Only the return status and @error are read back. The string inputs are Input-only
            ' and produce nothing to copy.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection cleanup follows the same ownership rule as the other full overloads.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Default connection and no transaction, forwarding all three inputs unchanged.
    ''' </summary>
    Public Shared Function pr_p_GetDeleteSchemeBankbranches(ByRef return_value As System.Nullable(Of Int32), ByVal schemeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal applicabledate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetDeleteSchemeBankbranches(Nothing, return_value, schemeid, orgelementid, applicabledate, [error], debug, Nothing)
    End Function
    Public Shared Function pr_p_GetDeleteSchemeBankbranches(ByRef return_value As System.Nullable(Of Int32), ByVal schemeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal applicabledate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_p_GetDeleteSchemeBankbranches(Nothing, return_value, schemeid, orgelementid, applicabledate, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_p_GetDeleteSchemeBankbranches(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal schemeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal applicabledate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetDeleteSchemeBankbranches(transaction, return_value, schemeid, orgelementid, applicabledate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_p_GetDeleteSchemeBankbranches. It takes two Int32 inputs and a Date, each
    ''' sent as NULL when Nothing.
    ''' </summary>
    Public Shared Function pr_p_GetDeleteSchemeBankbranches(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal schemeid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByVal applicabledate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetDeleteSchemeBankbranches")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @schemeId and @orgelementId follow the usual Nullable-to-DBNull rule.
        If Not schemeid Is Nothing Then
            db.AddParameter(cmd, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid)
        Else
            db.AddParameter(cmd, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If Not orgelementid Is Nothing Then
            db.AddParameter(cmd, "@orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@orgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The date is bound as DbType.DateTime, so both the date and time parts of applicabledate
        ' are passed. An empty Nullable sends NULL.
        If Not applicabledate Is Nothing Then
            db.AddParameter(cmd, "@Applicabledate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, applicabledate)
        Else
            db.AddParameter(cmd, "@Applicabledate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error carries up to 4000 characters in both directions.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If Not debug Is Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dSet As DataSet
            ' Without a transaction, the call uses its own connection. With one, the result
            ' depends on whether the caller later commits or rolls back.
            If transaction Is Nothing Then
                dSet = db.ExecuteDataSet(cmd)
            Else
                dSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Return status and @error are copied back only when non-NULL, as in the other
            ' procedures.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return dSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction owns it and it is still open.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Forwards with Nothing for the transaction and the connection string name, so the default
    ''' connection is used outside any transaction.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeCount(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetEmployeeCount(Nothing, return_value, orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Uses the named connection string without a transaction. An empty name behaves like Nothing
    ''' in the full form.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeCount(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_p_GetEmployeeCount(Nothing, return_value, orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. The caller keeps
    ''' responsibility for committing or rolling back.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeCount(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_p_GetEmployeeCount(transaction, return_value, orgelementid, [error], debug, Nothing)
    End Function

#End Region

End Class
