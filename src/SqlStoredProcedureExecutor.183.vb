' Runs a set of SQL Server stored procedures, one per group of methods, and returns each
' procedure's result sets as a DataSet. For each procedure, the shorter overloads fill in Nothing
' for the transaction and/or the connection string name and forward to the overload that takes
' both. That overload does all the work in a fixed order: pick the database, build the command,
' add the parameters, set the timeout, execute, copy output values back into the ByRef arguments,
' and close the connection if the method opened it. State shared across methods comes only from
' ConfigManager's default connection string name and command timeout.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetCityWiseDeductionDesignation(transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The Database instance is built on every call and is not cached, so each call resolves
        ' its connection string from configuration again.
        Dim __db As Database

        ' IsNullOrEmpty treats Nothing and "" the same way. Both fall back to
        ' ConfigManager.ConnectionStringName, so a caller that passes "" gets the default database
        ' instead of an error.
        If String.IsNullOrEmpty(connectionStringName) Then
            __db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            __db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name, and the command type is stored procedure. Every
        ' parameter added below must match a parameter the procedure declares, by name.
        Dim __command As DbCommand = __db.GetStoredProcCommand("pr_s_GetCityWiseDeductionDesignation")

        ' This ReturnValue parameter receives the procedure's RETURN status and is read back after
        ' execution. The value passed in through [return_value] is only used as the parameter's
        ' initial value.
        __db.AddParameter(__command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' @error is InputOutput, so the caller's current [error] text is sent to the procedure and
        ' may be replaced by the text the procedure writes back. It uses AnsiString (non-Unicode)
        ' typing.
        __db.AddParameter(__command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' The size has to be set after AddParameter, because the parameter is looked up by its
        ' name "@error". A string output needs an explicit size to carry text back, and 4000 caps
        ' the returned message at 4000 characters.
        __command.Parameters("@error").Size = 4000

        ' Debug is three-valued. True or False is sent as given, and Nothing is sent as
        ' DBNull.Value, which leaves the procedure to treat it as SQL NULL.
        If debug.HasValue Then
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Only execution and the read-back of outputs are inside the Try. If a failure happens
        ' while building the command above, the Finally cleanup never runs.
        Try
            ' The timeout comes from configuration on every call, so all procedures in this class
            ' share one timeout value.
            __command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim __retValue As DataSet

            ' With no transaction, the call runs on a connection the method obtains itself. With a
            ' transaction, it runs on the caller's transaction, so the work commits or rolls back
            ' with the caller's other statements.
            If transaction Is Nothing Then
                __retValue = __db.ExecuteDataSet(__command)
            Else
                __retValue = __db.ExecuteDataSet(__command, transaction)
            End If

            ' Output values are copied back only when they are not DBNull. For example, if the
            ' procedure returns 0, [return_value] becomes 0. If the value comes back DBNull, the
            ' caller's variable keeps whatever it held before the call.
            If Not (IsDBNull(__db.GetParameterValue(__command, "@RETURN_VALUE"))) Then [return_value] = CType(__db.GetParameterValue(__command, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.[Int32]))
            ' The same rule applies to @error. A NULL message from the procedure leaves the
            ' caller's [error] string unchanged, not set to Nothing.
            If Not (IsDBNull(__db.GetParameterValue(__command, "@error"))) Then [error] = CType(__db.GetParameterValue(__command, "@error"), String)
            Return __retValue
        Catch __ex As Exception
            ' Any execution or conversion error is rethrown to the caller. The Finally block below
            ' still runs first.
            Throw __ex
        Finally
            ' The connection is closed only when this method owns it, that is, when no transaction
            ' was passed. A transaction's connection must stay open so the caller can keep issuing
            ' commands and then commit or roll back.
            If transaction Is Nothing Then
                If __command.Connection Is Nothing Then
                Else

                    ' Close is called only on an open connection, so a connection that was never
                    ' opened or is already closed is left alone.
                    If __command.Connection.State = ConnectionState.Open Then
                        __command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' This is the simplest overload: no transaction and the default connection string. It forwards
    ''' Nothing for both to the full overload, which resolves them as described there.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseRentAllowanceDeduction(ByRef [return_value] As Integer?, p_orgelementid As Integer?, p_designationwiseslabid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetCityWiseRentAllowanceDeduction(Nothing, [return_value], p_orgelementid, p_designationwiseslabid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetCityWiseRentAllowanceDeduction(ByRef [return_value] As Integer?, p_orgelementid As Integer?, p_designationwiseslabid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Passing a connection string name here runs the procedure outside any transaction,
        ' against the named database. An empty name behaves the same as the default.
        Return pr_s_GetCityWiseRentAllowanceDeduction(Nothing, [return_value], p_orgelementid, p_designationwiseslabid, [error], debug, connectionStringName)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		
    Public Shared Function pr_s_GetCityWiseRentAllowanceDeduction(transaction As DbTransaction, ByRef [return_value] As Integer?, p_orgelementid As Integer?, p_designationwiseslabid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        ' This overload runs inside the caller's transaction and passes Nothing for the connection
        ' string name. The Database object is still built from the configured default name, while
        ' execution uses the transaction's connection.
        Return pr_s_GetCityWiseRentAllowanceDeduction(transaction, [return_value], p_orgelementid, p_designationwiseslabid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetCityWiseRentAllowanceDeduction(transaction As DbTransaction, ByRef [return_value] As Integer?, p_orgelementid As Integer?, p_designationwiseslabid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' This overload follows the same sequence as the one above. The two optional integer
        ' filters are added between @RETURN_VALUE and @error.
        Dim __db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            __db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            __db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim __command As DbCommand = __db.GetStoredProcCommand("pr_s_GetCityWiseRentAllowanceDeduction")

        __db.AddParameter(__command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A missing org element id is sent as SQL NULL, not 0. For example, p_orgelementid =
        ' Nothing sends DBNull.Value, while p_orgelementid = 12 sends 12.
        If p_orgelementid.HasValue Then
            __db.AddParameter(__command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            __db.AddParameter(__command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The slab id is handled the same way, independently of the org element id. Either filter,
        ' both, or neither can be NULL in a single call.
        If p_designationwiseslabid.HasValue Then
            __db.AddParameter(__command, "@p_designationWiseSlabId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationwiseslabid)
        Else
            __db.AddParameter(__command, "@p_designationWiseSlabId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] value goes in as the initial input. Passing Nothing sends no
        ' meaningful message text.
        __db.AddParameter(__command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' As in the other procedures, this size has to follow the AddParameter for "@error", or
        ' the lookup by name fails.
        __command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            __command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim __retValue As DataSet

            ' Both paths return a DataSet holding one table for each result set the procedure
            ' produces.
            If transaction Is Nothing Then
                __retValue = __db.ExecuteDataSet(__command)
            Else
                __retValue = __db.ExecuteDataSet(__command, transaction)
            End If

            ' Outputs are read only after ExecuteDataSet has returned. If execution throws,
            ' neither ByRef argument is touched.
            If Not (IsDBNull(__db.GetParameterValue(__command, "@RETURN_VALUE"))) Then [return_value] = CType(__db.GetParameterValue(__command, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.[Int32]))
            If Not (IsDBNull(__db.GetParameterValue(__command, "@error"))) Then [error] = CType(__db.GetParameterValue(__command, "@error"), String)
            Return __retValue
        Catch __ex As Exception
            Throw __ex
        Finally
            ' On success or failure, a connection opened without a transaction is closed here
            ' before control returns to the caller.
            If transaction Is Nothing Then
                If __command.Connection Is Nothing Then
                Else

                    If __command.Connection.State = ConnectionState.Open Then
                        __command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' This overload forwards Nothing for both the transaction and the connection string name. The
    ''' employee id is the procedure's only filter.
    ''' </summary>
    Public Shared Function pr_s_GetDeductionIdEmloyeeConfiguration(ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetDeductionIdEmloyeeConfiguration(Nothing, [return_value], p_employeeid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetDeductionIdEmloyeeConfiguration(ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_s_GetDeductionIdEmloyeeConfiguration(Nothing, [return_value], p_employeeid, [error], debug, connectionStringName)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		
    Public Shared Function pr_s_GetDeductionIdEmloyeeConfiguration(transaction As DbTransaction, ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetDeductionIdEmloyeeConfiguration(transaction, [return_value], p_employeeid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetDeductionIdEmloyeeConfiguration(transaction As DbTransaction, ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' This method has the same structure as the others: choose the database, build the
        ' command, bind parameters, then execute with cleanup.
        Dim __db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            __db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            __db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim __command As DbCommand = __db.GetStoredProcCommand("pr_s_GetDeductionIdEmloyeeConfiguration")

        __db.AddParameter(__command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A null employee id is sent as SQL NULL. What the procedure does with a NULL id depends
        ' on the procedure, not on this code.
        If p_employeeid.HasValue Then
            __db.AddParameter(__command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            __db.AddParameter(__command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The @error round trip works as elsewhere: the value is sent in, then copied back only if
        ' the procedure returns a non-NULL value.
        __db.AddParameter(__command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        __command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            __command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim __retValue As DataSet

            ' The transaction decides which ExecuteDataSet overload is used, and it also decides
            ' whether the Finally block closes the connection.
            If transaction Is Nothing Then
                __retValue = __db.ExecuteDataSet(__command)
            Else
                __retValue = __db.ExecuteDataSet(__command, transaction)
            End If

            If Not (IsDBNull(__db.GetParameterValue(__command, "@RETURN_VALUE"))) Then [return_value] = CType(__db.GetParameterValue(__command, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.[Int32]))
            If Not (IsDBNull(__db.GetParameterValue(__command, "@error"))) Then [error] = CType(__db.GetParameterValue(__command, "@error"), String)
            Return __retValue
        Catch __ex As Exception
            Throw __ex
        Finally
            ' This cleanup is skipped whenever a transaction was supplied, leaving that connection
            ' open for the caller to manage.
            If transaction Is Nothing Then
                If __command.Connection Is Nothing Then
                Else

                    If __command.Connection.State = ConnectionState.Open Then
                        __command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' This overload forwards to the full version with no transaction and the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_s_GetDesignationIdAllowances(ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetDesignationIdAllowances(Nothing, [return_value], p_designationid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetDesignationIdAllowances(ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_s_GetDesignationIdAllowances(Nothing, [return_value], p_designationid, [error], debug, connectionStringName)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		
    Public Shared Function pr_s_GetDesignationIdAllowances(transaction As DbTransaction, ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetDesignationIdAllowances(transaction, [return_value], p_designationid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetDesignationIdAllowances(transaction As DbTransaction, ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' This is the same pattern as the other procedures, here binding only the designation id
        ' as input.
        Dim __db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            __db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            __db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim __command As DbCommand = __db.GetStoredProcCommand("pr_s_GetDesignationIdAllowances")

        __db.AddParameter(__command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A designation id of Nothing becomes DBNull.Value. For example, 5 is sent as 5, and
        ' Nothing is sent as NULL.
        If p_designationid.HasValue Then
            __db.AddParameter(__command, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            __db.AddParameter(__command, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        __db.AddParameter(__command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        __command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            __command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim __retValue As DataSet

            ' When running inside a transaction, the command uses that transaction's connection,
            ' not one from the Database built above.
            If transaction Is Nothing Then
                __retValue = __db.ExecuteDataSet(__command)
            Else
                __retValue = __db.ExecuteDataSet(__command, transaction)
            End If

            If Not (IsDBNull(__db.GetParameterValue(__command, "@RETURN_VALUE"))) Then [return_value] = CType(__db.GetParameterValue(__command, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.[Int32]))
            If Not (IsDBNull(__db.GetParameterValue(__command, "@error"))) Then [error] = CType(__db.GetParameterValue(__command, "@error"), String)
            Return __retValue
        Catch __ex As Exception
            Throw __ex
        Finally
            ' The command's connection is closed only if it exists and is open, and only when no
            ' transaction was passed.
            If transaction Is Nothing Then
                If __command.Connection Is Nothing Then
                Else

                    If __command.Connection.State = ConnectionState.Open Then
                        __command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' This overload forwards Nothing for both the transaction and the connection string name. The
    ''' designation id is passed through unchanged.
    ''' </summary>
    Public Shared Function pr_s_GetDesignationIdDeductions(ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetDesignationIdDeductions(Nothing, [return_value], p_designationid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetDesignationIdDeductions(ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_s_GetDesignationIdDeductions(Nothing, [return_value], p_designationid, [error], debug, connectionStringName)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		
    Public Shared Function pr_s_GetDesignationIdDeductions(transaction As DbTransaction, ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetDesignationIdDeductions(transaction, [return_value], p_designationid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetDesignationIdDeductions(transaction As DbTransaction, ByRef [return_value] As Integer?, p_designationid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Parameters are bound in the same order as in the allowances method. Only the procedure
        ' name differs.
        Dim __db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            __db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            __db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim __command As DbCommand = __db.GetStoredProcCommand("pr_s_GetDesignationIdDeductions")

        __db.AddParameter(__command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A missing designation id is sent as SQL NULL rather than being omitted, so the procedure
        ' always receives its @p_designationId parameter.
        If p_designationid.HasValue Then
            __db.AddParameter(__command, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            __db.AddParameter(__command, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        __db.AddParameter(__command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        __command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            __command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim __retValue As DataSet

            If transaction Is Nothing Then
                __retValue = __db.ExecuteDataSet(__command)
            Else
                __retValue = __db.ExecuteDataSet(__command, transaction)
            End If

            ' The return status is converted to a nullable Int32. A non-NULL status overwrites
            ' [return_value], and a NULL one leaves it as it was.
            If Not (IsDBNull(__db.GetParameterValue(__command, "@RETURN_VALUE"))) Then [return_value] = CType(__db.GetParameterValue(__command, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.[Int32]))
            If Not (IsDBNull(__db.GetParameterValue(__command, "@error"))) Then [error] = CType(__db.GetParameterValue(__command, "@error"), String)
            Return __retValue
        Catch __ex As Exception
            Throw __ex
        Finally
            If transaction Is Nothing Then
                If __command.Connection Is Nothing Then
                Else

                    If __command.Connection.State = ConnectionState.Open Then
                        __command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' This overload forwards to the full version, which executes with no transaction against the
    ''' default connection string.
    ''' </summary>
    Public Shared Function pr_s_GetEmployeeConfigurationId(ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetEmployeeConfigurationId(Nothing, [return_value], p_employeeid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetEmployeeConfigurationId(ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        Return pr_s_GetEmployeeConfigurationId(Nothing, [return_value], p_employeeid, [error], debug, connectionStringName)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		
    Public Shared Function pr_s_GetEmployeeConfigurationId(transaction As DbTransaction, ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetEmployeeConfigurationId(transaction, [return_value], p_employeeid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetEmployeeConfigurationId(transaction As DbTransaction, ByRef [return_value] As Integer?, p_employeeid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The database and command are built before the Try, as in the other procedures.
        Dim __db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            __db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            __db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim __command As DbCommand = __db.GetStoredProcCommand("pr_s_GetEmployeeConfigurationId")

        __db.AddParameter(__command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A null employee id is sent as DBNull.Value.
        If p_employeeid.HasValue Then
            __db.AddParameter(__command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            __db.AddParameter(__command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        __db.AddParameter(__command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        __command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            __db.AddParameter(__command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            __command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim __retValue As DataSet

            ' Without a transaction, the method is responsible for closing the connection
            ' afterward. With one, the caller remains responsible.
            If transaction Is Nothing Then
                __retValue = __db.ExecuteDataSet(__command)
            Else
                __retValue = __db.ExecuteDataSet(__command, transaction)
            End If

            If Not (IsDBNull(__db.GetParameterValue(__command, "@RETURN_VALUE"))) Then [return_value] = CType(__db.GetParameterValue(__command, "@RETURN_VALUE"), Global.System.Nullable(Of Global.System.[Int32]))
            If Not (IsDBNull(__db.GetParameterValue(__command, "@error"))) Then [error] = CType(__db.GetParameterValue(__command, "@error"), String)
            Return __retValue
        Catch __ex As Exception
            Throw __ex
        Finally
            ' The cleanup rule is the same: close only when no transaction was passed and the
            ' connection is currently open.
            If transaction Is Nothing Then
                If __command.Connection Is Nothing Then
                Else

                    If __command.Connection.State = ConnectionState.Open Then
                        __command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' This overload forwards with no transaction and no connection string name, so the full
    ''' overload uses ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_s_GetEmployeeStepWiseList(ByRef [return_value] As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        Return pr_s_GetEmployeeStepWiseList(Nothing, [return_value], p_orgelementid, [error], debug, Nothing)
    End Function

    '		
    '		/// <param name="connectionStringName">Connection string name from configuration file that will be used to create database instance.</param>	
    '		
    Public Shared Function pr_s_GetEmployeeStepWiseList(ByRef [return_value] As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The named connection string is used when it is non-empty. Nothing or "" falls back to
        ' the configured default.
        Return pr_s_GetEmployeeStepWiseList(Nothing, [return_value], p_orgelementid, [error], debug, connectionStringName)
    End Function

    '		
    '		/// <param name="transaction">Transaction object created by calling method.</param>    
    '		
    Public Shared Function pr_s_GetEmployeeStepWiseList(transaction As DbTransaction, ByRef [return_value] As Integer?, p_orgelementid As Integer?, ByRef [error] As String, debug As Boolean?) As DataSet
        ' This overload passes the caller's transaction through, so the procedure runs as part of
        ' that transaction on its connection.
        Return pr_s_GetEmployeeStepWiseList(transaction, [return_value], p_orgelementid, [error], debug, Nothing)
    End Function

End Class
