' Runs a set of report stored procedures and returns their results as DataSets. The shorter
' overloads fill in Nothing for the transaction and connection-string arguments they leave out,
' then call the full overload. The full overload first picks a Database, either the named one or
' the configured default. It then builds the stored-procedure command: a return-value parameter,
' the procedure's inputs (Nothing is sent as DBNull), an InputOutput @error and an input @Debug.
' After running the command it copies @RETURN_VALUE and @error back into the caller's ByRef
' arguments, and closes the connection only when no transaction was supplied.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "Pr_x_r_GetLockerDaybook"


    ''' <summary>
    ''' Full form for the daybook procedure. The caller may pass a transaction so the call joins a
    ''' unit of work that is already open. return_value and [error] are overwritten only when the
    ''' procedure reports a non-null value; otherwise they keep what the caller passed in.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerDaybook(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_trmode As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Both Nothing and "" fall back to the default name from ConfigManager. For example,
        ' passing "" gives the same Database as passing Nothing.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand sets the command type to StoredProcedure. The name string must
        ' match the procedure in the database exactly.
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetLockerDaybook")
        ' The value passed for a ReturnValue parameter is never sent to the server. Only its slot
        ' matters, so that GetParameterValue can read the procedure's RETURN result after
        ' execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing Integer? is sent as DBNull, so the procedure receives SQL NULL rather than 0.
        ' Whatever it does with a NULL mode is decided on the server.
        If p_trmode IsNot Nothing Then
            db.AddParameter(command, "@p_TrMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trmode)
        Else
            db.AddParameter(command, "@p_TrMode", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is InputOutput: the caller's current text is sent in, and the procedure may
        ' replace it. The replacement reaches the caller through the ByRef argument further down.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A string output parameter needs an explicit size to hold the returned text. Messages
        ' longer than 4000 characters come back cut to 4000.
        command.Parameters("@error").Size = 4000

        ' @Debug follows the same null handling as the inputs: Nothing becomes SQL NULL, and True
        ' or False is sent as a bit.
        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' CommandTimeout is in seconds, and the value comes from shared configuration rather
            ' than from the caller. It is set inside the Try so the Finally cleanup also covers a
            ' failure here.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultSet As DataSet
            ' With no transaction, Enterprise Library opens and releases its own connection. With
            ' a transaction, the command runs on the transaction's connection, which stays open
            ' for later calls in the same unit of work.
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(command)
            Else
                resultSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Output and return values are only filled once every result set has been read.
            ' ExecuteDataSet has already read them all into the DataSet, so reading here is valid.
            ' The DBNull check keeps the caller's value when nothing was returned.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            ' If the procedure leaves @error as NULL, the caller's [error] keeps its original
            ' value. A non-null string, even an empty one, replaces it.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If


            ' The DataSet has one DataTable for each result set the procedure produced, in the
            ' order it produced them.
            Return resultSet
        Catch ex As Exception
            ' The exception goes back to the caller. The Finally block still runs first, so the
            ' connection is closed before the error leaves this method.
            Throw ex
        Finally
            ' The connection is closed only for calls that own it (no transaction). A
            ' transaction's connection belongs to the caller, and closing it would break the rest
            ' of the transaction.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetLockerRegister"

    ''' <summary>
    ''' Simplest form for the locker register: default connection, no transaction. It forwards to
    ''' the full overload with Nothing for both.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerRegister(ByRef return_value As Integer?, ByVal p_fromdate As Date?, ByVal p_todate As Date?, ByVal p_reporttype As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetLockerRegister(Nothing, return_value, p_fromdate, p_todate, p_reporttype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the simplest form but against a named connection string. Nothing or "" still means
    ''' the configured default.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerRegister(ByRef return_value As Integer?, ByVal p_fromdate As Date?, ByVal p_todate As Date?, ByVal p_reporttype As String, ByRef [error] As String, ByVal debug As Boolean?, connectionStringName As String) As DataSet
        Return Pr_x_r_GetLockerRegister(Nothing, return_value, p_fromdate, p_todate, p_reporttype, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, using the default connection-string name. The Database
    ''' is still created from configuration, but the command runs on the transaction's connection.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerRegister(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_fromdate As Date?, ByVal p_todate As Date?, ByVal p_reporttype As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetLockerRegister(transaction, return_value, p_fromdate, p_todate, p_reporttype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Builds and runs the register procedure with a date range and a report type. A Nothing date
    ''' or report type reaches the procedure as SQL NULL.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetLockerRegister(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_fromdate As Date?, ByVal p_todate As Date?, ByVal p_reporttype As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command name must match this region's procedure. The parameters added below must
        ' match its signature by name.
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetLockerRegister")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' From and to dates are sent independently. Either end can be left open (NULL) while the
        ' other is set.
        If p_fromdate IsNot Nothing Then
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' A Nothing report type is sent as DBNull. An empty string is not Nothing, so it is sent
        ' as an empty ANSI string.
        If p_reporttype IsNot Nothing Then
            db.AddParameter(command, "@p_ReportType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_reporttype)
        Else
            db.AddParameter(command, "@p_ReportType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The size applies to the value already set above. ADO.NET sends at most this many
        ' characters for variable-length input, so a value of "AB" reaches the procedure as "A".
        command.Parameters("@p_ReportType").Size = 1


        ' The [error] round trip works as in the daybook call: the text goes in, and only a
        ' non-null result replaces it.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Timeout is taken from configuration on every call, so changing that setting affects
            ' all of these report calls.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultSet As DataSet
            ' The transaction decides whose connection is used. A transaction opened on a
            ' different database from the one resolved above is not checked here.
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(command)
            Else
                resultSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is copied only when present. A caller that passes Nothing in and
            ' gets NULL back still has Nothing.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            ' A string in @error replaces the caller's value after a successful run. If execution
            ' throws, neither ByRef argument is updated.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If


            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' This cleanup mirrors the daybook call: the connection is closed only when this
            ' method created the execution context.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetMaturedButNotPaid"

    ''' <summary>
    ''' Matured-but-not-paid report with only an account id. It uses the default connection and no
    ''' transaction.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMaturedButNotPaid(ByRef return_value As Integer?, ByVal p_accountid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetMaturedButNotPaid(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Passes the named connection string through. Nothing or "" is resolved to the default inside
    ''' the full overload.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMaturedButNotPaid(ByRef return_value As Integer?, ByVal p_accountid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, connectionStringName As String) As DataSet
        Return Pr_x_r_GetMaturedButNotPaid(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs in the caller's transaction against the default connection-string name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMaturedButNotPaid(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_accountid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetMaturedButNotPaid(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Adds one Int32 account id. Nothing is sent as NULL, and the procedure decides whether that
    ''' means all accounts.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMaturedButNotPaid(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_accountid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetMaturedButNotPaid")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Zero is a real value and is sent as 0. Only Nothing turns into NULL.
        If p_accountid IsNot Nothing Then
            db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Same 4000-character InputOutput @error slot as the other procedures in this file.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' From here on the steps are the same as the other full overloads: timeout, execute, copy
        ' outputs, then release an owned connection.
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultSet As DataSet
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(command)
            Else
                resultSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return value is read after the DataSet is filled, since SQL Server delivers it
            ' only after the results.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If


            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection is released only when no transaction is involved. A caller's
            ' transaction connection stays open after this call.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetMonthlyOverdueStatement"

    ''' <summary>
    ''' Monthly overdue statement for a date and an org element. It uses the default connection and
    ''' no transaction.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMonthlyOverdueStatement(ByRef return_value As Integer?, ByVal p_date As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetMonthlyOverdueStatement(Nothing, return_value, p_date, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection form. An empty name still falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMonthlyOverdueStatement(ByRef return_value As Integer?, ByVal p_date As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, connectionStringName As String) As DataSet
        Return Pr_x_r_GetMonthlyOverdueStatement(Nothing, return_value, p_date, p_orgelementid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form using the default connection-string name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMonthlyOverdueStatement(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_date As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetMonthlyOverdueStatement(transaction, return_value, p_date, p_orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Two optional inputs, one date and one Int32. Either can be NULL on its own.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetMonthlyOverdueStatement(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_date As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetMonthlyOverdueStatement")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The full DateTime is sent, including any time part. Whether the procedure keeps only the
        ' date is up to the server.
        If p_date IsNot Nothing Then
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' A Nothing org element id is sent as NULL. How NULL narrows or widens the report is the
        ' procedure's choice.
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The Try covers execution and output copying, so the connection cleanup runs whether
        ' these steps succeed or fail.
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultSet As DataSet
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(command)
            Else
                resultSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The cast works because the boxed value is an Int32. A different type from the server
            ' would fail here.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If


            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped when a transaction was passed, because that connection belongs to
            ' the caller.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetNPAAnnexure2"

    ''' <summary>
    ''' Default-connection, non-transactional form for annexure 2, which takes a single date.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNPAAnnexure2(ByRef return_value As Integer?, ByVal p_date As Date?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetNPAAnnexure2(Nothing, return_value, p_date, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function Pr_x_r_GetNPAAnnexure2(ByRef return_value As Integer?, ByVal p_date As Date?, ByRef [error] As String, ByVal debug As Boolean?, connectionStringName As String) As DataSet
        Return Pr_x_r_GetNPAAnnexure2(Nothing, return_value, p_date, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form for annexure 2, using the default connection-string name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNPAAnnexure2(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_date As Date?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetNPAAnnexure2(transaction, return_value, p_date, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function Pr_x_r_GetNPAAnnexure2(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_date As Date?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetNPAAnnexure2")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing date is sent as SQL NULL, not as DateTime.MinValue.
        If p_date IsNot Nothing Then
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execution and output handling match the other full overloads in this file.
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultSet As DataSet
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(command)
            Else
                resultSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Copying is guarded by IsDBNull, so a procedure that returns NULL leaves the caller's
            ' return_value alone.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If


            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Release the connection only for non-transactional calls, as in every full overload
            ' above.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetNPARecoveryReport"

    ''' <summary>
    ''' NPA recovery report as of a given date, using the default connection and no transaction.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNPARecoveryReport(ByRef return_value As Integer?, ByVal p_asondate As Date?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetNPARecoveryReport(Nothing, return_value, p_asondate, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function Pr_x_r_GetNPARecoveryReport(ByRef return_value As Integer?, ByVal p_asondate As Date?, ByRef [error] As String, ByVal debug As Boolean?, connectionStringName As String) As DataSet
        Return Pr_x_r_GetNPARecoveryReport(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional form for the recovery report, using the default connection-string name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNPARecoveryReport(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_asondate As Date?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetNPARecoveryReport(transaction, return_value, p_asondate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' A single as-on date input. Nothing becomes SQL NULL.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNPARecoveryReport(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByVal p_asondate As Date?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetNPARecoveryReport")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The parameter name must match the procedure's declared name. The name check does not
        ' depend on letter case, but a missing or extra name makes the call fail.
        If p_asondate IsNot Nothing Then
            db.AddParameter(command, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(command, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Same timeout, execution and output sequence as the earlier report procedures.
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim resultSet As DataSet
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(command)
            Else
                resultSet = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If

            ' The procedure's message replaces the caller's text only when it is non-null.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If


            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection used without a transaction is closed here.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetNomineeDetails"

    ''' <summary>
    ''' Nominee details for one account head and an account id range, using the default connection
    ''' and no transaction. It forwards with Nothing for the transaction and connection-string name.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNomineeDetails(ByRef return_value As Integer?, ByVal p_accountheadid As Integer?, ByVal p_fromaccountid As Integer?, ByVal p_toaccountid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetNomineeDetails(Nothing, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above but against a named connection string, forwarded unchanged to the full
    ''' overload.
    ''' </summary>
    Public Overloads Shared Function Pr_x_r_GetNomineeDetails(ByRef return_value As Integer?, ByVal p_accountheadid As Integer?, ByVal p_fromaccountid As Integer?, ByVal p_toaccountid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, connectionStringName As String) As DataSet
        Return Pr_x_r_GetNomineeDetails(Nothing, return_value, p_accountheadid, p_fromaccountid, p_toaccountid, [error], debug, connectionStringName)
    End Function

#End Region

End Class
