' Calls SQL Server stored procedures through Enterprise Library's Database abstraction. Each one
' returns the procedure's result sets as a DataSet and copies the return code and output
' parameters back through ByRef arguments. For each procedure, the overload taking both a
' transaction and a connection string name does all the work: it resolves a Database, adds the
' parameters by name, runs the command, reads the outputs and closes any connection it opened
' itself. The shorter overloads pass Nothing for the missing transaction or name and forward to
' it. Nullable inputs without a value go to the procedure as DBNull, and ConfigManager supplies
' the default connection string name and the command timeout.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Common

Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DalcBase

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_LoanRepaymentTransactionPost with a repayment id, user id and accrued-interest
    ''' date. Callers pass the transaction explicitly (Nothing to run on a connection the library
    ''' opens) and a connection string name (Nothing or empty for the configured default).
    ''' </summary>
    Public Shared Function pr_x_LoanRepaymentTransactionPost(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanrepaymentid As Nullable(Of Integer), p_userid As Nullable(Of Integer), p_accintuptodate As Nullable(Of DateTime), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database

        ' Nothing and "" are treated alike here, so both select the default name from
        ' ConfigManager rather than a named entry.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command starts with no connection; ExecuteDataSet attaches one, or uses the
        ' transaction's connection, when it runs.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_LoanRepaymentTransactionPost")

        ' For a ReturnValue parameter, SQL Server ignores the incoming return_value, which only
        ' gives the parameter an initial value. The procedure's RETURN integer overwrites it after
        ' execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is replaced by DBNull.Value so the procedure sees SQL NULL.
        ' For example, p_loanrepaymentid = Nothing sends @p_loanRepaymentId = NULL, and
        ' p_loanrepaymentid = 15 sends 15.
        If p_loanrepaymentid.HasValue Then
            db.AddParameter(cmd, "@p_loanRepaymentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanrepaymentid)
        Else
            db.AddParameter(cmd, "@p_loanRepaymentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accintuptodate.HasValue Then
            db.AddParameter(cmd, "@p_AccIntUpToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_accintuptodate)
        Else
            db.AddParameter(cmd, "@p_AccIntUpToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current text is sent in and whatever the
        ' procedure assigns is sent back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need a Size for the provider to allocate a buffer.
        ' Here up to 4000 ANSI characters come back, and longer text is cut to that length.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set per command from ConfigManager, so every procedure in this class
            ' shares one configured value.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValueSet As DataSet
            ' With no transaction, the Database opens its own connection for this call. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                returnValueSet = db.ExecuteDataSet(cmd)
            Else
                returnValueSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, since SQL Server sends them last. A DBNull result leaves the caller's
            ' return_value as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' When the procedure leaves @error NULL, the caller's variable keeps whatever it held
            ' before the call. A reused variable can therefore still show an earlier message.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            ' Returning inside Try still runs Finally, so the connection check below happens after
            ' the DataSet is filled.
            Return returnValueSet
        Catch e As Exception
            Throw e
        Finally


            ' Closes the connection only when no transaction was supplied. A transaction's
            ' connection stays open so the caller can still commit or roll back. The Nothing check
            ' covers a command that never had a connection attached.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If

        End Try
    End Function

    ''' <summary>
    ''' Uses no transaction and the configured default connection string, forwarding to the
    ''' four-argument overload.
    ''' </summary>
    Public Shared Function pr_x_MaxHearingId(ByRef return_value As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer)) As DataSet
        Dim returnValueSet As DataSet = pr_x_MaxHearingId(Nothing, return_value, maxid, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Uses no transaction but a named connection string. An empty name still falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_MaxHearingId(ByRef return_value As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer), connectionStringName As String) As DataSet
        Dim returnValueSet As DataSet = pr_x_MaxHearingId(Nothing, return_value, maxid, connectionStringName)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Joins the caller's transaction and uses the default connection string.
    ''' </summary>
    Public Shared Function pr_x_MaxHearingId(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer)) As DataSet
        Dim returnValueSet As DataSet = pr_x_MaxHearingId(transaction, return_value, maxid, Nothing)
        Return returnValueSet
    End Function

    Public Shared Function pr_x_MaxHearingId(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_MaxHearingId")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @maxId is InputOutput, so the caller's maxid is sent in as its starting value. A maxid
        ' with no value is boxed to Nothing here, not turned into DBNull.
        db.AddParameter(cmd, "@maxId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, maxid)

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValueSet As DataSet
            If transaction Is Nothing Then
                returnValueSet = db.ExecuteDataSet(cmd)
            Else
                returnValueSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure sets @maxId to 57, maxid becomes 57. If it leaves @maxId NULL,
            ' maxid keeps the value the caller passed in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@maxId")) Then
                maxid = CType(db.GetParameterValue(cmd, "@maxId"), Nullable(Of Integer))
            End If
            Return returnValueSet
        Catch e As Exception
            Throw e
        Finally


            ' The same rule as the other procedures applies: only a connection this method opened
            ' is closed.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If

        End Try
    End Function

    ''' <summary>
    ''' Uses no transaction and the default connection; forwards to the five-argument overload of
    ''' pr_x_MaxHearngIdForSuitId.
    ''' </summary>
    Public Shared Function pr_x_MaxHearngIdForSuitId(ByRef return_value As Nullable(Of Integer), p_casesuitid As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer)) As DataSet
        Dim returnValueSet As DataSet = pr_x_MaxHearngIdForSuitId(Nothing, return_value, p_casesuitid, maxid, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Uses no transaction and the named connection string.
    ''' </summary>
    Public Shared Function pr_x_MaxHearngIdForSuitId(ByRef return_value As Nullable(Of Integer), p_casesuitid As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer), connectionStringName As String) As DataSet
        Dim returnValueSet As DataSet = pr_x_MaxHearngIdForSuitId(Nothing, return_value, p_casesuitid, maxid, connectionStringName)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_MaxHearngIdForSuitId(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_casesuitid As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer)) As DataSet
        Dim returnValueSet As DataSet = pr_x_MaxHearngIdForSuitId(transaction, return_value, p_casesuitid, maxid, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Looks up a maximum id scoped to one case suit id. p_casesuitid is sent as NULL when it has
    ''' no value, and the result returns through maxid.
    ''' </summary>
    Public Shared Function pr_x_MaxHearngIdForSuitId(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_casesuitid As Nullable(Of Integer), ByRef maxid As Nullable(Of Integer), connectionStringName As String) As DataSet

        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_MaxHearngIdForSuitId")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_casesuitid.HasValue Then
            db.AddParameter(cmd, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_casesuitid)
        Else
            db.AddParameter(cmd, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' This parameter is spelled @maxid here and in the GetParameterValue calls below, so a
        ' rename must change all three places together.
        db.AddParameter(cmd, "@maxid", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, maxid)

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValueSet As DataSet
            If transaction Is Nothing Then
                returnValueSet = db.ExecuteDataSet(cmd)
            Else
                returnValueSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' As with the other outputs, a NULL @maxid leaves the caller's maxid unchanged rather
            ' than clearing it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@maxid")) Then
                maxid = CType(db.GetParameterValue(cmd, "@maxid"), Nullable(Of Integer))
            End If
            Return returnValueSet
        Catch e As Exception
            Throw e
        Finally


            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If

        End Try
    End Function

    ''' <summary>
    ''' Uses no transaction and the default connection; forwards to the twelve-argument overload of
    ''' pr_x_OutwardReturnChargeBatchSave.
    ''' </summary>
    Public Shared Function pr_x_OutwardReturnChargeBatchSave(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_returncharge As Nullable(Of Decimal), p_transactiondate As Nullable(Of DateTime), p_transactiondescriptionid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim returnValueSet As DataSet = pr_x_OutwardReturnChargeBatchSave(Nothing, return_value, p_accountid, p_accountheadid, p_returncharge, p_transactiondate, p_transactiondescriptionid, p_orgelementid, p_enteredby, [error], debug, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Uses no transaction and the named connection string.
    ''' </summary>
    Public Shared Function pr_x_OutwardReturnChargeBatchSave(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_returncharge As Nullable(Of Decimal), p_transactiondate As Nullable(Of DateTime), p_transactiondescriptionid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnValueSet As DataSet = pr_x_OutwardReturnChargeBatchSave(Nothing, return_value, p_accountid, p_accountheadid, p_returncharge, p_transactiondate, p_transactiondescriptionid, p_orgelementid, p_enteredby, [error], debug, connectionStringName)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_OutwardReturnChargeBatchSave(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_returncharge As Nullable(Of Decimal), p_transactiondate As Nullable(Of DateTime), p_transactiondescriptionid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim returnValueSet As DataSet = pr_x_OutwardReturnChargeBatchSave(transaction, return_value, p_accountid, p_accountheadid, p_returncharge, p_transactiondate, p_transactiondescriptionid, p_orgelementid, p_enteredby, [error], debug, Nothing)
        Return returnValueSet
    End Function

    Public Shared Function pr_x_OutwardReturnChargeBatchSave(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_accountheadid As Nullable(Of Integer), p_returncharge As Nullable(Of Decimal), p_transactiondate As Nullable(Of DateTime), p_transactiondescriptionid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_OutwardReturnChargeBatchSave")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid.HasValue Then
            db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_returncharge.HasValue Then
            ' DbType.Currency maps to the SQL Server money type rather than decimal, so the charge
            ' arrives in money's fixed four-place scale.
            db.AddParameter(cmd, "@p_ReturnCharge", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_returncharge)
        Else
            db.AddParameter(cmd, "@p_ReturnCharge", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            ' A transaction date with no value is sent as NULL, so the procedure, not this code,
            ' decides which date to use.
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondescriptionid.HasValue Then
            db.AddParameter(cmd, "@p_TransactionDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondescriptionid)
        Else
            db.AddParameter(cmd, "@p_TransactionDescriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character limit on the error text as the other procedures in this class.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValueSet As DataSet
            If transaction Is Nothing Then
                returnValueSet = db.ExecuteDataSet(cmd)
            Else
                returnValueSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return returnValueSet
        Catch e As Exception
            Throw e
        Finally


            ' A connection opened here is closed even when execution throws, because this check
            ' sits in Finally.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If

        End Try
    End Function

    ''' <summary>
    ''' Uses no transaction and the default connection; forwards to the eleven-argument overload of
    ''' pr_x_PassEcsTransaction.
    ''' </summary>
    Public Shared Function pr_x_PassEcsTransaction(ByRef return_value As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), p_action As Nullable(Of Integer), p_remarks As [String], p_regionid As Nullable(Of Integer), p_userid As Nullable(Of Integer), ByRef warning As [String], ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim returnValueSet As DataSet = pr_x_PassEcsTransaction(Nothing, return_value, p_ecstransactionid, p_action, p_remarks, p_regionid, p_userid, warning, [error], debug, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Uses no transaction and the named connection string.
    ''' </summary>
    Public Shared Function pr_x_PassEcsTransaction(ByRef return_value As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), p_action As Nullable(Of Integer), p_remarks As [String], p_regionid As Nullable(Of Integer), p_userid As Nullable(Of Integer), ByRef warning As [String], ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnValueSet As DataSet = pr_x_PassEcsTransaction(Nothing, return_value, p_ecstransactionid, p_action, p_remarks, p_regionid, p_userid, warning, [error], debug, connectionStringName)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_PassEcsTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), p_action As Nullable(Of Integer), p_remarks As [String], p_regionid As Nullable(Of Integer), p_userid As Nullable(Of Integer), ByRef warning As [String], ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim returnValueSet As DataSet = pr_x_PassEcsTransaction(transaction, return_value, p_ecstransactionid, p_action, p_remarks, p_regionid, p_userid, warning, [error], debug, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Sends a transaction id, action code, remarks, region and user to pr_x_PassEcsTransaction. It
    ''' reads back two strings, warning and error, along with the return code.
    ''' </summary>
    Public Shared Function pr_x_PassEcsTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_ecstransactionid As Nullable(Of Integer), p_action As Nullable(Of Integer), p_remarks As [String], p_regionid As Nullable(Of Integer), p_userid As Nullable(Of Integer), ByRef warning As [String], ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_PassEcsTransaction")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_ecstransactionid.HasValue Then
            db.AddParameter(cmd, "@p_EcsTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ecstransactionid)
        Else
            db.AddParameter(cmd, "@p_EcsTransactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_action.HasValue Then
            db.AddParameter(cmd, "@p_Action", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_action)
        Else
            db.AddParameter(cmd, "@p_Action", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' String inputs test for Nothing instead of HasValue. An empty string is sent as an empty
        ' string, and only Nothing becomes NULL.
        If p_remarks IsNot Nothing Then
            db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_remarks)
        Else
            db.AddParameter(cmd, "@p_Remarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after either branch, so it applies whether remarks or DBNull was added. For
        ' an input string, the provider sends at most 1000 characters.
        cmd.Parameters("@p_Remarks").Size = 1000
        If p_regionid.HasValue Then
            db.AddParameter(cmd, "@p_RegionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_regionid)
        Else
            db.AddParameter(cmd, "@p_RegionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @warning and @error are separate InputOutput buffers of 1000 and 4000 characters, so the
        ' procedure can fill either one, both or neither.
        db.AddParameter(cmd, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
        cmd.Parameters("@warning").Size = 1000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValueSet As DataSet
            If transaction Is Nothing Then
                returnValueSet = db.ExecuteDataSet(cmd)
            Else
                returnValueSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' Each string output is copied back on its own and only when non-null. After the call,
            ' warning can hold new text while error still holds the caller's old value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@warning")) Then
                warning = CStr(db.GetParameterValue(cmd, "@warning"))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return returnValueSet
        Catch e As Exception
            Throw e
        Finally


            ' Closing is skipped when a transaction was passed, since that connection belongs to
            ' the caller.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If

        End Try
    End Function

    ''' <summary>
    ''' Uses no transaction and the default connection string. Forwards the entering user and the
    ''' p_xml text to the seven-argument overload of pr_x_ReconciliationTransaction.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransaction(ByRef return_value As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_xml As [String], ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim returnValueSet As DataSet = pr_x_ReconciliationTransaction(Nothing, return_value, p_enteredby, p_xml, [error], debug, Nothing)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Uses no transaction but a named connection string. An empty name still selects the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransaction(ByRef return_value As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_xml As [String], ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim returnValueSet As DataSet = pr_x_ReconciliationTransaction(Nothing, return_value, p_enteredby, p_xml, [error], debug, connectionStringName)
        Return returnValueSet
    End Function

    ''' <summary>
    ''' Passes the caller's transaction with Nothing as the connection string name, so the
    ''' configured default database is used alongside that transaction.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransaction(transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), p_enteredby As Nullable(Of Integer), p_xml As [String], ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim returnValueSet As DataSet = pr_x_ReconciliationTransaction(transaction, return_value, p_enteredby, p_xml, [error], debug, Nothing)
        Return returnValueSet
    End Function

End Class
