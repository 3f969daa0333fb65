' Wraps a set of stored procedures as shared functions, each returning the procedure's result sets
' as a DataSet. Each full overload picks a Database from a named or default connection string and
' builds a stored-procedure command. It binds each nullable input as DBNull when it is Nothing and
' registers the return value and the string input/output parameters. It then runs the command
' either on its own or inside a caller's transaction, and copies the non-null output values back
' into the ByRef arguments. The shorter overloads only supply Nothing for the transaction and/or
' the connection string name, then forward to a longer overload. No state is shared between calls,
' and a connection is closed here only when no transaction was given.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_c_GetAmortizationChart"
    ''' <summary>
    ''' Full overload: connectionStringName chooses the Database, and transaction chooses whether
    ''' the procedure runs on its own or inside work the caller has already opened. The return_value
    ''' and error arguments are ByRef, so the caller's variables receive the procedure's outputs.
    ''' </summary>
    Public Shared Function pr_c_GetAmortizationChart(transaction As DbTransaction, ByRef return_value As System.Int32?, p_accountid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet


        Dim db As Database

        ' An empty string counts the same as Nothing here, so both fall back to
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command carries only the procedure name; each parameter added below is identified by
        ' its name string, which is reused later for Size and GetParameterValue.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GetAmortizationChart")

        'Parameters
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' A Nothing account id is sent as DBNull.Value, which is SQL NULL. For example,
        ' p_accountid = 42 sends 42, while an empty Int32? sends NULL and leaves its meaning to
        ' the procedure.
        If Not (p_accountid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' InputOutput means the caller's current error text is sent in, and whatever the procedure
        ' leaves in the parameter is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The fixed length of 4000 gives the provider room for the text coming back, and bounds
        ' how much of it can be returned.
        dbCommand.Parameters("@error").Size = 4000

        ' The debug flag follows the same rule: Nothing becomes NULL, and True or False is sent as
        ' is.
        If Not (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            ' The timeout comes from configuration in seconds and applies to this one command.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _DataSet As DataSet
            ' Without a transaction, ExecuteDataSet uses a connection of its own; with one, the
            ' command runs on that transaction's connection so it shares the caller's commit or
            ' rollback.
            If transaction Is Nothing Then
                _DataSet = db.ExecuteDataSet(dbCommand)
            Else
                _DataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Outputs are read only after execution, when the provider has filled them. A DBNull
            ' leaves the ByRef argument as the caller passed it, so error = "x" stays "x" if the
            ' procedure returns NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")

            ' The DataSet holds one DataTable per result set the procedure produced.
            Return _DataSet
        Catch ex As Exception
            ' A failure during execution skips the output reads above, so the ByRef arguments keep
            ' their incoming values. The Finally block still runs before the exception reaches the
            ' caller.
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was passed; a supplied
            ' transaction's connection belongs to the caller and must stay open for its later
            ' commands and the commit.
            If transaction Is Nothing Then
                ' This guards against a command with no connection attached, or one that
                ' ExecuteDataSet has already closed.
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "pr_c_GetFdLienInfoDetails"
    ''' <summary>
    ''' Shortest form: no transaction and the default connection string, both passed on as Nothing.
    ''' </summary>
    Public Shared Function pr_c_GetFdLienInfoDetails(ByRef return_value As System.Int32?, p_accountid As System.Int32?, p_selectiontype As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetFdLienInfoDetails(Nothing, return_value, p_accountid, p_selectiontype, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Uses a named connection string without a transaction; an empty name still falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_c_GetFdLienInfoDetails(ByRef return_value As System.Int32?, p_accountid As System.Int32?, p_selectiontype As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet
        Return pr_c_GetFdLienInfoDetails(Nothing, return_value, p_accountid, p_selectiontype, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Runs inside the caller's transaction against the default connection string.
    ''' </summary>
    Public Shared Function pr_c_GetFdLienInfoDetails(transaction As DbTransaction, ByRef return_value As System.Int32?, p_accountid As System.Int32?, p_selectiontype As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetFdLienInfoDetails(transaction, return_value, p_accountid, p_selectiontype, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Follows the same flow as the amortization chart call, with a second nullable input for the
    ''' selection type.
    ''' </summary>
    Public Shared Function pr_c_GetFdLienInfoDetails(transaction As DbTransaction, ByRef return_value As System.Int32?, p_accountid As System.Int32?, p_selectiontype As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet


        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GetFdLienInfoDetails")

        'Parameters
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' Each nullable input is mapped on its own; account 7 with a Nothing selection type sends
        ' 7 and NULL.
        If Not (p_accountid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' A selection type of Nothing sends NULL rather than zero, so the procedure can tell the
        ' two apart.
        If Not (p_selectiontype Is Nothing) Then
            db.AddParameter(dbCommand, "@p_selectionType", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_selectiontype)
        Else
            db.AddParameter(dbCommand, "@p_selectionType", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The error parameter is registered as "@error", and the Size and GetParameterValue
        ' lookups below use that same spelling.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If Not (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _DataSet As DataSet
            ' The execution path is chosen only by whether a transaction was given;
            ' connectionStringName plays no part in this choice.
            If transaction Is Nothing Then
                _DataSet = db.ExecuteDataSet(dbCommand)
            Else
                _DataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return value and error text are copied back only when non-null, after the
            ' DataSet has been filled.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")

            Return _DataSet
        Catch ex As Exception
            ' An exception propagates unchanged in type, and the ByRef outputs stay as the caller
            ' passed them.
            Throw ex
        Finally
            ' Cleanup is skipped when a transaction is present, leaving that connection's lifetime
            ' to the caller.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "pr_c_GetGuarantorList"
    ''' <summary>
    ''' No transaction and the default connection string; p_moduleid is the only input besides the
    ''' debug flag.
    ''' </summary>
    Public Shared Function pr_c_GetGuarantorList(ByRef return_value As System.Int32?, p_moduleid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetGuarantorList(Nothing, return_value, p_moduleid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Named connection string without a transaction.
    ''' </summary>
    Public Shared Function pr_c_GetGuarantorList(ByRef return_value As System.Int32?, p_moduleid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet
        Return pr_c_GetGuarantorList(Nothing, return_value, p_moduleid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Inside the caller's transaction, with the default connection string.
    ''' </summary>
    Public Shared Function pr_c_GetGuarantorList(transaction As DbTransaction, ByRef return_value As System.Int32?, p_moduleid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetGuarantorList(transaction, return_value, p_moduleid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full overload with one nullable module id; the flow matches the other full overloads in this
    ''' class.
    ''' </summary>
    Public Shared Function pr_c_GetGuarantorList(transaction As DbTransaction, ByRef return_value As System.Int32?, p_moduleid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet


        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GetGuarantorList")

        'Parameters
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' A Nothing module id becomes NULL, and any value, including 0, is sent as given.
        If Not (p_moduleid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The input/output error text is limited to the length set on the next line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        ' This procedure's debug parameter is named "@Debug" in both branches, so the name stays
        ' consistent whichever branch runs.
        If Not (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _DataSet As DataSet
            If transaction Is Nothing Then
                _DataSet = db.ExecuteDataSet(dbCommand)
            Else
                _DataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Each output is read separately, so a NULL return value does not stop a non-null
            ' error text from coming back.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")

            Return _DataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' With no transaction, the connection is closed if still open, whether execution
            ' succeeded or threw.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "pr_c_GetLoanSchemeSlabs"
    ''' <summary>
    ''' No transaction and the default connection string; p_loanschemeid selects the scheme passed
    ''' to the procedure.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSchemeSlabs(ByRef return_value As System.Int32?, p_loanschemeid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetLoanSchemeSlabs(Nothing, return_value, p_loanschemeid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Named connection string without a transaction.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSchemeSlabs(ByRef return_value As System.Int32?, p_loanschemeid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet
        Return pr_c_GetLoanSchemeSlabs(Nothing, return_value, p_loanschemeid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Inside the caller's transaction, with the default connection string.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSchemeSlabs(transaction As DbTransaction, ByRef return_value As System.Int32?, p_loanschemeid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetLoanSchemeSlabs(transaction, return_value, p_loanschemeid, [error], debug, Nothing)
    End Function


    Public Shared Function pr_c_GetLoanSchemeSlabs(transaction As DbTransaction, ByRef return_value As System.Int32?, p_loanschemeid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet


        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GetLoanSchemeSlabs")

        'Parameters
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' A Nothing scheme id becomes NULL, and any value is passed through unchanged.
        If Not (p_loanschemeid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_loanSchemeId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_loanschemeid)
        Else
            db.AddParameter(dbCommand, "@p_loanSchemeId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The name "@Error" is reused for the Size call and for the read after execution, so all
        ' three must change together if it is renamed.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@Error").Size = 4000

        If Not (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            ' The timeout is set just before execution, so every call picks up the current
            ' configured value.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _DataSet As DataSet
            If transaction Is Nothing Then
                _DataSet = db.ExecuteDataSet(dbCommand)
            Else
                _DataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            ' The error text is read back under the same "@Error" name used when adding the
            ' parameter.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then [error] = db.GetParameterValue(dbCommand, "@Error")

            Return _DataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only calls without a transaction close the connection here.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "pr_c_GetLoanSuit"
    ''' <summary>
    ''' Besides the error text, this procedure returns a second string, return_query, through a
    ''' ByRef argument.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSuit(ByRef return_value As System.Int32?, orgelementid As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetLoanSuit(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Named connection string without a transaction; return_query is still passed ByRef down the
    ''' chain.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSuit(ByRef return_value As System.Int32?, orgelementid As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet
        Return pr_c_GetLoanSuit(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Inside the caller's transaction, with the default connection string.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSuit(transaction As DbTransaction, ByRef return_value As System.Int32?, orgelementid As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetLoanSuit(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full overload: one nullable organisation element id in, and two input/output strings plus
    ''' the return value out.
    ''' </summary>
    Public Shared Function pr_c_GetLoanSuit(transaction As DbTransaction, ByRef return_value As System.Int32?, orgelementid As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet


        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GetLoanSuit")

        'Parameters
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' A Nothing OrgElementId becomes NULL; otherwise the integer is sent as given.
        If Not (orgelementid Is Nothing) Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' return_query is InputOutput like the error text, so the caller's value goes in and the
        ' procedure's value comes back.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, return_query)
        ' Each string output has its own length of 4000, and text longer than that is not returned
        ' in full.
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If Not (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _DataSet As DataSet
            ' The choice of execution path is the same as in the other full overloads.
            If transaction Is Nothing Then
                _DataSet = db.ExecuteDataSet(dbCommand)
            Else
                _DataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            ' The returned query is copied back only when non-null; otherwise the caller's
            ' return_query keeps its incoming value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then return_query = db.GetParameterValue(dbCommand, "@Return_Query")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then [error] = db.GetParameterValue(dbCommand, "@error")

            ' The DataSet comes back after all three outputs have been copied.
            Return _DataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls that were not given a transaction.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "pr_c_GetNPAAccountSettings"
    ''' <summary>
    ''' No transaction and the default connection string; the only key is the NPA account setting
    ''' id.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccountSettings(ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetNPAAccountSettings(Nothing, return_value, p_npaaccountsettingid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Named connection string without a transaction.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccountSettings(ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet
        Return pr_c_GetNPAAccountSettings(Nothing, return_value, p_npaaccountsettingid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Inside the caller's transaction, with the default connection string.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccountSettings(transaction As DbTransaction, ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetNPAAccountSettings(transaction, return_value, p_npaaccountsettingid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Full overload for the NPA account settings procedure, following the same bind, execute and
    ''' read-back order as the others.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccountSettings(transaction As DbTransaction, ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet


        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_GetNPAAccountSettings")

        'Parameters
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' A Nothing setting id becomes NULL, and any other value is sent as given.
        If Not (p_npaaccountsettingid Is Nothing) Then
            db.AddParameter(dbCommand, "@p_npaAccountSettingId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_npaaccountsettingid)
        Else
            db.AddParameter(dbCommand, "@p_npaAccountSettingId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The "@Error" spelling set here must match the Size and GetParameterValue lookups that
        ' follow.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        dbCommand.Parameters("@Error").Size = 4000

        If Not (debug Is Nothing) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try

            ' The command timeout is set in seconds from configuration before execution.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _DataSet As DataSet
            If transaction Is Nothing Then
                _DataSet = db.ExecuteDataSet(dbCommand)
            Else
                _DataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return value is copied back only when the provider reports a non-null value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then [error] = db.GetParameterValue(dbCommand, "@Error")

            Return _DataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction leaves the connection open; otherwise it is closed
            ' here if still open.
            If transaction Is Nothing Then
                If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function


#End Region

#Region "pr_c_GetNPAAccounts"
    ''' <summary>
    ''' Forwards with Nothing for both the transaction and the connection string name, keeping
    ''' return_value and error ByRef so the outputs reach the caller.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccounts(ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetNPAAccounts(Nothing, return_value, p_npaaccountsettingid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Forwards with Nothing as the transaction and the given connection string name.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccounts(ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?, connectionStringName As String) As DataSet
        Return pr_c_GetNPAAccounts(Nothing, return_value, p_npaaccountsettingid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Forwards the caller's transaction with Nothing as the connection string name.
    ''' </summary>
    Public Shared Function pr_c_GetNPAAccounts(transaction As DbTransaction, ByRef return_value As System.Int32?, p_npaaccountsettingid As System.Int32?, ByRef [error] As System.String, debug As System.Boolean?) As DataSet
        Return pr_c_GetNPAAccounts(transaction, return_value, p_npaaccountsettingid, [error], debug, Nothing)
    End Function


#End Region


End Class
