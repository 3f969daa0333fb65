' Calls SQL Server stored procedures through the Enterprise Library data block and returns each
' procedure's result sets as a DataSet. The procedure's integer return status and its @error text
' come back through ByRef arguments. Most procedures also have shorter overloads that pass Nothing
' for the transaction, the connection string name, or both, and forward to one full overload that
' does the work. That overload picks the database, builds a stored-procedure command, maps null
' .NET arguments to SQL NULL, applies the configured timeout, runs the command inside or outside
' the caller's transaction, and copies non-null outputs back. Connections are closed here only
' when no transaction was supplied, because a supplied transaction leaves the connection with the
' caller.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Methods "

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowDeducList.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowDeducList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Each call builds its own Database object and keeps no state between calls, so concurrent
        ' calls share nothing through this method.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            ' Both Nothing and an empty string fall back to ConfigManager.ConnectionStringName.
            ' This is how the shorter overloads, which pass Nothing, reach the default database.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' Any other value is used as given, so it must be a connection string name the factory
            ' can resolve.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name and its type is StoredProcedure, so each
        ' parameter added below must match a parameter the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowDeducList")

        ' With ReturnValue direction, the value passed in is not sent to the server. The parameter
        ' only receives the procedure's RETURN status after execution, which is read back further
        ' down.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error travels both ways: the caller's current text goes in, and whatever the procedure
        ' leaves in it comes back. DbType.AnsiString maps to a non-Unicode varchar on SQL Server.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit size, so at most 4000 characters of error
        ' text can come back. The lookup by name works because it uses the exact name added just
        ' above.
        dbCommand.Parameters("@error").Size = 4000
        ' An empty Nullable is replaced by DBNull.Value, so the procedure receives SQL NULL for
        ' the flag. A set value is sent as a bit, True or False.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Stays unassigned unless execution succeeds, because every failure leaves the method by
        ' rethrowing. A caller never receives a partly filled DataSet.
        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the data block opens a connection for this call alone. With
            ' one, the command runs on the transaction's connection and sees that transaction's
            ' uncommitted work.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                ' Here the connection comes from the transaction, not from the connection string
                ' chosen above. Commit and rollback remain the caller's job.
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, which is when they become available. A DBNull status leaves the caller's
            ' return_value holding whatever it held before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 converts to a Nullable holding the same number. For example, a
                ' procedure ending in RETURN 0 sets return_value to 0.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' Same rule for @error: a NULL left by the procedure keeps the caller's string
            ' unchanged, while any text, even an empty string, replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' The exception goes to the caller with its type unchanged. The Finally block still
            ' runs first, so a connection opened by this call is closed even on failure.
            Throw ex
        Finally
            ' Closing happens only when this method owns the connection. With a transaction, the
            ' caller needs the connection open for later commands and for the commit, and closing
            ' it would end that work.
            If transaction Is Nothing Then
                ' Connection can be Nothing when failure came before execution attached one, for
                ' example while setting CommandTimeout. Closing is then skipped.
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' Reached only on success. The DataSet holds one DataTable per result set the procedure
        ' produced, and none if it produced no rows sets at all.
        Return returnValue
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculation.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculation(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Shortest form: no transaction and no connection string name. The call runs on its own
        ' connection against the database named by ConfigManager.ConnectionStringName.
        Return pr_s_getAllowanceCalculation(Nothing, return_value, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculation.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculation(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Runs outside any transaction but lets the caller choose the configured connection string
        ' name. Nothing or an empty name still falls back to the default.
        Return pr_s_getAllowanceCalculation(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculation.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Joins the caller's transaction and keeps the default name for building the Database
        ' object. The command itself runs on the transaction's connection.
        Return pr_s_getAllowanceCalculation(transaction, return_value, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculation.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Full overload that the three shorter ones forward to. Its steps match
        ' pr_s_getAllowDeducList; only the procedure name and the spelling of the debug parameter
        ' differ.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure takes no inputs beyond @error and the debug flag, so only the status,
        ' error and flag parameters are bound.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowanceCalculation")

        ' Input value ignored; the RETURN status is written here only after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Caps returned error text at 4000 characters. It must follow the AddParameter call for
        ' @error, since the name is looked up in the collection.
        dbCommand.Parameters("@error").Size = 4000
        ' A flag of Nothing reaches the procedure as SQL NULL, so the procedure decides what an
        ' absent flag means.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' This choice of execution path decides who owns the connection. The Finally block
            ' repeats the same test before closing anything.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Read after execution; a DBNull status keeps the caller's previous return_value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' The caller's error string is replaced only when the procedure leaves non-NULL text
            ' in @error.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' Rethrown only after the Finally block below has run, so no connection opened by this
            ' call stays open.
            Throw ex
        Finally
            ' A transaction passed in means the caller owns the connection, so it is left open for
            ' the caller's commit or rollback.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' Only reached when execution and both output reads succeeded.
        Return returnValue
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculationDetails.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculationDetails(ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Example: pr_s_getAllowanceCalculationDetails(rv, 7, err, Nothing) reaches the full
        ' overload with transaction and connectionStringName both Nothing. It sends
        ' @p_allowanceDeductionId = 7 and @Debug = NULL to the default database.
        Return pr_s_getAllowanceCalculationDetails(Nothing, return_value, p_allowancedeductionid, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculationDetails.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculationDetails(ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' No transaction; the given connection string name picks the database, and Nothing or
        ' empty still means the default.
        Return pr_s_getAllowanceCalculationDetails(Nothing, return_value, p_allowancedeductionid, [error], debug, connectionStringName)
    End Function


    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculationDetails.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculationDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Runs inside the caller's transaction, using the default connection string name only to
        ' create the Database object.
        Return pr_s_getAllowanceCalculationDetails(transaction, return_value, p_allowancedeductionid, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceCalculationDetails.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceCalculationDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Full overload for the details procedure. It differs from the others by one nullable
        ' Int32 input bound before @error.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command has to be built before any parameter can be attached to it.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowanceCalculationDetails")

        ' Return status slot; it is filled after execution and copied back only when not DBNull.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An id of Nothing is sent as SQL NULL rather than left out, so the procedure always
        ' receives @p_allowanceDeductionId. A value such as 7 is boxed as a plain Int32.
        If p_allowancedeductionid.HasValue Then
            db.AddParameter(dbCommand, "@p_allowanceDeductionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_allowancedeductionid)
        Else
            db.AddParameter(dbCommand, "@p_allowanceDeductionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' For stored procedures, SqlClient binds parameters by name, so the order of these calls
        ' does not decide which argument fills which parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Set after @error exists in the collection; at most 4000 characters of error text come
        ' back.
        dbCommand.Parameters("@error").Size = 4000
        ' Nothing becomes SQL NULL; True or False is sent as given.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Own connection per call when no transaction is given; otherwise the transaction's
            ' connection is used.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Status is copied only when the procedure produced one; a DBNull leaves the caller's
            ' variable untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' Error text overwrites the caller's string only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' Failure in the timeout assignment, execution or output reads all end here, after the
            ' Finally block has closed an owned connection.
            Throw ex
        Finally
            ' Ownership test matching the one used to pick the execution path above.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' The returned DataSet is the one filled from the procedure's result sets.
        Return returnValue
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeduction.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeduction(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Defaults to no transaction and the configured default database.
        Return pr_s_getAllowanceDeduction(Nothing, return_value, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeduction.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeduction(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Caller-chosen database, no transaction.
        Return pr_s_getAllowanceDeduction(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeduction.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Inside the caller's transaction, with the connection coming from that transaction.
        Return pr_s_getAllowanceDeduction(transaction, return_value, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeduction.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_s_getAllowanceDeduction. Like pr_s_getAllowanceCalculation, it
        ' binds only the status, @error and @Debug.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' This procedure takes no filter arguments, so everything it returns depends only on the
        ' procedure itself and the debug flag.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowanceDeduction")

        ' The caller's return_value is not sent, because the direction is ReturnValue.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string without a size cannot carry text back; 4000 bounds it.
        dbCommand.Parameters("@error").Size = 4000
        ' Empty Nullable becomes SQL NULL for @Debug.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Chooses between a private connection and the caller's transaction.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are valid only now that the result sets have been fully read.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' The exception goes to the caller; the connection has been handled by the Finally
            ' block by then.
            Throw ex
        Finally
            ' Connections belonging to a caller's transaction are never closed here.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' Returned only on success.
        Return returnValue
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionReport.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowanceyear"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionReport(ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowanceyear As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Both filters are forwarded unchanged. Either may be Nothing, and each Nothing becomes
        ' SQL NULL in the full overload.
        Return pr_s_getAllowanceDeductionReport(Nothing, return_value, p_allowanceyear, p_allowancedeductionid, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionReport.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowanceyear"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionReport(ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowanceyear As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' No transaction; the connection string name picks the database, and an empty name means
        ' the default.
        Return pr_s_getAllowanceDeductionReport(Nothing, return_value, p_allowanceyear, p_allowancedeductionid, [error], debug, connectionStringName)
    End Function


    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionReport.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowanceyear"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionReport(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowanceyear As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Runs in the caller's transaction with the default connection string name.
        Return pr_s_getAllowanceDeductionReport(transaction, return_value, p_allowanceyear, p_allowancedeductionid, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionReport.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_allowanceyear"></param>
    '''	<param name="p_allowancedeductionid"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionReport(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByVal p_allowanceyear As System.Nullable(Of [Int32]), ByVal p_allowancedeductionid As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Full overload for the report procedure. It takes two independent nullable Int32 filters.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure receives the year and the id in addition to @error and @Debug.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowanceDeductionReport")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Year and id map to NULL independently, so a call can give the year, the id, both or
        ' neither. A year value with an id of Nothing sends the year and NULL for
        ' @p_AllowanceDeductionid.
        If p_allowanceyear.HasValue Then
            db.AddParameter(dbCommand, "@p_allowanceYear", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_allowanceyear)
        Else
            db.AddParameter(dbCommand, "@p_allowanceYear", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same NULL mapping for the id; a set value is sent as an Int32.
        If p_allowancedeductionid.HasValue Then
            db.AddParameter(dbCommand, "@p_AllowanceDeductionid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_allowancedeductionid)
        Else
            db.AddParameter(dbCommand, "@p_AllowanceDeductionid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Bound after both filters; names, not positions, decide which procedure parameter
        ' receives it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Bounds the error text returned to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' @Debug gets SQL NULL when the Nullable is empty.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execution path follows the presence of a transaction, which also decides connection
            ' ownership later.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Copied back only when non-NULL, so a pre-set return_value survives a NULL status.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' The caller's error string is replaced only by non-NULL text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' The exception is rethrown after cleanup.
            Throw ex
        Finally
            ' Only a connection this call opened is closed.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' The DataSet holds whatever result sets the report procedure produced.
        Return returnValue
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionTarget.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionTarget(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Default database, no transaction.
        Return pr_s_getAllowanceDeductionTarget(Nothing, return_value, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionTarget.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionTarget(ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Caller-chosen database, no transaction.
        Return pr_s_getAllowanceDeductionTarget(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionTarget.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionTarget(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Inside the caller's transaction.
        Return pr_s_getAllowanceDeductionTarget(transaction, return_value, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionTarget.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionTarget(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Full overload for the target procedure, bound like pr_s_getAllowanceDeduction: status,
        ' @error and @Debug only.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command carries only the status, error and flag parameters below.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowanceDeductionTarget")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Input-output: the current error text goes in and the procedure's text comes back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The return size is limited to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' Null flag becomes SQL NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' A private connection when no transaction is given, otherwise the transaction's own
            ' connection.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return status is copied only when not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' Error text is copied only when not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' The exception goes on to the caller after the Finally block.
            Throw ex
        Finally
            ' A caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' Reached only on success.
        Return returnValue
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionlist.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_type"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionlist(ByRef return_value As System.Nullable(Of [Int32]), ByVal p_type As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' p_type is a String, so Nothing, not HasValue, marks it absent. The full overload turns
        ' Nothing into SQL NULL.
        Return pr_s_getAllowanceDeductionlist(Nothing, return_value, p_type, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionlist.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_type"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionlist(ByRef return_value As System.Nullable(Of [Int32]), ByVal p_type As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' No transaction; the connection string name selects the database.
        Return pr_s_getAllowanceDeductionlist(Nothing, return_value, p_type, [error], debug, connectionStringName)
    End Function


    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionlist.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_type"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionlist(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByVal p_type As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean])) As DataSet
        ' Runs inside the caller's transaction with the default connection string name.
        Return pr_s_getAllowanceDeductionlist(transaction, return_value, p_type, [error], debug, Nothing)
    End Function

    '''	<summary>
    ''' This method wraps the stored procedure pr_s_getAllowanceDeductionlist.
    '''	</summary>
    '''	<param name="return_value"></param>
    '''	<param name="p_type"></param>
    '''	<returns>A DataSet</returns>
    Public Shared Function pr_s_getAllowanceDeductionlist(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ByVal p_type As [String], ByRef [error] As [String], ByVal debug As System.Nullable(Of [Boolean]), ByVal connectionStringName As String) As DataSet
        ' Full overload for the list procedure. Its only input besides @error and @debug is a
        ' short varchar type code.
        Dim db As Database

        ' Create the Database object, using the default database service. The
        ' default database service is determined through configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getAllowanceDeductionlist")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Only Nothing becomes SQL NULL; an empty string is sent as an empty varchar. This differs
        ' from connectionStringName, where IsNullOrEmpty treats both alike.
        If p_type IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_Type", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_type)
        Else
            db.AddParameter(dbCommand, "@p_Type", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Set after the branch so both paths share it; a p_type longer than 15 characters is cut
        ' to 15 when sent.
        dbCommand.Parameters("@p_Type").Size = 15
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Bounds the returned error text to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        ' @debug is spelled in lower case here, as in pr_s_getAllowDeducList; an empty Nullable
        ' becomes SQL NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim returnValue As DataSet
        Try
            ' Set the command timeout to the default value specified in the config file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Connection ownership follows from whether a transaction was given.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return status is copied back only when the procedure produced one.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' A NULL @error leaves the caller's string unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
        Catch ex As Exception
            ' Cleanup has already run by the time the exception reaches the caller.
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    ' Closes only a connection this call opened and left open.
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        ' The DataSet holds one table per result set returned for the requested type.
        Return returnValue
    End Function
#End Region

End Class
