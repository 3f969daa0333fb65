' Runs SQL Server stored procedures through the Enterprise Library Database API and returns each
' procedure's result sets as a DataSet, handing the procedure's return code and @error text back
' through ByRef arguments. Each full overload resolves a Database from a connection string name
' and builds a stored-procedure command. It binds a return slot, any optional inputs as values or
' NULL, an in/out @error string and an optional debug flag, then executes with or without the
' caller's transaction. The shorter overloads only forward Nothing for the transaction, the
' connection string name, or both. No state is kept between calls, and ConfigManager supplies the
' fallback connection string name and the command timeout.
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_r_GetFixedDepositDetail"

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetFixedDepositDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A Nothing or zero-length connectionStringName falls back to
        ' ConfigManager.ConnectionStringName, so callers passing either one reach the same
        ' configured database.
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand marks the command as a stored procedure, so this string is the
        ' procedure name, and every parameter name added below must match one the procedure
        ' declares.
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetFixedDepositDetail")
        ' A ReturnValue parameter receives the integer the procedure ends with via RETURN; the
        ' incoming return_value is not sent to the server and only seeds the parameter object.
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is bound as DBNull.Value, so the procedure receives SQL NULL
        ' rather than a default date; with p_fromdate Nothing and p_todate set, only @p_FromDate
        ' arrives as NULL.
        If p_fromdate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(sqlCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(sqlCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error travels both ways: the caller's current text goes in, and whatever the procedure
        ' writes comes back through the ByRef argument after execution.
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' SqlClient needs an explicit Size on variable-length output parameters or execution
        ' fails; 4000 is also the ceiling on the text returned, so a longer message from the
        ' procedure comes back cut to 4000.
        sqlCommand.Parameters("@error").Size = 4000

        ' Leaving debug unset sends NULL instead of False, so an unset flag and an explicit False
        ' reach the procedure as different values.
        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Everything above runs outside the Try, so a failure while resolving the Database or
        ' binding parameters propagates directly and never reaches the Finally cleanup.
        Try
            ' The timeout is read from ConfigManager on each call, so one configured value governs
            ' every procedure these methods execute.
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            ' With no transaction the Database manages the connection for this one call; with one,
            ' the command runs on the transaction's connection and becomes part of that unit of
            ' work.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            ' Return and output values are only filled once the result sets have been read;
            ' ExecuteDataSet has loaded them all by this point, so the parameters read here hold
            ' their final values.
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                ' return_value changes only when the server produced a non-null code; otherwise,
                ' or when execution threw, the caller keeps the value it passed in.
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves the caller's string as it was, so text passed in survives when
            ' the procedure writes nothing back.
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            ' The exception reaches the caller after the Finally block below has run; when
            ' ExecuteDataSet itself fails, both ByRef arguments keep the values the caller passed.
            Throw ex
        Finally
            ' Only a connection this method owns is closed: with a transaction the connection
            ' belongs to the caller, who still needs it open for further commands and the commit
            ' or rollback. The Nothing check covers a command that never received a connection.
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetIBCUnRealised"

    ''' <summary>
    ''' Forwards Nothing for both the transaction and the connection string name, so the call runs
    ''' on its own connection against the default ConfigManager database. For example,
    ''' Pr_x_r_GetIBCUnRealised(rv, d, err, True) ends in the six-argument overload, executes
    ''' without a transaction, and its Finally closes any connection still open.
    ''' </summary>
    Public Shared Function Pr_x_r_GetIBCUnRealised(ByRef return_value As Nullable(Of Integer), ByVal p_dateofreceipt As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetIBCUnRealised(Nothing, return_value, p_dateofreceipt, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the four-argument form but with a named connection string; passing Nothing or an
    ''' empty name here behaves exactly like that form.
    ''' </summary>
    Public Shared Function Pr_x_r_GetIBCUnRealised(ByRef return_value As Nullable(Of Integer), ByVal p_dateofreceipt As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetIBCUnRealised(Nothing, return_value, p_dateofreceipt, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetIBCUnRealised(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_dateofreceipt As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction with the default connection string name; execution uses
        ' the transaction's connection, which stays open afterwards for the caller to commit or
        ' roll back.
        Return Pr_x_r_GetIBCUnRealised(transaction, return_value, p_dateofreceipt, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetIBCUnRealised(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_dateofreceipt As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Each full overload shown here repeats the same resolve, bind, execute and copy-back
        ' steps; only the procedure name and the input parameters differ.
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetIBCUnRealised")
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @P_DateOfReceipt is always added, carrying NULL when p_dateofreceipt is Nothing, so the
        ' procedure receives an explicit NULL rather than applying any declared default for it.
        If p_dateofreceipt IsNot Nothing Then
            db.AddParameter(sqlCommand, "@P_DateOfReceipt", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dateofreceipt)
        Else
            db.AddParameter(sqlCommand, "@P_DateOfReceipt", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] is sent in before execution, so text left over from an earlier call
        ' reaches the procedure unless the caller clears it first.
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This AddParameter overload has no size argument, so the size is applied afterwards
        ' through a name lookup on the command's Parameters collection.
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            ' Choosing between the two ExecuteDataSet overloads is the only place the transaction
            ' affects execution; the same test decides cleanup in the Finally block.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            ' Example: a procedure ending with RETURN 1 after setting @error to a message yields
            ' return_value = 1 and [error] holding that message; RETURN 0 with @error left NULL
            ' yields 0 and leaves [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as above: a caller-supplied transaction keeps its connection
            ' open after this method returns.
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetInsuranceRegister"

    ''' <summary>
    ''' Default database and no transaction; a Nothing p_accountheadid is later sent as NULL.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInsuranceRegister(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetInsuranceRegister(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string without a transaction; an empty name still falls back to the
    ''' ConfigManager default.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInsuranceRegister(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetInsuranceRegister(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInsuranceRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction using the default connection string name.
        Return Pr_x_r_GetInsuranceRegister(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInsuranceRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetInsuranceRegister")
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An id of 0 is still a value and goes out as 0; only Nothing becomes NULL, so a caller
        ' wanting NULL here must pass Nothing, not 0.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(sqlCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            ' Both copy-backs run only after ExecuteDataSet returned normally, so a failed call
            ' never overwrites the caller's return_value or [error].
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call ran without a transaction and the
            ' connection is still open.
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetInterestDaybook"

    ''' <summary>
    ''' Forwards the date and transaction-type inputs unchanged, with Nothing for the transaction
    ''' and the connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInterestDaybook(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_trtype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetInterestDaybook(Nothing, return_value, p_date, p_trtype, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' No transaction, caller-chosen connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInterestDaybook(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_trtype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetInterestDaybook(Nothing, return_value, p_date, p_trtype, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInterestDaybook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_trtype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Caller's transaction, default connection string name.
        Return Pr_x_r_GetInterestDaybook(transaction, return_value, p_date, p_trtype, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInterestDaybook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_trtype As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetInterestDaybook")
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each input is bound independently, so any mix of Nothing and set values is allowed:
        ' p_date set with p_trtype Nothing sends a date and a NULL type.
        If p_date IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(sqlCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_trtype is bound as Int32; a value of 0 is sent as 0, not NULL.
        If p_trtype IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_TrType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trtype)
        Else
            db.AddParameter(sqlCommand, "@p_TrType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            ' Without a transaction this call gets a connection of its own; with one, it shares
            ' the caller's connection and isolation.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetInterestProvisionCertificate"

    Public Shared Function Pr_x_r_GetInterestProvisionCertificate(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetInterestProvisionCertificate(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' No transaction, caller-chosen connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInterestProvisionCertificate(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetInterestProvisionCertificate(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInterestProvisionCertificate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Caller's transaction, default connection string name.
        Return Pr_x_r_GetInterestProvisionCertificate(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInterestProvisionCertificate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetInterestProvisionCertificate")
        ' With no other inputs to bind, the return slot is followed directly by the in/out @error
        ' parameter.
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetInterestReceivableDetail"

    ''' <summary>
    ''' Forwards the four optional inputs unchanged, adding Nothing for the transaction and the
    ''' connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInterestReceivableDetail(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetInterestReceivableDetail(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_asondate, [error], debug, Nothing)
    End Function

    Public Shared Function Pr_x_r_GetInterestReceivableDetail(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetInterestReceivableDetail(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_asondate, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInterestReceivableDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetInterestReceivableDetail(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_asondate, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">A valid transaction</param>
    Public Shared Function Pr_x_r_GetInterestReceivableDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetInterestReceivableDetail")
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The four inputs are bound in turn, each with its own Nothing-to-NULL branch; for
        ' example, setting only p_asondate sends three NULLs and one date.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(sqlCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fromdate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(sqlCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(sqlCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_asondate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(sqlCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As elsewhere, the 4000 size is what lets @error come back at all, and it bounds its
        ' length.
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            ' Same execution split as the other methods: its own connection without a transaction,
            ' the caller's connection with one.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Pr_x_r_GetInterestReceivableStatement"

    ''' <summary>
    ''' Runs the interest receivable statement procedure for a from/to range. Any of these may
    ''' be Nothing and is then sent as SQL NULL.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInterestReceivableStatement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This procedure's inputs are bound as @p_fromDate, @p_toDate and @debug, spelled
        ' differently from the same inputs in the other methods, so code copied from another
        ' method must keep these spellings.
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetInterestReceivableStatement")
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_fromdate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(sqlCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate IsNot Nothing Then
            db.AddParameter(sqlCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(sqlCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000
        ' For a Nullable, IsNot Nothing is the same test as the HasValue check in the other
        ' methods, so an unset flag is still sent as NULL.
        If debug IsNot Nothing Then
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(sqlCommand)
            Else
                returnDataSet = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If

            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction passed in keeps its connection open; only a connection used without a
            ' transaction is closed here.
            If (transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards Nothing for both the transaction and the connection string name, so the statement
    ''' runs on its own connection against the ConfigManager default database.
    ''' </summary>
    Public Shared Function Pr_x_r_GetInterestReceivableStatement(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetInterestReceivableStatement(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

#End Region

End Class
