' Each public function here runs one named stored procedure through the Enterprise Library data
' block and returns whatever result sets it produces as a DataSet. A full overload resolves a
' Database from a connection string name (or the ConfigManager default) and adds one typed
' parameter per argument, sending Nothing as SQL NULL. It then executes either on its own
' connection or inside a caller's DbTransaction, and copies the return value and output parameters
' back into the ByRef arguments. Shorter overloads only forward to a fuller overload, filling the
' transaction and/or connection name with Nothing so that the full overload picks the defaults.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_saveIbtTranThisBranchV1 and reports through five ByRef arguments: return_value,
    ''' the two out transaction ids, warning and error. Those arguments are both sent in and read
    ''' back. If the procedure leaves an output NULL, the caller's variable keeps the value it held
    ''' before the call. The caller must pass a DbTransaction to make this save part of a wider unit
    ''' of work; with Nothing, the call runs on a connection the data block opens for it.
    ''' </summary>
    Public Shared Function pr_x_saveIbtTranThisBranchV1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_anywheretranid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of Date), ByVal p_transactionamount As System.Nullable(Of Decimal), ByVal p_tokenno As String, ByVal p_ibtorgelementidcr As System.Nullable(Of Integer), ByVal p_ibtorgelementiddr As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByVal p_passedby As System.Nullable(Of Integer), ByRef p_out_tranidibtcr As System.Nullable(Of Integer), ByRef p_out_tranidibtdr As System.Nullable(Of Integer), ByRef warning As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the ConfigManager
        ' connection name rather than failing in the factory.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name itself, so it must match the server object
        ' exactly. Parameters are added by name below, and the server binds them by name, so their
        ' order here does not matter.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_saveIbtTranThisBranchV1")

        ' A ReturnValue parameter is filled by the server's RETURN statement. The value passed in
        ' here only seeds it; the real result is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A parameter whose Value is a null reference is not sent at all, and the procedure would
        ' then complain or use its default. Passing DBNull.Value instead sends an explicit SQL
        ' NULL. The same If/Else pattern repeats for every nullable input below.
        If p_anywheretranid IsNot Nothing Then
            db.AddParameter(cmd, "@p_anyWhereTranId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_anywheretranid)
        Else
            db.AddParameter(cmd, "@p_anyWhereTranId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate IsNot Nothing Then
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactionamount IsNot Nothing Then
            ' DbType.Currency maps the Decimal amount to a money-style server type, so the range
            ' and scale of that type apply to the value sent.
            db.AddParameter(cmd, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionamount)
        Else
            db.AddParameter(cmd, "@p_TransactionAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_tokenno IsNot Nothing Then
            ' AnsiString sends the token as non-Unicode text, so characters outside the server's
            ' code page may not survive the trip.
            db.AddParameter(cmd, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_tokenno)
        Else
            db.AddParameter(cmd, "@p_tokenNo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after both branches, so the cap of 12 applies whether a token or NULL was
        ' added. A 15-character token would be sent as its first 12 characters only.
        cmd.Parameters("@p_tokenNo").Size = 12
        If p_ibtorgelementidcr IsNot Nothing Then
            db.AddParameter(cmd, "@p_IbtOrgElementIdCr", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ibtorgelementidcr)
        Else
            db.AddParameter(cmd, "@p_IbtOrgElementIdCr", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_ibtorgelementiddr IsNot Nothing Then
            db.AddParameter(cmd, "@p_IbtOrgElementIdDr", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ibtorgelementiddr)
        Else
            db.AddParameter(cmd, "@p_IbtOrgElementIdDr", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby IsNot Nothing Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_passedby IsNot Nothing Then
            db.AddParameter(cmd, "@p_passedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passedby)
        Else
            db.AddParameter(cmd, "@p_passedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput lets the caller pre-seed the two transaction id values. Their final values
        ' are only readable from the command after ExecuteDataSet returns.
        db.AddParameter(cmd, "@p_out_tranIdIbtCr", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_tranidibtcr)
        db.AddParameter(cmd, "@p_out_tranIdIbtDr", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_tranidibtdr)
        db.AddParameter(cmd, "@warning", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, warning)
        ' For an output string, Size is the buffer the server can write into. A warning longer
        ' than 1000 characters comes back cut to 1000.
        cmd.Parameters("@warning").Size = 1000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The error buffer here is 4000 characters, wider than the 400 used by the interest
        ' calculation procedures below.
        cmd.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set inside the Try so that a failure reading ConfigManager still runs
            ' the Finally block.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetToReturn As DataSet
            ' Without a transaction, the data block opens and manages a connection for this single
            ' call. With one, the command runs on the transaction's connection, so its work
            ' commits or rolls back with the caller's.
            If transaction Is Nothing Then
                dataSetToReturn = db.ExecuteDataSet(cmd)
            Else
                dataSetToReturn = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are fetched by name after execution. Assigning the returned Object
            ' straight to a Nullable or String relies on implicit late conversion. Each output is
            ' read only when it is not DBNull, so a NULL from the server leaves the caller's
            ' variable unchanged, for example an error that went in as "" stays "".
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_tranIdIbtCr")) Then
                p_out_tranidibtcr = db.GetParameterValue(cmd, "@p_out_tranIdIbtCr")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_tranIdIbtDr")) Then
                p_out_tranidibtdr = db.GetParameterValue(cmd, "@p_out_tranIdIbtDr")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@warning")) Then
                warning = db.GetParameterValue(cmd, "@warning")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return dataSetToReturn
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller, and closing it here would break the caller's later
            ' commands and the commit itself.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' This is the simplest entry point: no transaction and the default connection. return_value
    ''' and error are passed on ByRef, so values written by the full overload reach this caller.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculation(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByVal p_celingamount As System.Nullable(Of Decimal), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculation(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_enteredby, p_celingamount, p_accountid, p_calculateunpostedinterest, [error], debug, Nothing)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Same as the simplest overload, but it lets the caller pick the connection string. Nothing or
    ''' "" still falls back to the default.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculation(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByVal p_celingamount As System.Nullable(Of Decimal), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculation(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_enteredby, p_celingamount, p_accountid, p_calculateunpostedinterest, [error], debug, connectionStringName)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Joins the caller's transaction and uses the default connection name. Presumably the
    ''' transaction should have been opened on that same database, since the command is executed
    ''' with it.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByVal p_celingamount As System.Nullable(Of Decimal), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculation(transaction, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_enteredby, p_celingamount, p_accountid, p_calculateunpostedinterest, [error], debug, Nothing)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Runs pr_x_savingInterestCalculation with the same build, execute and read-back steps as the
    ''' IBT save above. It differs in three ways: it adds a ceiling amount and an unposted-interest
    ''' flag, it has no warning output, and its error buffer holds 400 characters. Only return_value
    ''' and error are copied back.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByVal p_celingamount As System.Nullable(Of Decimal), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_savingInterestCalculation")

        ' The incoming return_value only seeds the parameter. After execution it is replaced by
        ' the server's RETURN value unless that is NULL.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_startdate IsNot Nothing Then
            db.AddParameter(cmd, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
        Else
            db.AddParameter(cmd, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enddate IsNot Nothing Then
            db.AddParameter(cmd, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
        Else
            db.AddParameter(cmd, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby IsNot Nothing Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The ceiling amount goes as DbType.Currency, like the transaction amount above, so the
        ' money-style range and scale apply. Nothing becomes SQL NULL, and the procedure decides
        ' what a missing ceiling means.
        If p_celingamount IsNot Nothing Then
            db.AddParameter(cmd, "@p_celingAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_celingamount)
        Else
            db.AddParameter(cmd, "@p_celingAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A Nothing flag is sent as NULL rather than False, so the procedure sees "not specified"
        ' and not an explicit no.
        If p_calculateunpostedinterest IsNot Nothing Then
            db.AddParameter(cmd, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_calculateunpostedinterest)
        Else
            db.AddParameter(cmd, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An error message longer than 400 characters is returned truncated to 400.
        cmd.Parameters("@error").Size = 400
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetToReturn As DataSet
            ' This is the same ownership rule as in the IBT save: passing a transaction makes the
            ' calculation part of the caller's unit of work, and the caller must then commit or
            ' roll it back.
            If transaction Is Nothing Then
                dataSetToReturn = db.ExecuteDataSet(cmd)
            Else
                dataSetToReturn = db.ExecuteDataSet(cmd, transaction)
            End If
            ' return_value and error are copied back only when the server set them to something
            ' other than NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return dataSetToReturn
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only for calls the method ran itself; a transaction's
            ' connection stays open for its owner.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Forwarding overload with no transaction and the default connection. The argument order
    ''' differs from pr_x_savingInterestCalculation: here accountid comes before enteredby.
    ''' Positional callers moving between the two must not swap these two integers, because the
    ''' compiler cannot catch that.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationBase(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculationBase(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, Nothing)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Forwards with the caller's connection string name; an empty or Nothing name still uses the
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationBase(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculationBase(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, connectionStringName)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing as the connection name, so the default
    ''' database is used.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationBase(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculationBase(transaction, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, Nothing)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Runs pr_x_savingInterestCalculationBase with the same steps as
    ''' pr_x_savingInterestCalculation but with fewer inputs: it has no ceiling amount and no
    ''' unposted-interest flag. The outputs are only return_value and a 400-character error.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationBase(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_savingInterestCalculationBase")

        ' The return value parameter is added first here, as in the other full overloads. Binding
        ' is by name, so its position is not what makes it work.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The parameter name is written "@p_orgElementId" here but "@p_OrgElementId" in the other
        ' procedures. Each name must match its own procedure's declaration.
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_startdate IsNot Nothing Then
            db.AddParameter(cmd, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
        Else
            db.AddParameter(cmd, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enddate IsNot Nothing Then
            db.AddParameter(cmd, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
        Else
            db.AddParameter(cmd, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby IsNot Nothing Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' error is InputOutput, so the caller's current text is sent in as well. A Nothing string
        ' becomes a null-valued parameter rather than DBNull, since this line has no Nothing
        ' check.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 400-character buffer caps what the procedure can return in error.
        cmd.Parameters("@error").Size = 400
        If debug IsNot Nothing Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetToReturn As DataSet
            ' Without a transaction, the data block manages the connection for this one call. With
            ' one, the command joins the caller's connection and transaction.
            If transaction Is Nothing Then
                dataSetToReturn = db.ExecuteDataSet(cmd)
            Else
                dataSetToReturn = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Reading outputs only after ExecuteDataSet has returned ensures the server has
            ' populated them. The DBNull checks keep the caller's prior values whenever the
            ' procedure leaves an output NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return dataSetToReturn
        Catch ex As Exception
            Throw ex
        Finally
            ' This is the same close-only-if-owned rule as the other full overloads, so a caller's
            ' transaction keeps its open connection.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Forwarding overload for pr_x_savingInterestCalculationV1 with no transaction and the default
    ''' connection. Its argument order matches the Base variant, with accountid before enteredby.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationV1(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculationV1(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, Nothing)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Forwards with a caller-chosen connection string name and no transaction. Nothing or "" falls
    ''' back to the ConfigManager default.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationV1(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculationV1(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, connectionStringName)
        Return returnedDataSet
    End Function
    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing as the connection name. return_value and
    ''' error stay ByRef through the chain, so the final values reach this caller.
    ''' </summary>
    Public Shared Function pr_x_savingInterestCalculationV1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_startdate As System.Nullable(Of Date), ByVal p_enddate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_enteredby As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnedDataSet As DataSet = pr_x_savingInterestCalculationV1(transaction, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, Nothing)
        Return returnedDataSet
    End Function

End Class
