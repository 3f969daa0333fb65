' Runs named stored procedures and hands their result sets back as a DataSet, one public shared
' function family per procedure. The shorter overloads supply Nothing for the transaction, the
' connection string name, or both, and pass everything else to the fullest overload. The full
' overload picks a database and builds the command, turning each nullable argument without a value
' into DBNull. It then executes inside or outside the caller's transaction and writes the return
' code and the @error text back through the ByRef arguments. No state is kept between calls; the
' connection name and timeout are read from ConfigManager on every call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
#Region "Generated Code"

    Public Shared Function pr_b_ProfitLossPosting( _
      ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_financialyearid As Nullable(Of Integer), _
      ByVal p_fromdate As Nullable(Of Date), _
      ByVal p_todate As Nullable(Of Date), _
      ByVal p_trfaccountheadid As Nullable(Of Integer), _
      ByVal p_trfaccountid As Nullable(Of Integer), _
      ByVal p_passofficer As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Nothing and an empty string both select the configured default connection. For example,
        ' passing "" behaves exactly like passing Nothing; only a non-empty name picks another
        ' configured database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are added by name, and each name must match the procedure's declaration. The
        ' order of the AddParameter calls therefore does not carry meaning, but a misspelled name
        ' fails only when the command runs.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_ProfitLossPosting")
        ' With ReturnValue direction the value passed in is ignored when sending; the parameter
        ' exists only so the procedure's RETURN code can be read back once the command has run.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable argument follows the same pattern: a value is sent as is, and a missing
        ' value is sent as DBNull.Value so the procedure receives SQL NULL instead of an unset
        ' parameter.
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_financialyearid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommand, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Date arguments are typed DbType.DateTime, so the full Date value, including time of day,
        ' is what the procedure receives for the range bounds.
        If (p_fromdate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_todate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_trfaccountheadid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_TrfAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trfaccountheadid)
        Else
            db.AddParameter(dbCommand, "@p_TrfAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_trfaccountid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_TrfAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trfaccountid)
        Else
            db.AddParameter(dbCommand, "@p_TrfAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_passofficer.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(dbCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's current string goes in and the procedure may
        ' overwrite it. A Nothing string is passed as the parameter value unchanged, so how it is
        ' sent depends on the provider.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output string parameters need an explicit size for the provider to allocate room for the
        ' returned text. 4000 caps how many characters of error text can come back.
        dbCommand.Parameters("@error").Size = 4000
        ' debug follows the same null-to-DBNull rule as the other nullable inputs, so omitting it
        ' leaves the choice to the procedure's own handling of NULL.
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration on every call, so changing
            ' ConfigManager.CommandTimeOut affects all later executions without touching this
            ' code.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dbDataSet As DataSet
            ' Without a transaction the library manages its own connection. With one, the command
            ' runs on the transaction's connection, and commit or rollback stays with the caller.
            If (transaction Is Nothing) Then
                dbDataSet = db.ExecuteDataSet(dbCommand)
            Else
                dbDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are only available after execution completes. A DBNull return code
            ' leaves return_value unchanged rather than setting it to Nothing, so callers should
            ' reset it beforehand if they need to detect that case.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' The same rule holds for @error. If the procedure leaves it NULL, the caller's
            ' original string remains, so a stale message from an earlier call can survive if it
            ' is reused.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dbDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections this method did not receive through a transaction are closed.
            ' Closing the transaction's connection here would break the caller's later commands in
            ' the same transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Simplest overload for pr_b_RDIntrestCalculation: no transaction and the default connection.
    ''' Both omitted values are passed as Nothing to the full overload. The ByRef return_value and
    ''' error stay ByRef through the chain, so results reach the original caller.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestCalculation( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_dtmedate As Nullable(Of Date), _
      ByVal p_chrtoprinciple As String, _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passing Nothing for connectionStringName makes the full overload fall back to
        ' ConfigManager.ConnectionStringName, because String.IsNullOrEmpty(Nothing) is True.
        Dim dataSetData As DataSet = pr_b_RDIntrestCalculation( _
             Nothing, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_dtmedate, _
             p_chrtoprinciple, _
             p_accountid, _
             [error], _
             debug, _
             Nothing)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Overload for a named connection outside any transaction. The name is forwarded untouched, so
    ''' an empty string still selects the configured default.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestCalculation( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_dtmedate As Nullable(Of Date), _
      ByVal p_chrtoprinciple As String, _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestCalculation( _
             Nothing, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_dtmedate, _
             p_chrtoprinciple, _
             p_accountid, _
             [error], _
             debug, _
             connectionStringName)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Overload for running inside an existing transaction on the default connection. The
    ''' transaction should belong to that default database, since the command is created from the
    ''' database chosen by name, not from the transaction.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestCalculation( _
       ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_dtmedate As Nullable(Of Date), _
      ByVal p_chrtoprinciple As String, _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestCalculation( _
                   transaction, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_dtmedate, _
             p_chrtoprinciple, _
             p_accountid, _
             [error], _
             debug, _
             Nothing)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Full overload for pr_b_RDIntrestCalculation. It uses the same build, execute and copy-back
    ''' sequence as the profit and loss posting call. It differs in taking an account, an account
    ''' head, a single date and a one-character flag instead of a date range and transfer accounts.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestCalculation( _
        ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_dtmedate As Nullable(Of Date), _
      ByVal p_chrtoprinciple As String, _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' An empty or missing name falls back to the configured default connection, as in the
        ' other full overloads.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name is fixed here, so every overload in this family ends up calling the
        ' same procedure regardless of which entry point was used.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_RDIntrestCalculation")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_accountheadid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_dtmedate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_dtmEdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_dtmedate)
        Else
            db.AddParameter(dbCommand, "@p_dtmEdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A string has no HasValue, so Nothing is the marker for a missing value. An empty string
        ' is not Nothing and is sent as an empty value, not as NULL.
        If (Not p_chrtoprinciple Is Nothing) Then
            db.AddParameter(dbCommand, "@p_chrToPrinciple", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_chrtoprinciple)
        Else
            db.AddParameter(dbCommand, "@p_chrToPrinciple", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, _
                DBNull.Value)
        End If
        ' The flag is declared fixed-length ANSI with size 1, so only one character is sent. A
        ' longer string such as "YES" would be cut to its first character by the provider.
        dbCommand.Parameters("@p_chrToPrinciple").Size = 1
        If (p_accountid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Error text travels both ways; see the size setting below for how much can come back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dbDataSet As DataSet
            ' Choice between a library-managed connection and the caller's transaction connection;
            ' the Finally block depends on the same test.
            If (transaction Is Nothing) Then
                dbDataSet = db.ExecuteDataSet(dbCommand)
            Else
                dbDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Copy-back happens only when the procedure produced a non-null value, leaving the
            ' caller's prior values in place otherwise.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dbDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection owned by a caller's transaction is left open; only an open connection
            ' created for this call is closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Simplest overload for pr_b_RDIntrestCalculationV1, which sends an up-to date instead of a
    ''' date plus a one-character flag. Transaction and connection name are both forwarded as
    ''' Nothing.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestCalculationV1( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Forwarding keeps the argument order of the full overload, with the transaction first and
        ' the connection name last, so a swap here would silently bind the wrong values.
        Dim dataSetData As DataSet = pr_b_RDIntrestCalculationV1( _
             Nothing, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_uptodate, _
             p_accountid, _
             [error], _
             debug, _
             Nothing)
        Return dataSetData

    End Function
    Public Shared Function pr_b_RDIntrestCalculationV1( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestCalculationV1( _
             Nothing, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_uptodate, _
             p_accountid, _
             [error], _
             debug, _
             connectionStringName)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Transaction-bound overload on the default connection. The caller keeps ownership of the
    ''' transaction and its connection after the call returns.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestCalculationV1( _
       ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestCalculationV1( _
                   transaction, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_uptodate, _
             p_accountid, _
             [error], _
             debug, _
             Nothing)
        Return dataSetData

    End Function
    Public Shared Function pr_b_RDIntrestCalculationV1( _
        ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_accountid As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This command targets the V1 procedure; its parameters differ from the non-V1 call, which
        ' sends @p_dtmEdate and @p_chrToPrinciple instead of @p_uptoDate.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_RDIntrestCalculationV1")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_accountheadid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A missing up-to date is sent as NULL, leaving any default date to the procedure.
        If (p_uptodate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_uptodate)
        Else
            db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_accountid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same 4000-character InputOutput error channel as the other procedures, set up before
        ' execution so the provider can hold the returned text.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dbDataSet As DataSet
            If (transaction Is Nothing) Then
                dbDataSet = db.ExecuteDataSet(dbCommand)
            Else
                dbDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Both output reads come after ExecuteDataSet; reading them earlier would only return
            ' the values that were sent in.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dbDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup is skipped for transaction calls so a caller can keep running commands on
            ' the same connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Simplest overload for pr_b_RDIntrestPosting. It posts up to a date for an account head and
    ''' records the passing officer's id, without a transaction and on the default connection.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestPosting( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_passofficer As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestPosting( _
             Nothing, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_uptodate, _
             p_passofficer, _
             [error], _
             debug, _
             Nothing)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Named-connection overload without a transaction; forwards Nothing as the transaction so the
    ''' library manages the connection.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestPosting( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_passofficer As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestPosting( _
             Nothing, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_uptodate, _
             p_passofficer, _
             [error], _
             debug, _
             connectionStringName)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Transaction overload on the default connection. Because the Finally block skips closing in
    ''' this case, the posting stays within the caller's unit of work.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestPosting( _
       ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_passofficer As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim dataSetData As DataSet = pr_b_RDIntrestPosting( _
                   transaction, _
             return_value, _
             p_orgelementid, _
             p_accountheadid, _
             p_uptodate, _
             p_passofficer, _
             [error], _
             debug, _
             Nothing)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Full overload for pr_b_RDIntrestPosting; it resolves the database, binds the inputs,
    ''' executes, and writes back the return code and error text.
    ''' </summary>
    Public Shared Function pr_b_RDIntrestPosting( _
        ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_orgelementid As Nullable(Of Integer), _
      ByVal p_accountheadid As Nullable(Of Integer), _
      ByVal p_uptodate As Nullable(Of Date), _
      ByVal p_passofficer As Nullable(Of Integer), _
      ByRef [error] As String, _
      ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameter names below must match the procedure exactly, including the mixed casing used
        ' for the posting officer and up-to date.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_RDIntrestPosting")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_orgelementid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_accountheadid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The up-to date is sent with DateTime typing, so any time component on the Date value is
        ' passed along as well.
        If (p_uptodate.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, _
                p_uptodate)
        Else
            db.AddParameter(dbCommand, "@p_uptoDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_passofficer.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(dbCommand, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's current error string is sent in and may be replaced. The Size set on the
        ' next line limits the returned text to 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dbDataSet As DataSet
            ' Same transaction branch as the other full overloads, and it matches the condition
            ' the Finally block uses for closing.
            If (transaction Is Nothing) Then
                dbDataSet = db.ExecuteDataSet(dbCommand)
            Else
                dbDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A procedure that returns NULL for either output leaves the caller's variable as it
            ' was before the call.
            If (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dbDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call created it and it is still open;
            ' transaction connections stay with the caller.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Simplest overload for pr_b_RDMatCal. It takes an instalment amount, a rate and a period,
    ''' with no error or debug channel. Transaction and connection name are both forwarded as
    ''' Nothing.
    ''' </summary>
    Public Shared Function pr_b_RDMatCal( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_installmentamount As Nullable(Of Decimal), _
      ByVal p_interestrate As Nullable(Of Decimal), _
      ByVal p_period As Nullable(Of Integer)) As DataSet

        Dim dataSetData As DataSet = pr_b_RDMatCal( _
             Nothing, _
             return_value, _
             p_installmentamount, _
             p_interestrate, _
             p_period, _
             Nothing)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Named-connection overload: forwards Nothing as the transaction and keeps the caller's
    ''' connection name, empty or not.
    ''' </summary>
    Public Shared Function pr_b_RDMatCal( _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_installmentamount As Nullable(Of Decimal), _
      ByVal p_interestrate As Nullable(Of Decimal), _
      ByVal p_period As Nullable(Of Integer), _
      ByVal connectionStringName As String) As DataSet

        Dim dataSetData As DataSet = pr_b_RDMatCal( _
             Nothing, _
             return_value, _
             p_installmentamount, _
             p_interestrate, _
             p_period, _
             connectionStringName)
        Return dataSetData

    End Function
    ''' <summary>
    ''' Transaction overload on the default connection. It forwards the transaction and Nothing for
    ''' the connection name to the overload that takes both.
    ''' </summary>
    Public Shared Function pr_b_RDMatCal( _
       ByVal transaction As DbTransaction, _
      ByRef return_value As Nullable(Of Integer), _
      ByVal p_installmentamount As Nullable(Of Decimal), _
      ByVal p_interestrate As Nullable(Of Decimal), _
      ByVal p_period As Nullable(Of Integer)) As DataSet

        ' The decimal and integer arguments are forwarded unchanged as nullable values, so a
        ' missing amount, rate or period stays unset all the way to the overload that builds the
        ' command.
        Dim dataSetData As DataSet = pr_b_RDMatCal( _
                   transaction, _
             return_value, _
             p_installmentamount, _
             p_interestrate, _
             p_period, _
             Nothing)
        Return dataSetData

    End Function
#End Region
End Class
