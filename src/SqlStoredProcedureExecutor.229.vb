Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    
    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdAfWithPreTran
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountid">NA</param>
    '''<param name="p_accountheadid">NA</param>
    '''<param name="p_trandescid">NA</param>
    '''<param name="p_transactionid">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFdAfWithPreTran(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_trandescid As Nullable(Of Int32), ByVal p_transactionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' An empty or Nothing name falls back to the default connection string name held by
        ' ConfigManager. Any other name must match a connection string entry in the .config file.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names below must match the procedure's declared names, and their spelling
        ' differs between procedures (@error here, @Error elsewhere). Each later lookup by name
        ' must use exactly the same string as its AddParameter call.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetFdAfWithPreTran")
        ' With the ReturnValue direction, the value passed in return_value is not sent to the
        ' procedure. The parameter only receives the integer the procedure returns, and it is
        ' copied back only when that integer is not DBNull.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing input is sent as DBNull so that the procedure receives SQL NULL instead of
        ' treating the parameter as not supplied.
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_trandescid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_tranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trandescid)
        Else
            db.AddParameter(dbCommand, "@p_tranDescId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactionid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionid)
        Else
            db.AddParameter(dbCommand, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the inputs above, a Nothing message is passed as is rather than turned into
        ' DBNull. The procedure may replace it on the way out.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size, or the message read back can be cut short or
        ' rejected. 4000 is the longest message that can come back. The size is set after
        ' AddParameter because this overload takes no size argument.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Every call takes its timeout from ConfigManager, and the timeout is set before
            ' either execution path runs.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the library opens and closes its own connection for this
            ' call. With a transaction, the command runs on that transaction's connection,
            ' whatever database connectionStringName selected.
            If transaction Is Nothing Then
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand)
                ' Return and output values are read only after ExecuteDataSet has consumed every
                ' result set, since the provider fills them in once the reader is finished. A
                ' DBNull result leaves the caller's ByRef argument as it was passed in.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetToReturn
            Else
                ' This branch repeats the read-back above; both branches must be kept in step when
                ' parameters change.
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetToReturn
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction is supplied, its connection belongs to the caller and must stay
            ' open for later commands and for the commit or rollback. The connection is therefore
            ' closed here only for calls made without a transaction.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdInterestActivity
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountheadid">NA</param>
    '''<param name="p_depositschemeid">NA</param>
    '''<param name="p_fromdate">NA</param>
    '''<param name="p_todate">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    Public Shared Function pr_x_GetFdInterestActivity(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_depositschemeid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs outside any transaction against the default connection string.
        dataSet = pr_x_GetFdInterestActivity(Nothing, return_value, p_accountheadid, p_depositschemeid, p_fromdate, p_todate, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdInterestActivity
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountheadid">NA</param>
    '''<param name="p_depositschemeid">NA</param>
    '''<param name="p_fromdate">NA</param>
    '''<param name="p_todate">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFdInterestActivity(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_depositschemeid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet
        ' This overload runs outside any transaction; an empty or Nothing name falls back to the
        ' default connection string.
        dataSet = pr_x_GetFdInterestActivity(Nothing, return_value, p_accountheadid, p_depositschemeid, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdInterestActivity
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountheadid">NA</param>
    '''<param name="p_depositschemeid">NA</param>
    '''<param name="p_fromdate">NA</param>
    '''<param name="p_todate">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    Public Shared Function pr_x_GetFdInterestActivity(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_depositschemeid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs inside the caller's transaction, and the default connection string
        ' name is used only to create the Database object.
        dataSet = pr_x_GetFdInterestActivity(transaction, return_value, p_accountheadid, p_depositschemeid, p_fromdate, p_todate, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdInterestActivity
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountheadid">NA</param>
    '''<param name="p_depositschemeid">NA</param>
    '''<param name="p_fromdate">NA</param>
    '''<param name="p_todate">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFdInterestActivity(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_depositschemeid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetFdInterestActivity")
        ' The return value is receive-only, as in the other procedures, and is copied back only
        ' when not DBNull.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing inputs, including both dates, go to the procedure as SQL NULL.
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_depositschemeid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
        Else
            db.AddParameter(dbCommand, "@p_depositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fromdate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Nothing is passed as is here, and the procedure may overwrite the message on the way
        ' out. The parameter name @Error is capitalised differently from pr_x_GetFdAfWithPreTran.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The explicit size lets a message of up to 4000 characters come back.
        dbCommand.Parameters("@Error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand)
                ' Output values are read only after the result sets have been consumed. DBNull
                ' leaves the caller's argument unchanged.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
                End If
                Return dataSetToReturn
            Else
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
                End If
                Return dataSetToReturn
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owns it; a caller's transaction keeps
            ' its connection open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdPreMature
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountid">NA</param>
    '''<param name="p_out_months">NA</param>
    '''<param name="p_out_days">NA</param>
    '''<param name="p_out_periodunit">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    Public Shared Function pr_x_GetFdPreMature(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef p_out_months As Nullable(Of Int32), ByRef p_out_days As Nullable(Of Int32), ByRef p_out_periodunit As Nullable(Of Int32), ByVal [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction on the default connection string. Because error
        ' is ByVal here, the caller sees no message from the procedure.
        dataSet = pr_x_GetFdPreMature(Nothing, return_value, p_accountid, p_out_months, p_out_days, p_out_periodunit, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdPreMature
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountid">NA</param>
    '''<param name="p_out_months">NA</param>
    '''<param name="p_out_days">NA</param>
    '''<param name="p_out_periodunit">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFdPreMature(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef p_out_months As Nullable(Of Int32), ByRef p_out_days As Nullable(Of Int32), ByRef p_out_periodunit As Nullable(Of Int32), ByVal [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction; an empty or Nothing name falls back to the
        ' default connection string.
        dataSet = pr_x_GetFdPreMature(Nothing, return_value, p_accountid, p_out_months, p_out_days, p_out_periodunit, [error], debug, connectionStringName)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdPreMature
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountid">NA</param>
    '''<param name="p_out_months">NA</param>
    '''<param name="p_out_days">NA</param>
    '''<param name="p_out_periodunit">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    Public Shared Function pr_x_GetFdPreMature(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef p_out_months As Nullable(Of Int32), ByRef p_out_days As Nullable(Of Int32), ByRef p_out_periodunit As Nullable(Of Int32), ByVal [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs inside the caller's transaction using the default connection string
        ' name.
        dataSet = pr_x_GetFdPreMature(transaction, return_value, p_accountid, p_out_months, p_out_days, p_out_periodunit, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFdPreMature
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="p_accountid">NA</param>
    '''<param name="p_out_months">NA</param>
    '''<param name="p_out_days">NA</param>
    '''<param name="p_out_periodunit">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFdPreMature(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef p_out_months As Nullable(Of Int32), ByRef p_out_days As Nullable(Of Int32), ByRef p_out_periodunit As Nullable(Of Int32), ByVal [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameter names for this procedure are lower case (@p_accountid, @error, @debug).
        ' The read-back lookups use the same spellings as the AddParameter calls.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetFdPreMature")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' These three are InputOutput, so the caller's current values are also sent in, and
        ' Nothing is passed as is rather than as DBNull. Each one is copied back below only when
        ' the procedure leaves it non-null. Otherwise the caller keeps what it passed.
        db.AddParameter(dbCommand, "@p_out_Months", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_months)
        db.AddParameter(dbCommand, "@p_out_Days", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_days)
        db.AddParameter(dbCommand, "@p_out_PeriodUnit", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_periodunit)
        ' In this procedure, error is ByVal and goes in as input only, so nothing the procedure
        ' writes to it reaches the caller. No error value is read back after execution.
        If [error] IsNot Nothing Then
            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, [error])
        Else
            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set before execution on both paths.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                ' Months, days and period unit are read back independently, so a caller can
                ' receive some of them updated and others left at their passed-in values.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_Months")) Then
                    p_out_months = CType(db.GetParameterValue(dbCommand, "@p_out_Months"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_Days")) Then
                    p_out_days = CType(db.GetParameterValue(dbCommand, "@p_out_Days"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_PeriodUnit")) Then
                    p_out_periodunit = CType(db.GetParameterValue(dbCommand, "@p_out_PeriodUnit"), Nullable(Of Int32))
                End If
                Return dataSetToReturn
            Else
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_Months")) Then
                    p_out_months = CType(db.GetParameterValue(dbCommand, "@p_out_Months"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_Days")) Then
                    p_out_days = CType(db.GetParameterValue(dbCommand, "@p_out_Days"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_PeriodUnit")) Then
                    p_out_periodunit = CType(db.GetParameterValue(dbCommand, "@p_out_PeriodUnit"), Nullable(Of Int32))
                End If
                Return dataSetToReturn
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' A supplied transaction keeps its connection open for the caller.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYear
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    Public Shared Function pr_x_GetFinancialYear(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction against the default connection string. The only
        ' input is the debug flag.
        dataSet = pr_x_GetFinancialYear(Nothing, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYear
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFinancialYear(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction; an empty or Nothing name falls back to the
        ' default connection string.
        dataSet = pr_x_GetFinancialYear(Nothing, return_value, [error], debug, connectionStringName)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYear
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    Public Shared Function pr_x_GetFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs inside the caller's transaction with the default connection string
        ' name.
        dataSet = pr_x_GetFinancialYear(transaction, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYear
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFinancialYear(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetFinancialYear")
        ' This procedure takes no key inputs. Only the return value, the error message and the
        ' debug flag are passed.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size allows a message of up to 4000 characters to be read back.
        dbCommand.Parameters("@Error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand)
                ' Values are copied back only when not DBNull, so a message passed in survives if
                ' the procedure returns NULL.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
                End If
                Return dataSetToReturn
            Else
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
                End If
                Return dataSetToReturn
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it outside a transaction.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYearInDepreciation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    Public Shared Function pr_x_GetFinancialYearInDepreciation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction against the default connection string.
        dataSet = pr_x_GetFinancialYearInDepreciation(Nothing, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYearInDepreciation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFinancialYearInDepreciation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction; an empty or Nothing name falls back to the
        ' default connection string.
        dataSet = pr_x_GetFinancialYearInDepreciation(Nothing, return_value, [error], debug, connectionStringName)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYearInDepreciation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    Public Shared Function pr_x_GetFinancialYearInDepreciation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs inside the caller's transaction with the default connection string
        ' name.
        dataSet = pr_x_GetFinancialYearInDepreciation(transaction, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetFinancialYearInDepreciation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetFinancialYearInDepreciation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetFinancialYearInDepreciation")
        ' The return value is receive-only and is copied back after execution only when not
        ' DBNull.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size allows a message of up to 4000 characters to be read back.
        dbCommand.Parameters("@Error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand)
                ' Results are read only after the data set has been filled. DBNull leaves the
                ' caller's values as passed.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
                End If
                Return dataSetToReturn
            Else
                Dim dataSetToReturn As DataSet = db.ExecuteDataSet(dbCommand, transaction)
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@Error"), String)
                End If
                Return dataSetToReturn
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' A supplied transaction keeps its connection open for the caller.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetHeadMappingToReconciliation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    Public Shared Function pr_x_GetHeadMappingToReconciliation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction against the default connection string.
        dataSet = pr_x_GetHeadMappingToReconciliation(Nothing, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetHeadMappingToReconciliation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="connectionStringName">Specify a connection string name (corresponding to a connection 
    ''' string within the project .config file) which identifies the database to connect to. If 
    ''' not specified, the command will be executed against the default database.</param>
    Public Shared Function pr_x_GetHeadMappingToReconciliation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim dataSet As DataSet
        ' This overload runs without a transaction; an empty or Nothing name falls back to the
        ' default connection string.
        dataSet = pr_x_GetHeadMappingToReconciliation(Nothing, return_value, [error], debug, connectionStringName)
        Return dataSet
    End Function

    '''<summary>
    '''Auto generated method which calls the stored procedure MelleLio.dbo.pr_x_GetHeadMappingToReconciliation
    '''</summary>
    '''<param name="return_value">NA</param>
    '''<param name="error">NA</param>
    '''<param name="debug">NA</param>
    '''<param name="transaction">Database transaction within which this executor operates on.</param>
    Public Shared Function pr_x_GetHeadMappingToReconciliation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim dataSet As DataSet
        ' This overload runs inside the caller's transaction with the default connection string
        ' name.
        dataSet = pr_x_GetHeadMappingToReconciliation(transaction, return_value, [error], debug, Nothing)
        Return dataSet
    End Function

End Class
