' Runs several stored procedures through Enterprise Library's Database and returns their result
' sets as a DataSet, with each procedure exposed as a group of shared overloads on the partial
' SqlStoredProcedureExecutor class. Shorter overloads forward to a fuller one and pass Nothing for
' the transaction, the connection-string name, or both. A full overload picks a Database from the
' given or configured connection-string name and builds a stored-procedure command, sending each
' input that has no value as DBNull. It runs the command inside the caller's transaction when one
' is supplied, then copies the return code and the @error text back through ByRef arguments. A
' connection is closed here only when no transaction was passed, because a transaction's
' connection belongs to the caller until Commit or Rollback.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_GetEDLLoanScheme"

    ''' <summary>
    '''Executes stored procedure Pr_x_GetEDLLoanScheme which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetEDLLoanScheme(ByRef return_value As System.Nullable(Of Int32), ByVal p_edlloanid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Passes Nothing for the transaction, so the full overload runs the procedure on a
        ' connection of its own and closes it in its Finally block. The connection-string name is
        ' handed through unchanged.
        Return Pr_x_GetEDLLoanScheme(Nothing, return_value, p_edlloanid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetEDLLoanScheme which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetEDLLoanScheme(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_edlloanid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passes Nothing as the connection-string name, so the full overload falls back to
        ' ConfigManager.ConnectionStringName. The transaction is still used, and its connection is
        ' left open for the caller.
        Return Pr_x_GetEDLLoanScheme(transaction, return_value, p_edlloanid, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetEDLLoanScheme which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetEDLLoanScheme(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_edlloanid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database

        ' An empty string is treated like Nothing, so both select the connection string named by
        ' ConfigManager. Only a non-empty name is looked up as given: "" and Nothing yield the
        ' same Database, while any other text selects the entry under that exact name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure call, so the parameters added below bind by name and
        ' must match the names the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetEDLLoanScheme")

        ' With ReturnValue direction the value passed in is not sent to the server; this slot only
        ' receives the integer the procedure returns.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value tests as Nothing here. DBNull.Value is then sent so the
        ' procedure gets an explicit SQL NULL: p_edlloanid = Nothing sends NULL, while p_edlloanid
        ' = 7 sends 7.
        If (p_edlloanid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_edlloanid)
        End If
        ' The caller's current [error] text goes in, and whatever the procedure leaves in @error
        ' comes back. AnsiString makes this a non-Unicode string parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a Size for the value read back. This caps the
        ' returned error text at 4000 characters, so anything longer arrives cut short.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag follows the same rule as the inputs: no value sends NULL, True or False
        ' sends that bit.
        If (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try

            ' The timeout comes from configuration and is measured in seconds, as
            ' DbCommand.CommandTimeout is. It is set before either execute path, so it applies
            ' with or without a transaction.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' Without a transaction, ExecuteDataSet gets a connection just for this call. With
            ' one, the command runs on the transaction's connection, so its work commits or rolls
            ' back together with the caller's other statements. Each result set the procedure
            ' returns becomes one table of the DataSet.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return and output values are read only after ExecuteDataSet has consumed every
            ' result set, which is when ADO.NET fills them. A DBNull result leaves return_value as
            ' the caller passed it rather than clearing it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 unboxes directly into Nullable(Of Int32).
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A NULL @error likewise leaves [error] as the caller set it. A caller that inspects
            ' it afterwards sees its own earlier text unless the procedure wrote a new value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return dataSet
        Catch ex As System.Exception
            ' The exception propagates to the caller once Finally has run. Neither ByRef output is
            ' updated on failure, because the copy-back steps above are skipped.
            Throw ex
        Finally
            ' Only a connection this call obtained is closed here; a transaction's connection must
            ' stay open for the caller's Commit or Rollback. The Nothing check covers a command
            ' that never had a connection attached, and the state check skips one that is already
            ' closed.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "Pr_x_GetInterestDatePeriods"

    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestDatePeriods which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestDatePeriods(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_interesttype As System.Nullable(Of Int32), ByVal p_considerunposted As System.Nullable(Of Boolean), ByVal p_depositschemeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Uses neither a transaction nor a named connection string, so the procedure runs on the
        ' configured default connection, which is closed again after the call.
        Return Pr_x_GetInterestDatePeriods(Nothing, return_value, p_accountheadid, p_accountid, p_interesttype, p_considerunposted, p_depositschemeid, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestDatePeriods which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestDatePeriods(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_interesttype As System.Nullable(Of Int32), ByVal p_considerunposted As System.Nullable(Of Boolean), ByVal p_depositschemeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Names a connection string but passes no transaction; a Nothing or empty name still falls
        ' back to the configured default.
        Return Pr_x_GetInterestDatePeriods(Nothing, return_value, p_accountheadid, p_accountid, p_interesttype, p_considerunposted, p_depositschemeid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestDatePeriods which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestDatePeriods(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_interesttype As System.Nullable(Of Int32), ByVal p_considerunposted As System.Nullable(Of Boolean), ByVal p_depositschemeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Keeps the caller's transaction and passes Nothing for the connection-string name, so the
        ' configured default Database is created around the given transaction.
        Return Pr_x_GetInterestDatePeriods(transaction, return_value, p_accountheadid, p_accountid, p_interesttype, p_considerunposted, p_depositschemeid, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestDatePeriods which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestDatePeriods(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_interesttype As System.Nullable(Of Int32), ByVal p_considerunposted As System.Nullable(Of Boolean), ByVal p_depositschemeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database

        ' The Database chosen here should describe the same server as any transaction passed in,
        ' since the command executes on that transaction's connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters below are bound by name to this procedure, so the spellings used for them
        ' must match what it declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetInterestDatePeriods")

        ' Receive-only slot for the procedure's integer result; the incoming return_value is not
        ' sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each of the five optional inputs is sent as NULL when its argument has no value.
        ' Example: p_accountid = 12 with the other four Nothing sends 12 for @p_AccountId and NULL
        ' for the remaining four.
        If (p_accountheadid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_AccountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_AccountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If
        If (p_accountid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        If (p_interesttype Is Nothing) Then
            db.AddParameter(dbCommand, "@p_InterestType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_InterestType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_interesttype)
        End If
        ' A Boolean input has three outcomes: Nothing sends NULL, False sends 0, and True sends 1.
        If (p_considerunposted Is Nothing) Then
            db.AddParameter(dbCommand, "@p_ConsiderUnposted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_ConsiderUnposted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_considerunposted)
        End If
        If (p_depositschemeid Is Nothing) Then
            ' The parameter name keeps its mixed capitalization as written; it is matched against
            ' the procedure's declared name.
            db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
        End If
        ' The error text travels both ways: the caller's value goes in, and the procedure's value
        ' replaces it only if it is not NULL.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without this Size the returned error text would not have a fixed 4000-character limit.
        dbCommand.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try

            ' Set inside the Try, so a failure here still reaches the Finally block that closes a
            ' self-opened connection.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' The transaction decides which connection runs the command and who closes it, as in
            ' the other regions.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Read after the DataSet is filled, when the return value has arrived. A NULL result
            ' keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' The caller's [error] is overwritten only by a non-NULL result.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return dataSet
        Catch ex As System.Exception
            ' Failures reach the caller with both ByRef outputs still as they were passed in.
            Throw ex
        Finally
            ' Closing is skipped under a transaction so the caller can still commit or roll back
            ' on that connection.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "Pr_x_GetInterestYearsForCalculation"

    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestYearsForCalculation which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestYearsForCalculation(ByRef return_value As System.Nullable(Of Int32), ByVal p_uptoyear As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Simplest form: no transaction and the configured default connection string.
        Return Pr_x_GetInterestYearsForCalculation(Nothing, return_value, p_uptoyear, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestYearsForCalculation which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestYearsForCalculation(ByRef return_value As System.Nullable(Of Int32), ByVal p_uptoyear As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Adds a connection-string name; a Nothing or empty name means the configured default.
        Return Pr_x_GetInterestYearsForCalculation(Nothing, return_value, p_uptoyear, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestYearsForCalculation which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestYearsForCalculation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_uptoyear As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction on the default connection-string name.
        Return Pr_x_GetInterestYearsForCalculation(transaction, return_value, p_uptoyear, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetInterestYearsForCalculation which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetInterestYearsForCalculation(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_uptoyear As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database

        ' Only a non-empty name overrides ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetInterestYearsForCalculation")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The single year input is sent as NULL when p_uptoyear has no value; p_uptoyear = 2 sends
        ' 2 unchanged.
        If (p_uptoyear Is Nothing) Then
            db.AddParameter(dbCommand, "@p_UptoYear", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_UptoYear", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_uptoyear)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output strings need an explicit Size; 4000 is the limit on the error text read back.
        dbCommand.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' With a transaction the command joins it; without one it gets its own connection for
            ' this call.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Read only after execution; a NULL return value leaves return_value as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return dataSet
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A connection belonging to a transaction is not closed here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "Pr_x_GetLederClientTranAmt"

    ''' <summary>
    '''Executes stored procedure Pr_x_GetLederClientTranAmt which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetLederClientTranAmt(ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' No transaction and no connection-string name: the configured default connection is used
        ' and closed afterwards.
        Return Pr_x_GetLederClientTranAmt(Nothing, return_value, p_agentclientid, p_accountid, p_transactiondate, p_transactionnumber, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetLederClientTranAmt which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetLederClientTranAmt(ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Explicit connection-string name with no transaction; Nothing or "" falls back to the
        ' configured name.
        Return Pr_x_GetLederClientTranAmt(Nothing, return_value, p_agentclientid, p_accountid, p_transactiondate, p_transactionnumber, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetLederClientTranAmt which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetLederClientTranAmt(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Uses the caller's transaction together with the default connection-string name.
        Return Pr_x_GetLederClientTranAmt(transaction, return_value, p_agentclientid, p_accountid, p_transactiondate, p_transactionnumber, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetLederClientTranAmt which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetLederClientTranAmt(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_agentclientid As System.Nullable(Of Int32), ByVal p_accountid As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of System.DateTime), ByVal p_transactionnumber As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database

        ' Same fallback rule: an empty or Nothing name selects ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetLederClientTranAmt")

        ' Receive-only slot for the integer the procedure returns.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The four inputs each go as NULL when their argument has no value. Example:
        ' p_agentclientid = 3 and p_transactionnumber = Nothing send 3 and NULL.
        If (p_agentclientid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        End If
        If (p_accountid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        ' The date is bound as DbType.DateTime, so a Nullable(Of DateTime) with a value is sent as
        ' that date and time, and Nothing is sent as NULL.
        If (p_transactiondate Is Nothing) Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        End If
        If (p_transactionnumber Is Nothing) Then
            db.AddParameter(dbCommand, "@p_transactionnumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_transactionnumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionnumber)
        End If
        ' The error text goes in with the caller's value and comes back only when the procedure
        ' leaves it non-NULL.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            ' This procedure's debug parameter is spelled "@debug" in lower case here, unlike
            ' "@Debug" in the other regions; the name must stay matched to this procedure's
            ' declaration.
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try

            ' Configured timeout, set before execution on either path.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' The result sets fill the DataSet, one table per set; a transaction, if given,
            ' supplies the connection.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code is copied back only after the DataSet is complete and only when it
            ' is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A non-NULL @error replaces the caller's [error]; a NULL leaves it unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return dataSet
        Catch ex As System.Exception
            ' Propagates the failure with the ByRef outputs not updated.
            Throw ex
        Finally
            ' Leaves a transaction's connection open for the caller; otherwise it closes a
            ' connection that is still open.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "Pr_x_GetMappedDemandDraftAccountHeads"

    ''' <summary>
    '''Executes stored procedure Pr_x_GetMappedDemandDraftAccountHeads which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMappedDemandDraftAccountHeads(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' The procedure takes no business inputs; this overload adds Nothing for both the
        ' transaction and the connection-string name.
        Return Pr_x_GetMappedDemandDraftAccountHeads(Nothing, return_value, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetMappedDemandDraftAccountHeads which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMappedDemandDraftAccountHeads(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Passes the connection-string name through with no transaction.
        Return Pr_x_GetMappedDemandDraftAccountHeads(Nothing, return_value, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetMappedDemandDraftAccountHeads which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMappedDemandDraftAccountHeads(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Runs in the caller's transaction on the default connection-string name.
        Return Pr_x_GetMappedDemandDraftAccountHeads(transaction, return_value, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetMappedDemandDraftAccountHeads which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMappedDemandDraftAccountHeads(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database

        ' A Nothing or empty name selects the configured connection string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_GetMappedDemandDraftAccountHeads")

        ' Only the return slot, the error text and the debug flag are bound, matching this
        ' procedure's parameterless business signature.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' 4000 characters is the most error text that can be read back.
        dbCommand.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' Each result set becomes one DataSet table; a transaction, if given, supplies the
            ' connection.
            If (transaction Is Nothing) Then
                dataSet = db.ExecuteDataSet(dbCommand)
            Else
                dataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return value leaves the caller's return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' @error is copied back only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If


            Return dataSet
        Catch ex As System.Exception
            ' Both ByRef outputs stay as passed when execution throws.
            Throw ex
        Finally
            ' A transaction's connection stays open; a connection obtained for this call is closed
            ' if still open.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "Pr_x_GetMiscChargesDetails"

    ''' <summary>
    '''Executes stored procedure Pr_x_GetMiscChargesDetails which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMiscChargesDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_miscchargesid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Passes Nothing in the transaction position and Nothing in the connection-string-name
        ' position, forwarding both ids, [error] and debug unchanged.
        Return Pr_x_GetMiscChargesDetails(Nothing, return_value, p_miscchargesid, p_userid, [error], debug, Nothing)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetMiscChargesDetails which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMiscChargesDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_miscchargesid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Forwards the given connection-string name with Nothing for the transaction.
        Return Pr_x_GetMiscChargesDetails(Nothing, return_value, p_miscchargesid, p_userid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    '''Executes stored procedure Pr_x_GetMiscChargesDetails which a return value of type Int32
    ''' </summary>	
    Public Shared Function Pr_x_GetMiscChargesDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_miscchargesid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' Forwards the caller's transaction with Nothing for the connection-string name.
        Return Pr_x_GetMiscChargesDetails(transaction, return_value, p_miscchargesid, p_userid, [error], debug, Nothing)

    End Function


#End Region

End Class
