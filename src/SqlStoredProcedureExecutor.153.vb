' Wraps several stored procedures as shared functions. Each one builds a stored-procedure command,
' binds its nullable inputs and in-out string parameters, runs it into a DataSet, and copies the
' output values back into the caller's ByRef arguments. For each procedure, the shorter overloads
' forward to a full overload and pass Nothing for the transaction, the connection string name, or
' both. A full overload picks its Database from the given connection string name or from
' ConfigManager's default, and applies ConfigManager.CommandTimeOut. It runs either on its own or
' inside the caller's transaction, and it closes the command's connection only when no transaction
' was passed. The class has no fields, so the only state the calls share is what ConfigManager
' reads.
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "LoanCaseDetails - Generated Code"


    ''' <summary>
    ''' Full form for pr_p_GetSQSchemeDetails. The caller gets the procedure's result sets as a
    ''' DataSet, and the return code, query text and error text through the ByRef arguments. Each
    ''' ByRef argument is overwritten only when the procedure leaves a non-null value in it. A
    ''' non-null transaction ties execution to that transaction, and the caller keeps ownership of
    ''' its connection. The error text also goes out as an input, so whatever the caller holds in it
    ''' is what the procedure first sees.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemeDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal tabkey As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' Nothing and "" both fall back to ConfigManager.ConnectionStringName. For example,
        ' connectionStringName = "" uses the configured default, and any other value must name an
        ' entry the factory can resolve, or CreateDatabase fails before any command exists.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text must match the procedure name exactly, because the command is sent as a
        ' stored-procedure call with no SQL of its own.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSQSchemeDetails")

        ' A ReturnValue parameter only receives the procedure's integer RETURN value. The
        ' return_value passed in is not sent, and it is replaced only after execution if the
        ' result is not DBNull.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value is sent as DBNull rather than omitted, so the parameter is
        ' always present. For example, tabkey = Nothing sends NULL, and tabkey = 7 sends 7.
        If tabkey.HasValue Then
            db.AddParameter(dbCommand, "@TabKey", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, tabkey)
        Else
            db.AddParameter(dbCommand, "@TabKey", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Sent InputOutput, so the caller's current string is the procedure's starting value.
        ' Passing Nothing sends no value.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Output strings need a declared size to receive a value. Anything the procedure writes
        ' beyond 4000 characters comes back cut to 4000.
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        ' A missing debug flag is sent as NULL, so how it is handled depends on the procedure's
        ' own treatment of a null input.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            ' The timeout is set inside the Try, so either execution branch below uses the
            ' configured value, and a bad configuration value is thrown through the same Catch.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet

            ' With no transaction the Database object opens and uses its own connection. With one,
            ' the command runs on the transaction's connection and joins its commit or rollback.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output parameters are read only after ExecuteDataSet returns. Each DBNull check
            ' leaves the caller's value as it was: if @error comes back NULL, an [error] passed in
            ' as "x" stays "x".
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return returnDataSet
        Catch ex As Exception

            ' Any failure in execution or reading outputs leaves the ByRef arguments untouched and
            ' reaches the caller as an exception, after the Finally block has run.
            Throw ex

        Finally
            ' The connection is closed only for standalone calls. When a transaction is supplied
            ' the connection belongs to it and must stay open until the caller commits or rolls
            ' back.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then

                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form for pr_p_GetSQSchemePurpose. It passes Nothing for both the transaction and
    ''' the connection string name, so the call runs standalone against the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemePurpose(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQSchemePurpose(Nothing, return_value, schemeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs standalone against the named connection string. Nothing or "" still selects the
    ''' configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemePurpose(ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQSchemePurpose(Nothing, return_value, schemeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and selects the default connection string by passing
    ''' Nothing for the name.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemePurpose(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQSchemePurpose(transaction, return_value, schemeid, return_query, [error], debug, Nothing)
    End Function


    Public Shared Function pr_p_GetSQSchemePurpose(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal schemeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSQSchemePurpose")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' schemeid = Nothing sends NULL for @schemeId, and schemeid = 3 sends 3. Any filtering on
        ' that value happens in the procedure.
        If schemeid.HasValue Then
            db.AddParameter(dbCommand, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid)
        Else
            db.AddParameter(dbCommand, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Both text parameters travel in both directions with a 4000-character limit on what comes
        ' back.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            ' This procedure's flag parameter is written @Debug. Names here must match the ones
            ' the procedure declares.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet

            ' A supplied transaction decides which connection is used, so it should come from the
            ' same database the connection string points to.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Only values that came back non-null replace the caller's arguments. A NULL output
            ' keeps what was passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return returnDataSet
        Catch ex As Exception

            Throw ex

        Finally
            ' Cleanup mirrors the execution branch: standalone calls close the connection, and
            ' transactional calls leave it to the transaction owner.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then

                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form for pr_p_GetSQSchemes. It supplies Nothing for the transaction and the
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemes(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQSchemes(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the given connection string name with no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemes(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQSchemes(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Uses the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSQSchemes(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQSchemes(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)
    End Function


    Public Shared Function pr_p_GetSQSchemes(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSQSchemes")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' orgelementid = Nothing sends NULL, and a value such as 12 is sent as 12.
        If orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Both string outputs are bounded to 4000 characters.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet

            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value keeps its incoming value when the procedure's return is DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return returnDataSet
        Catch ex As Exception

            Throw ex

        Finally
            ' Closing happens in Finally, so a standalone connection is released even when
            ' execution throws.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then

                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form for pr_p_GetSQZones, which takes no key input. It forwards Nothing for the
    ''' transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSQZones(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQZones(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQZones(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQZones(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSQZones(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQZones(transaction, return_value, return_query, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full form for pr_p_GetSQZones. The only parameters are the return code, the two in-out
    ''' strings and the debug flag, so the result depends only on the procedure and its data.
    ''' </summary>
    Public Shared Function pr_p_GetSQZones(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSQZones")

        ' With no key parameter, the return value is followed directly by the two 4000-character
        ' in-out text parameters.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            ' The flag is named @Debug here, matching this procedure's declared parameter.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet

            ' Both branches return whatever result sets the procedure produces. With none, the
            ' DataSet comes back with no tables.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return returnDataSet
        Catch ex As Exception

            Throw ex

        Finally
            ' The connection is closed only when this call opened it, that is, without a
            ' transaction.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then

                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form for pr_p_GetSchemeBranches. Unlike the procedures above, there is no query
    ''' text output, only error text.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeBranches(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementtypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSchemeBranches(Nothing, return_value, p_orgelementtypeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, standalone execution.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeBranches(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementtypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSchemeBranches(Nothing, return_value, p_orgelementtypeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeBranches(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementtypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSchemeBranches(transaction, return_value, p_orgelementtypeid, [error], debug, Nothing)
    End Function


    Public Shared Function pr_p_GetSchemeBranches(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementtypeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSchemeBranches")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' p_orgelementtypeid = Nothing sends NULL, and a value such as 2 is sent as 2.
        If p_orgelementtypeid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementtypeid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The error text is the only in-out string here. Its incoming value is sent, and up to
        ' 4000 characters come back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet

            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return code and error text are each replaced only if the procedure left a
            ' non-null value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return returnDataSet
        Catch ex As Exception

            Throw ex

        Finally
            ' Standalone calls close the connection here. Transactional calls leave it open for
            ' the transaction owner.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then

                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form for pr_p_GetSchemeContributors, with the same parameter shape as
    ''' pr_p_GetSchemeBranches but keyed by a scheme id.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeContributors(ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSchemeContributors(Nothing, return_value, p_schemeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, standalone execution.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeContributors(ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSchemeContributors(Nothing, return_value, p_schemeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeContributors(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSchemeContributors(transaction, return_value, p_schemeid, [error], debug, Nothing)
    End Function


    Public Shared Function pr_p_GetSchemeContributors(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_schemeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSchemeContributors")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' p_schemeid = Nothing sends NULL for @p_SchemeId, and p_schemeid = 4 sends 4.
        If p_schemeid.HasValue Then
            db.AddParameter(dbCommand, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemeid)
        Else
            db.AddParameter(dbCommand, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            ' The flag is named @Debug for this procedure.
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnDataSet As DataSet

            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If the procedure leaves @error NULL, the caller's [error] keeps the string it passed
            ' in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return returnDataSet
        Catch ex As Exception

            Throw ex

        Finally
            ' The same ownership rule applies: the connection is closed only for a call made
            ' without a transaction.
            If (transaction Is Nothing) Then
                If ((Not (dbCommand.Connection) Is Nothing) _
                            AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then

                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest form for pr_p_GetSchemeId. It forwards loancaseid and passes Nothing for both the
    ''' transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeId(ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSchemeId(Nothing, return_value, loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards with the given connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeId(ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSchemeId(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and Nothing for the connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSchemeId(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal loancaseid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSchemeId(transaction, return_value, loancaseid, [error], debug, Nothing)
    End Function

#End Region

End Class
