' Runs reporting stored procedures through the Enterprise Library data block and returns each
' procedure's result as a DataSet. Calls end in a full overload that takes a transaction and a
' connection string name; the shorter overloads pass Nothing for whichever of those two they leave
' out. The full overload picks a Database and builds a stored-procedure command. It sends every
' nullable input that has no value as DBNull, runs the command on or off the caller's transaction,
' and copies the return code and the @error text back through ByRef arguments. The only outside
' state read is ConfigManager's default connection string name and its command timeout. A
' connection is closed afterwards only when no transaction was given.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    Public Shared Function Pr_x_r_GetBankNominalMembersList(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so passing ""
        ' behaves the same as passing Nothing and selects the configured default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text must match the stored procedure's name, and the parameters below are
        ' bound by name, so each name has to match a parameter the procedure declares.
        Dim command As DbCommand = database.GetStoredProcCommand("Pr_x_r_GetBankNominalMembersList")
        ' With direction ReturnValue the server fills this parameter with the procedure's integer
        ' return code, so the incoming return_value is not used as input; it matters only when
        ' read back after execution.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' @error is InputOutput: whatever text the caller passes in reaches the procedure, and the
        ' procedure may replace it with a message that is copied back into [error] after the call.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The AddParameter overload used here takes no size, and a variable-length output string
        ' needs one so the provider knows how much returned text to hold; this caps the message
        ' read back at 4000 characters.
        command.Parameters("@error").Size = 4000
        ' A Nothing debug is sent as DBNull, which the procedure receives as SQL NULL; debug =
        ' True is sent as a Boolean true.
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from ConfigManager on every call, so changing that setting
            ' changes how long each wrapper here waits before the provider gives up on the
            ' command.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction the data block runs the command on a connection of its own;
            ' with one, the command runs on the transaction's connection, which the caller opened
            ' and must later commit or roll back.
            If IsNothing(transaction) Then
                dataSet = database.ExecuteDataSet(command)
            Else
                dataSet = database.ExecuteDataSet(command, transaction)
            End If
            ' Output parameters only hold their values once ExecuteDataSet has returned, which is
            ' why they are read here. A DBNull result leaves the caller's ByRef value as it was
            ' passed in.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' DirectCast works because a boxed Int32 can be unboxed straight into Int32?; a
                ' procedure ending in RETURN 0 leaves return_value holding 0.
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                ' A procedure that sets @error to a message leaves that text in [error]; one that
                ' leaves it NULL keeps whatever the caller passed in.
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method ran without a caller's transaction is closed. A
            ' transaction's connection belongs to the caller and must stay open for the commit or
            ' rollback. The Nothing and State checks skip the close when no connection is attached
            ' or it is not open.
            If IsNothing(transaction) AndAlso Not IsNothing(command.Connection) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Shortest form: forwards with no transaction and no connection string name, so the call runs
    ''' on its own connection against the default database.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBillSentForCollection(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetBillSentForCollection(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction but with the given connection string name; Nothing or an empty
    ''' name still falls back to the default.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBillSentForCollection(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetBillSentForCollection(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards the caller's transaction with no connection string name, so the Database is built
    ''' from the default setting while the command itself runs on the transaction's connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBillSentForCollection(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetBillSentForCollection(transaction, return_value, [error], debug, Nothing)
    End Function
    Public Shared Function Pr_x_r_GetBillSentForCollection(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = database.GetStoredProcCommand("Pr_x_r_GetBillSentForCollection")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Set before the command runs, so the provider has room for the text the procedure writes
        ' back into @error.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If IsNothing(transaction) Then
                dataSet = database.ExecuteDataSet(command)
            Else
                dataSet = database.ExecuteDataSet(command, transaction)
            End If
            ' Both ByRef outputs are read only after a successful execution; if ExecuteDataSet
            ' throws, control skips these reads and the caller's values stay as passed.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other wrappers: close only a connection used outside a
            ' caller's transaction, leaving a transaction's connection open for the caller.
            If IsNothing(transaction) AndAlso Not IsNothing(command.Connection) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Book balance certificate with no transaction and the default connection string; each of the
    ''' three filter arguments may be Nothing.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBookBalanceCertificate(ByRef return_value As Int32?, p_accountheadid As Int32?, p_date As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetBookBalanceCertificate(Nothing, return_value, p_accountheadid, p_date, p_orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Same as the shortest form, but the connection string name is taken from the caller.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBookBalanceCertificate(ByRef return_value As Int32?, p_accountheadid As Int32?, p_date As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetBookBalanceCertificate(Nothing, return_value, p_accountheadid, p_date, p_orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction and uses the default connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBookBalanceCertificate(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadid As Int32?, p_date As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetBookBalanceCertificate(transaction, return_value, p_accountheadid, p_date, p_orgelementid, [error], debug, Nothing)
    End Function
    Public Shared Function Pr_x_r_GetBookBalanceCertificate(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadid As Int32?, p_date As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = database.GetStoredProcCommand("Pr_x_r_GetBookBalanceCertificate")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Each nullable filter is sent either as its value or as DBNull. For example,
        ' p_accountheadid = 17 with p_date Nothing sends @p_AccountHeadId = 17 and @p_Date = NULL,
        ' leaving the procedure to decide what a NULL filter means.
        If p_accountheadid.HasValue Then
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_date.HasValue Then
            ' DbType.DateTime carries p_date's full date and time; no time part is stripped before
            ' it is sent.
            database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_date)
        Else
            database.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The size follows AddParameter because the overload used accepts none, and it has to be
        ' in place before execution.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            If IsNothing(transaction) Then
                dataSet = database.ExecuteDataSet(command)
            Else
                dataSet = database.ExecuteDataSet(command, transaction)
            End If
            ' The return code is copied back only when the server reported one; otherwise
            ' return_value keeps the caller's value.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction, when given, keeps its connection open here so it can still
            ' be committed or rolled back.
            If IsNothing(transaction) AndAlso Not IsNothing(command.Connection) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Cash credit additional limit expiry register for an account head and a date range, with no
    ''' transaction and the default connection string.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(ByRef return_value As Int32?, p_accountheadid As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Same call, but against the named connection string when one is given.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(ByRef return_value As Int32?, p_accountheadid As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Same call, enlisted in the caller's transaction and using the default connection string
    ''' name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadid As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form: the range bounds are passed through as given, with no check here that p_fromdate
    ''' is not after p_todate, and an unset bound is sent as SQL NULL.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadid As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = database.GetStoredProcCommand("Pr_x_r_GetCashCreditAdditionalLimitExpiryRegister")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' With p_fromdate set and p_todate Nothing, @p_FromDate carries the given value and
        ' @p_ToDate is sent as NULL, so an open-ended range is left for the procedure to
        ' interpret.
        If p_fromdate.HasValue Then
            database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            database.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            database.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Without a transaction the command gets its own connection, which the Finally block
            ' below closes if it is still open.
            If IsNothing(transaction) Then
                dataSet = database.ExecuteDataSet(command)
            Else
                dataSet = database.ExecuteDataSet(command, transaction)
            End If
            ' A non-null return code replaces return_value; a NULL one leaves it unchanged.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' When transaction is given, its connection stays open for the caller.
            If IsNothing(transaction) AndAlso Not IsNothing(command.Connection) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Cash credit limit and overdraft PAandNPA account report for an account head as of a
    ''' calculation date, with no transaction and the default database.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(ByRef return_value As Int32?, p_accountheadid As Int32?, p_npacalculationdate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(Nothing, return_value, p_accountheadid, p_npacalculationdate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Same call against the named connection string, falling back to the default when the name is
    ''' Nothing or empty.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(ByRef return_value As Int32?, p_accountheadid As Int32?, p_npacalculationdate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(Nothing, return_value, p_accountheadid, p_npacalculationdate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Same call inside the caller's transaction, with the default connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadid As Int32?, p_npacalculationdate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(transaction, return_value, p_accountheadid, p_npacalculationdate, [error], debug, Nothing)
    End Function
    Public Shared Function Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_accountheadid As Int32?, p_npacalculationdate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = database.GetStoredProcCommand("Pr_x_r_GetCashCreditLimitAndOverdraftPAandNPAaccount")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' p_npacalculationdate is sent with its full date and time, or as NULL when it has no
        ' value.
        If p_npacalculationdate.HasValue Then
            database.AddParameter(command, "@p_NPACalculationDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_npacalculationdate)
        Else
            database.AddParameter(command, "@p_NPACalculationDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet As DataSet
            ' Choosing the overload by transaction decides which connection runs the command and
            ' whether the Finally block may close it.
            If IsNothing(transaction) Then
                dataSet = database.ExecuteDataSet(command)
            Else
                dataSet = database.ExecuteDataSet(command, transaction)
            End If
            ' The output reads happen after the DataSet is filled, so the return code and @error
            ' reflect the finished execution.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If
            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection opened without a caller's transaction; a transaction's
            ' connection stays open for the caller.
            If IsNothing(transaction) AndAlso Not IsNothing(command.Connection) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Cash flow statement for a date range and an org element; forwards with Nothing for both the
    ''' transaction and the connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashFlowStatement(ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetCashFlowStatement(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction and the caller's connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashFlowStatement(ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetCashFlowStatement(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards the caller's transaction with Nothing for the connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetCashFlowStatement(ByVal transaction As DbTransaction, ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_x_r_GetCashFlowStatement(transaction, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)
    End Function
End Class
