' Runs a set of named stored procedures through the Enterprise Library data block and returns each
' result as a DataSet. Most procedures have shorter overloads that fill in Nothing for the
' transaction and/or the connection string name, and all of them forward to a fuller overload. The
' full overloads shown here pick a database and build a command with typed parameters. They
' execute it either standalone or inside the caller's transaction, copy output values back into
' the ByRef arguments, and close the command's connection only when no transaction was supplied.
' No state is shared between calls, because every call creates its own Database and DbCommand.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
    #Region " Methods "
    
    ''' <summary>
    ''' Only the full overload of this procedure is shown, so a caller must pass both the
    ''' transaction (Nothing for a standalone call) and the connection string name (Nothing for the
    ''' configured default). return_value is ByRef, so the procedure's return code reaches the
    ''' caller through that argument, while the rows come back as the returned DataSet.
    ''' </summary>
    Public Overloads Shared Function pr_sms_GetChequeStatus(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval p_chequenumber as Nullable(Of Integer), byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet
        
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database
        ' IsNullOrEmpty treats "" the same as Nothing, so passing either one falls back to
        ' ConfigManager.ConnectionStringName; any other string must name a connection string the
        ' factory can resolve, or CreateDatabase fails before any command is built.
        If String.IsNullOrEmpty(connectionStringName) then
		    database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		    database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        ' The command text is the bare procedure name, and every parameter added below must match
        ' a parameter that procedure declares, including its exact name.
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_sms_GetChequeStatus")

        ' For a ReturnValue parameter the value passed in is not sent to the server, so
        ' return_value's incoming value does not matter here; the parameter only reserves the slot
        ' that is read back after execution.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing string is sent as DBNull.Value, so the procedure receives SQL NULL instead of
        ' the provider rejecting or misreading a missing value; the same pattern is used for every
        ' optional input below.
        if p_mobilenumber isnot nothing then
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_mobilenumber)
        Else
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This AddParameter overload takes no size, so the length is set afterwards by looking the
        ' parameter up by name, which only works after it has been added; the mobile number is
        ' declared as a fixed-length ANSI value of 13 characters.
        dbCommand.Parameters("@p_mobileNumber").Size = 13
        if p_chequenumber isnot nothing then
            database.AddParameter(dbCommand, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_chequenumber)
        Else
            database.AddParameter(dbCommand, "@p_chequeNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' For a Nullable(Of Boolean), IsNot Nothing means HasValue, so False is still sent as a
        ' real value and only an unset debug flag becomes NULL.
        if debug isnot nothing then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        ' The timeout is taken from configuration on every call, so changing
        ' ConfigManager.CommandTimeOut affects the next execution without any change here.
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Without a transaction the data block runs the command on its own connection; with
            ' one, the command joins the caller's transaction and its connection.
            If transaction Is Nothing Then

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand)

                ' The return value is only copied when the server supplied one; if it comes back
                ' as DBNull, return_value keeps whatever the caller passed in.
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            Else

                ' The caller's transaction must be open and belong to the same database as the one
                ' created above, because the command runs on that transaction's connection.
                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand, transaction)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            End If
        Catch ex As Exception

            ' Any failure is passed on to the caller; the Finally block runs first, so the
            ' connection cleanup below still happens when the procedure or the connection fails.
            Throw ex
        Finally
            ' The connection is only closed for standalone calls; a supplied transaction keeps its
            ' connection open because the caller still owns it and may commit, roll back or run
            ' more commands on it.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    Public Overloads Shared Function pr_sms_GetRecentTransactions(byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_sms_GetRecentTransactions(Nothing, return_value, p_mobilenumber, debug, nothing )

    End Function

    ''' <summary>
    ''' Same standalone call, but against the named connection string; Nothing or "" still selects
    ''' the configured default.
    ''' </summary>
    Public Overloads Shared Function pr_sms_GetRecentTransactions(byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet

        Return pr_sms_GetRecentTransactions(Nothing, return_value, p_mobilenumber, debug, connectionStringName )

    End Function
    
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection; the transaction's connection
    ''' stays open after this returns.
    ''' </summary>
    Public Overloads Shared Function pr_sms_GetRecentTransactions(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_sms_GetRecentTransactions(transaction, return_value, p_mobilenumber, debug, nothing )

    End Function

    ''' <summary>
    ''' Builds and runs the command the same way as pr_sms_GetChequeStatus, but without a cheque
    ''' number parameter.
    ''' </summary>
    Public Overloads Shared Function pr_sms_GetRecentTransactions(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet
        
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database
        ' Nothing or "" selects the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) then
		    database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		    database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_sms_GetRecentTransactions")

        ' Only the value read back after execution is used; the incoming return_value is ignored.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        if p_mobilenumber isnot nothing then
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_mobilenumber)
        Else
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size can only be set after the parameter exists, because it is looked up by name.
        dbCommand.Parameters("@p_mobileNumber").Size = 13
        if debug isnot nothing then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand)

                ' A DBNull return value leaves the caller's return_value unchanged.
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            Else

                ' This runs within the caller's transaction, on that transaction's connection.
                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand, transaction)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            End If
        Catch ex As Exception

            Throw ex
        Finally
            ' Only standalone calls close the connection here.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Forwards a standalone call on the default connection. Account and mobile numbers are both
    ''' strings, so either one may be Nothing and is then sent as NULL.
    ''' </summary>
    Public Overloads Shared Function pr_sms_RegisteredAccount(byref return_value as Nullable(Of Integer), byval p_accountnumber as String, byval p_mobilenumber as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_sms_RegisteredAccount(Nothing, return_value, p_accountnumber, p_mobilenumber, debug, nothing )

    End Function

    Public Overloads Shared Function pr_sms_RegisteredAccount(byref return_value as Nullable(Of Integer), byval p_accountnumber as String, byval p_mobilenumber as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet

        Return pr_sms_RegisteredAccount(Nothing, return_value, p_accountnumber, p_mobilenumber, debug, connectionStringName )

    End Function
    
    Public Overloads Shared Function pr_sms_RegisteredAccount(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_accountnumber as String, byval p_mobilenumber as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_sms_RegisteredAccount(transaction, return_value, p_accountnumber, p_mobilenumber, debug, nothing )

    End Function

    ''' <summary>
    ''' Same flow as the other full overloads, with two fixed-length string inputs, the account
    ''' number and the mobile number, each sized after it is added.
    ''' </summary>
    Public Overloads Shared Function pr_sms_RegisteredAccount(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_accountnumber as String, byval p_mobilenumber as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet
        
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) then
		    database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		    database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_sms_RegisteredAccount")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing account number becomes DBNull.Value, i.e. SQL NULL.
        if p_accountnumber isnot nothing then
            database.AddParameter(dbCommand, "@p_accountNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            database.AddParameter(dbCommand, "@p_accountNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The account number is declared as a fixed-length ANSI value of 15 characters, unlike the
        ' 13 used for the mobile number.
        dbCommand.Parameters("@p_accountNumber").Size = 15
        if p_mobilenumber isnot nothing then
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_mobilenumber)
        Else
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Mobile numbers use the same 13-character length as in the other procedures in this file.
        dbCommand.Parameters("@p_mobileNumber").Size = 13
        if debug isnot nothing then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            Else

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand, transaction)

                ' The return value is only copied back when it is not DBNull.
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            End If
        Catch ex As Exception

            Throw ex
        Finally
            ' Cleanup is skipped when the caller supplied a transaction.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Standalone call on the default connection, taking only a mobile number and the debug flag.
    ''' </summary>
    Public Overloads Shared Function pr_sms_UnRegisteredAccount(byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_sms_UnRegisteredAccount(Nothing, return_value, p_mobilenumber, debug, nothing )

    End Function

    Public Overloads Shared Function pr_sms_UnRegisteredAccount(byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet

        Return pr_sms_UnRegisteredAccount(Nothing, return_value, p_mobilenumber, debug, connectionStringName )

    End Function
    
    Public Overloads Shared Function pr_sms_UnRegisteredAccount(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_sms_UnRegisteredAccount(transaction, return_value, p_mobilenumber, debug, nothing )

    End Function

    ''' <summary>
    ''' Uses the same steps as pr_sms_GetRecentTransactions, with the same parameters, against a
    ''' different procedure.
    ''' </summary>
    Public Overloads Shared Function pr_sms_UnRegisteredAccount(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_mobilenumber as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet
        
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) then
		    database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		    database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_sms_UnRegisteredAccount")

        ' Only the value read back after execution matters for this parameter.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        if p_mobilenumber isnot nothing then
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_mobilenumber)
        Else
            database.AddParameter(dbCommand, "@p_mobileNumber", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        dbCommand.Parameters("@p_mobileNumber").Size = 13
        if debug isnot nothing then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand)

                ' A DBNull return value leaves return_value as the caller passed it.
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            Else

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand, transaction)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If



                Return returnDataSet
            End If
        Catch ex As Exception

            Throw ex
        Finally
            ' Only standalone calls close the connection.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Besides return_value, [error] is also ByRef, so a message written by the procedure reaches
    ''' this caller through the forwarding chain. A Nothing p_date is sent to the procedure as NULL.
    ''' </summary>
    Public Overloads Shared Function pr_st_GetAgewiseBranchAdjustment(byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_st_GetAgewiseBranchAdjustment(Nothing, return_value, p_date, [error], debug, nothing )

    End Function

    Public Overloads Shared Function pr_st_GetAgewiseBranchAdjustment(byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet

        Return pr_st_GetAgewiseBranchAdjustment(Nothing, return_value, p_date, [error], debug, connectionStringName )

    End Function
    
    Public Overloads Shared Function pr_st_GetAgewiseBranchAdjustment(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_st_GetAgewiseBranchAdjustment(transaction, return_value, p_date, [error], debug, nothing )

    End Function

    ''' <summary>
    ''' Adds an InputOutput string parameter to the usual flow, so after execution two values are
    ''' read back, the return code and the error text, each only when it is not DBNull.
    ''' </summary>
    Public Overloads Shared Function pr_st_GetAgewiseBranchAdjustment(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet
        
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) then
		    database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		    database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_st_GetAgewiseBranchAdjustment")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable(Of DateTime) without a value is sent as DBNull.Value; otherwise the date is
        ' passed with DbType.DateTime.
        if p_date isnot nothing then
            database.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            database.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text is InputOutput rather than Output, so the caller's current [error] value
        ' is sent in as well as read back; unlike the other inputs, it gets no explicit DBNull
        ' substitution here.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output string needs a non-zero Size so the provider can hold the
        ' returned text; 4000 is the largest message this parameter can carry back.
        dbCommand.Parameters("@error").Size = 4000
        if debug isnot nothing then
            ' The st procedures name this parameter @Debug rather than @debug, and the name must
            ' match the procedure's own parameter.
            database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If
                ' If the procedure leaves @error as NULL, [error] keeps the caller's value, so a
                ' caller cannot tell "no error" from an unchanged input unless it clears [error]
                ' first.
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                    [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
                End If




                Return returnDataSet
            Else

                ' With a transaction, both output values are read the same way after the command
                ' runs.
                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand, transaction)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                    [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
                End If




                Return returnDataSet
            End If
        Catch ex As Exception

            Throw ex
        Finally
            ' The connection is left open when a transaction was supplied.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Standalone call on the default connection; [error] and return_value are both filled in
    ''' through ByRef by the full overload.
    ''' </summary>
    Public Overloads Shared Function pr_st_GetAgewisebankReconciliation(byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_st_GetAgewisebankReconciliation(Nothing, return_value, p_date, [error], debug, nothing )

    End Function

    Public Overloads Shared Function pr_st_GetAgewisebankReconciliation(byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet

        Return pr_st_GetAgewisebankReconciliation(Nothing, return_value, p_date, [error], debug, connectionStringName )

    End Function
    
    Public Overloads Shared Function pr_st_GetAgewisebankReconciliation(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean)) As DataSet

        Return pr_st_GetAgewisebankReconciliation(transaction, return_value, p_date, [error], debug, nothing )

    End Function

    Public Overloads Shared Function pr_st_GetAgewisebankReconciliation(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval p_date as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Boolean), byval connectionStringName As String) As DataSet
        
        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) then
		    database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
		    database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
        Dim dbCommand As DbCommand = database.GetStoredProcCommand("pr_st_GetAgewisebankReconciliation")

        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        if p_date isnot nothing then
            database.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            database.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The error text is sent in and read back, and the caller's value is kept if the procedure
        ' returns NULL.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        if debug isnot nothing then
            database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If



        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If
                ' The error text is copied only when it is not DBNull.
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                    [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
                End If




                Return returnDataSet
            Else

                Dim returnDataSet As DataSet = database.ExecuteDataSet(dbCommand, transaction)

                If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
                End If
                If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                    [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
                End If




                Return returnDataSet
            End If
        Catch ex As Exception

            Throw ex
        Finally
            ' Only standalone calls close the connection here.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' debug is a Nullable(Of Integer) here, not the Boolean used by the other procedures, so
    ''' callers pass a number for it. reportid, groupid and the date are all optional Nullables, and
    ''' [error] is ByRef for the message read back.
    ''' </summary>
    Public Overloads Shared Function pr_st_GetAnnexIIAccounts(byref return_value as Nullable(Of Integer), byval reportid as Nullable(Of Integer), byval groupid as Nullable(Of Integer), byval p_npadefaultdate as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Integer)) As DataSet

        Return pr_st_GetAnnexIIAccounts(Nothing, return_value, reportid, groupid, p_npadefaultdate, [error], debug, nothing )

    End Function

    ''' <summary>
    ''' Forwards a standalone call to the named connection string, with Nothing as the transaction.
    ''' </summary>
    Public Overloads Shared Function pr_st_GetAnnexIIAccounts(byref return_value as Nullable(Of Integer), byval reportid as Nullable(Of Integer), byval groupid as Nullable(Of Integer), byval p_npadefaultdate as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Integer), byval connectionStringName As String) As DataSet

        Return pr_st_GetAnnexIIAccounts(Nothing, return_value, reportid, groupid, p_npadefaultdate, [error], debug, connectionStringName )

    End Function
    
    ''' <summary>
    ''' Runs within the caller's transaction on the default connection; the caller keeps ownership
    ''' of that transaction's connection.
    ''' </summary>
    Public Overloads Shared Function pr_st_GetAnnexIIAccounts(transaction as dbtransaction, byref return_value as Nullable(Of Integer), byval reportid as Nullable(Of Integer), byval groupid as Nullable(Of Integer), byval p_npadefaultdate as Nullable(Of DateTime), byref [error] as String, byval debug as Nullable(Of Integer)) As DataSet

        ' Nothing as the connection string name selects the configured default, just as in the
        ' other forwarding overloads.
        Return pr_st_GetAnnexIIAccounts(transaction, return_value, reportid, groupid, p_npadefaultdate, [error], debug, nothing )

    End Function


    #End Region
End Class
