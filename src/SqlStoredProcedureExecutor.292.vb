' Wraps reporting stored procedures as shared functions, each returning the procedure's result
' sets as a DataSet. Where shorthand overloads exist, they fill in Nothing for the transaction
' and/or the connection string name and forward to a full overload. The full overload resolves the
' Enterprise Library Database, builds a stored-procedure command with its parameters, runs it, and
' copies the return status and @error text back through ByRef arguments. Empty nullable inputs
' become DBNull, so the procedure sees SQL NULL. With a DbTransaction the call runs on that
' transaction and leaves its connection open; without one, the Finally block closes the
' connection.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetDepositMaturityPatternDetails"
    ''' <summary>
    ''' Runs the procedure with an optional transaction and connection string name. The inputs
    ''' p_accounttypecode, p_date and p_orgelementid are each sent as SQL NULL when they have no
    ''' value. return_value and [error] are overwritten only when the procedure hands back non-NULL
    ''' values, and only when execution succeeds.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositMaturityPatternDetails( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accounttypecode As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and "" both select the default connection name held by ConfigManager. Any other
        ' text is resolved by DatabaseFactory as a named connection string from configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is created as a stored-procedure call, so each parameter name added below is
        ' bound by name to a declared parameter of the procedure. Each name must match the
        ' procedure's own spelling, such as @p_orgElementId.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetDepositMaturityPatternDetails")
        ' A ReturnValue parameter receives the integer from the procedure's RETURN statement. The
        ' incoming return_value is not sent to the server; it only sits in the parameter until
        ' execution replaces it.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input follows one rule: HasValue sends the value, otherwise DBNull.Value
        ' is sent so the procedure receives an explicit NULL. For example, p_accounttypecode = 3
        ' sends 3, while Nothing sends NULL.
        If p_accounttypecode.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
        Else
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is sent and read back. The caller's current [error] text goes in, and whatever
        ' the procedure leaves in it comes out.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set after AddParameter so the buffer holds 4000 characters whatever the
        ' length of the text passed in. Output longer than that comes back cut to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' @Debug uses the same HasValue rule, so False and Nothing are different inputs: the first
        ' sends false, the second sends NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager.CommandTimeOut on every call, so changing
            ' that setting affects every procedure call shown here. Because this line sits inside
            ' Try, a failure here still reaches the Finally cleanup.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            ' Without a transaction, Enterprise Library supplies a connection for this call. With
            ' one, the command runs on the transaction's connection and sees that transaction's
            ' uncommitted work, so the transaction must stay open until this returns.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output parameters are filled only after execution, which is why they are read here.
            ' A NULL result leaves return_value as the caller passed it; passing 0 and getting
            ' NULL back still leaves 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' When the procedure leaves @error as NULL, [error] keeps its incoming value. A caller
            ' reusing one variable across calls therefore still sees earlier text unless it clears
            ' the variable first.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            ' Passes the failure on to the caller. The ByRef outputs keep their incoming values
            ' because the copy-back above was skipped, and the Finally block still runs while the
            ' exception leaves.
            Throw (ex)
        Finally
            ' Cleanup applies only when no transaction was supplied. A caller's transaction
            ' connection stays open for further commands and for commit or rollback. The Nothing
            ' and Open checks avoid touching a connection that was never attached or is already
            ' closed.
            If transaction Is Nothing Then
                If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region 'pr_x_r_GetDepositMaturityPatternDetails

#Region "pr_x_r_GetDepositRegister"
    ''' <summary>
    ''' Shortest form: no transaction and the default connection. The full overload turns the
    ''' Nothing connection name into ConfigManager's default.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositRegister( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accounttypecode As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_depositfromdate As System.Nullable(Of DateTime), _
        ByVal p_deposittodate As System.Nullable(Of DateTime), _
        ByVal p_maturityfromdate As System.Nullable(Of DateTime), _
        ByVal p_maturitytodate As System.Nullable(Of DateTime), _
        ByVal p_slab As System.Nullable(Of Int32), _
        ByVal p_periodunit As System.Nullable(Of Int32), _
        ByVal p_minvalue As System.Nullable(Of Double), _
        ByVal p_maxvalue As System.Nullable(Of Double), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetDepositRegister(Nothing, return_value, p_accounttypecode, p_accountheadid, p_depositfromdate, p_deposittodate, p_maturityfromdate, p_maturitytodate, p_slab, p_periodunit, p_minvalue, p_maxvalue, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Same as the shortest form but against a named connection string. Passing Nothing or "" still
    ''' falls back to the default name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositRegister( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accounttypecode As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_depositfromdate As System.Nullable(Of DateTime), _
        ByVal p_deposittodate As System.Nullable(Of DateTime), _
        ByVal p_maturityfromdate As System.Nullable(Of DateTime), _
        ByVal p_maturitytodate As System.Nullable(Of DateTime), _
        ByVal p_slab As System.Nullable(Of Int32), _
        ByVal p_periodunit As System.Nullable(Of Int32), _
        ByVal p_minvalue As System.Nullable(Of Double), _
        ByVal p_maxvalue As System.Nullable(Of Double), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetDepositRegister(Nothing, return_value, p_accounttypecode, p_accountheadid, p_depositfromdate, p_deposittodate, p_maturityfromdate, p_maturitytodate, p_slab, p_periodunit, p_minvalue, p_maxvalue, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Joins the caller's transaction and uses the default connection name. The Database is built
    ''' from that name, but execution runs on the transaction's own connection.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositRegister( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accounttypecode As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_depositfromdate As System.Nullable(Of DateTime), _
        ByVal p_deposittodate As System.Nullable(Of DateTime), _
        ByVal p_maturityfromdate As System.Nullable(Of DateTime), _
        ByVal p_maturitytodate As System.Nullable(Of DateTime), _
        ByVal p_slab As System.Nullable(Of Int32), _
        ByVal p_periodunit As System.Nullable(Of Int32), _
        ByVal p_minvalue As System.Nullable(Of Double), _
        ByVal p_maxvalue As System.Nullable(Of Double), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetDepositRegister(transaction, return_value, p_accounttypecode, p_accountheadid, p_depositfromdate, p_deposittodate, p_maturityfromdate, p_maturitytodate, p_slab, p_periodunit, p_minvalue, p_maxvalue, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Full overload that the three shorter forms forward to. Ten filters map one to one onto
    ''' procedure parameters: deposit dates, maturity dates and values arrive as from/to pairs. Any
    ''' bound left as Nothing is sent as NULL.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositRegister( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_accounttypecode As System.Nullable(Of Int32), _
        ByVal p_accountheadid As System.Nullable(Of Int32), _
        ByVal p_depositfromdate As System.Nullable(Of DateTime), _
        ByVal p_deposittodate As System.Nullable(Of DateTime), _
        ByVal p_maturityfromdate As System.Nullable(Of DateTime), _
        ByVal p_maturitytodate As System.Nullable(Of DateTime), _
        ByVal p_slab As System.Nullable(Of Int32), _
        ByVal p_periodunit As System.Nullable(Of Int32), _
        ByVal p_minvalue As System.Nullable(Of Double), _
        ByVal p_maxvalue As System.Nullable(Of Double), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetDepositRegister")
        ' Same ReturnValue setup as the other procedures: the incoming return_value is only a
        ' placeholder until execution replaces it.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accounttypecode.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accounttypecode)
        Else
            db.AddParameter(dbCommand, "@p_AccountTypeCode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The deposit and maturity pairs are independent. A start date with no end date sends the
        ' start and NULL for the end, and the procedure decides how an open end is read. No check
        ' here keeps a from date before its to date.
        If p_depositfromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_DepositFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_depositfromdate)
        Else
            db.AddParameter(dbCommand, "@p_DepositFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_deposittodate.HasValue Then
            db.AddParameter(dbCommand, "@p_DepositToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_deposittodate)
        Else
            db.AddParameter(dbCommand, "@p_DepositToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_maturityfromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_MaturityFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_maturityfromdate)
        Else
            db.AddParameter(dbCommand, "@p_MaturityFromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_maturitytodate.HasValue Then
            db.AddParameter(dbCommand, "@p_MaturityToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_maturitytodate)
        Else
            db.AddParameter(dbCommand, "@p_MaturityToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_slab and p_periodunit pass through unchanged as Int32. No range check is made here, so
        ' any integer, including zero or a negative value, reaches the procedure.
        If p_slab.HasValue Then
            db.AddParameter(dbCommand, "@p_Slab", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_slab)
        Else
            db.AddParameter(dbCommand, "@p_Slab", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_periodunit.HasValue Then
            db.AddParameter(dbCommand, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_periodunit)
        Else
            db.AddParameter(dbCommand, "@p_PeriodUnit", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The value bounds travel as DbType.Double. For example, p_minvalue = 1000.0 with
        ' p_maxvalue = Nothing sends 1000 and NULL. No check here stops the minimum from exceeding
        ' the maximum, so a reversed pair arrives as given.
        If p_minvalue.HasValue Then
            db.AddParameter(dbCommand, "@p_MinValue", DbType.Double, ParameterDirection.Input, "", DataRowVersion.Current, p_minvalue)
        Else
            db.AddParameter(dbCommand, "@p_MinValue", DbType.Double, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_maxvalue.HasValue Then
            db.AddParameter(dbCommand, "@p_MaxValue", DbType.Double, ParameterDirection.Input, "", DataRowVersion.Current, p_maxvalue)
        Else
            db.AddParameter(dbCommand, "@p_MaxValue", DbType.Double, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A fixed 4000-character buffer again, so the message returned is not limited to the
        ' length of the [error] text passed in.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            ' This choice decides both which connection runs the call and whether the Finally
            ' block below closes it.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return status and @error are copied back only after a successful execution and
            ' only when they are non-NULL. Otherwise the caller's values stand.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The connection is closed only on the no-transaction path, so a caller-owned
            ' transaction keeps its connection for commit or rollback.
            If transaction Is Nothing Then
                If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region 'pr_x_r_GetDepositRegister

#Region "pr_x_r_GetDepositersBorrowers"
    ''' <summary>
    ''' No transaction and the default connection; forwards to the full overload with Nothing for
    ''' both.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositersBorrowers( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetDepositersBorrowers(Nothing, return_value, p_date, p_orgelementid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' No transaction but an explicit connection string name; an empty name still resolves to the
    ''' default.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositersBorrowers( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetDepositersBorrowers(Nothing, return_value, p_date, p_orgelementid, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositersBorrowers( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetDepositersBorrowers(transaction, return_value, p_date, p_orgelementid, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Full overload that the three shorter forms forward to. Apart from the common return, error
    ''' and debug parameters, it sends only a date and an organisation element id, each as NULL when
    ''' empty.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetDepositersBorrowers( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_date As System.Nullable(Of DateTime), _
        ByVal p_orgelementid As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the procedure name and its two inputs differ from the other full overloads; the
        ' execute, copy-back and cleanup steps are the same.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetDepositersBorrowers")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A date with no value goes as NULL, as does an org element id with no value, so calling
        ' with both empty asks the procedure for its NULL handling of each.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is sent in with the caller's text and read back after execution, with its size
        ' fixed just below.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            ' The transaction choice here also controls whether the Finally block closes the
            ' connection.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are read only after ExecuteDataSet has completed; NULL results leave the
            ' ByRef arguments as passed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' A caller-supplied transaction's connection is never closed here; only the
            ' no-transaction path closes it.
            If transaction Is Nothing Then
                If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region 'pr_x_r_GetDepositersBorrowers

#Region "pr_x_r_GetEmployeeName"
    ''' <summary>
    ''' Default connection and no transaction; the procedure takes no filter inputs.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetEmployeeName( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetEmployeeName(Nothing, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Named connection and no transaction; Nothing or "" falls back to the default name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetEmployeeName( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetEmployeeName(Nothing, return_value, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetEmployeeName( _
ByVal transaction As DbTransaction, _
ByRef return_value As System.Nullable(Of Int32), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetEmployeeName(transaction, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    Public Overloads Shared Function pr_x_r_GetEmployeeName( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' As elsewhere, this literal must match the stored procedure's name in the database, since
        ' the command calls it directly.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetEmployeeName")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            ' With a transaction, the call sees that transaction's uncommitted changes; without
            ' one, it runs on a separate connection for this call.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return status leaves return_value unchanged, so a caller can tell "no status"
            ' apart only by what it passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Closing is skipped on the transaction path so the caller keeps control of that
            ' connection.
            If transaction Is Nothing Then
                If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region 'pr_x_r_GetEmployeeName

#Region "pr_x_r_GetFinalCashbook"
    ''' <summary>
    ''' Default connection and no transaction; like GetEmployeeName, this procedure takes no filter
    ''' inputs.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetFinalCashbook( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetFinalCashbook(Nothing, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Named connection and no transaction; an empty name resolves to ConfigManager's default.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetFinalCashbook( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetFinalCashbook(Nothing, return_value, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetFinalCashbook( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetFinalCashbook(transaction, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    Public Overloads Shared Function pr_x_r_GetFinalCashbook( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command targets the procedure by name; a rename on the database side requires
        ' changing this literal.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetFinalCashbook")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's [error] text is sent in, then replaced only if the procedure returns a
        ' non-NULL message of at most 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet

            ' Passing a transaction makes this read part of the caller's unit of work; passing
            ' Nothing runs it on its own connection.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The copy-back happens only when no exception was raised, so on failure both ByRef
            ' arguments keep their incoming values.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The connection is left open when a transaction was supplied and closed otherwise if
            ' still open, whether the call succeeded or threw.
            If transaction Is Nothing Then
                If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region 'pr_x_r_GetFinalCashbook

#Region "pr_x_r_GetForm26Q"
    ''' <summary>
    ''' Takes a date range plus p_maxtdsamount as a Decimal, and forwards with no transaction and no
    ''' connection name to the overload that accepts both.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetForm26Q( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_fromdate As System.Nullable(Of DateTime), _
        ByVal p_todate As System.Nullable(Of DateTime), _
        ByVal p_maxtdsamount As System.Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetForm26Q(Nothing, return_value, p_fromdate, p_todate, p_maxtdsamount, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Same inputs with an explicit connection string name; Nothing for the transaction means the
    ''' call runs on its own connection.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetForm26Q( _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_fromdate As System.Nullable(Of DateTime), _
        ByVal p_todate As System.Nullable(Of DateTime), _
        ByVal p_maxtdsamount As System.Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetForm26Q(Nothing, return_value, p_fromdate, p_todate, p_maxtdsamount, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Same inputs inside the caller's transaction; Nothing for the connection name selects
    ''' ConfigManager's default.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_GetForm26Q( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As System.Nullable(Of Int32), _
        ByVal p_fromdate As System.Nullable(Of DateTime), _
        ByVal p_todate As System.Nullable(Of DateTime), _
        ByVal p_maxtdsamount As System.Nullable(Of Decimal), _
        ByRef [error] As String, _
        ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_x_r_GetForm26Q(transaction, return_value, p_fromdate, p_todate, p_maxtdsamount, [error], debug, Nothing)
        Return returnDataSet
    End Function

#End Region 'pr_x_r_GetForm26Q

End Class

#Region "DataTransferObjects"
#End Region 'DataTransferObjects
