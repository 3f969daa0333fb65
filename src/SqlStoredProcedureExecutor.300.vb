' Wraps a set of report stored procedures as shared functions that each return the procedure's
' result sets as a DataSet, with one overload family per procedure. In every family the shorter
' overloads supply Nothing for the transaction, the connection string name, or both, and forward
' to the full overload. The full overload resolves an Enterprise Library Database, builds a
' stored-procedure command with a return-value parameter, the procedure's inputs, text in/out
' parameters and a debug flag, runs it, and copies output values back into the caller's ByRef
' arguments. ConfigManager supplies the default connection string name and the command timeout.
' With a transaction the command runs inside it and its connection is left to the caller; without
' one, a connection still open on the command is closed at the end.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports MelleLioEntity
Imports MelleLioDalc
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Default connection and no transaction: Nothing goes in both places, so the full overload
    ''' falls back to ConfigManager.ConnectionStringName and runs on its own connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetReceivableInterestDayBook(ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date) _
, p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetReceivableInterestDayBook(Nothing, return_value, p_date, p_accountheadid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection, no transaction; a Nothing or empty name still ends up on the configured
    ''' default, because the full overload tests with String.IsNullOrEmpty.
    ''' </summary>
    Public Shared Function pr_x_r_GetReceivableInterestDayBook(ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date) _
, p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_r_GetReceivableInterestDayBook(Nothing, return_value, p_date, p_accountheadid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction; the Database is still built from the default
    ''' connection string name, but execution goes through the transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetReceivableInterestDayBook(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date) _
, p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetReceivableInterestDayBook(transaction, return_value, p_date, p_accountheadid, [error], debug, Nothing)
    End Function
            
    ''' <summary>
    ''' Full overload that the three above reach. return_value and error are ByRef and are
    ''' overwritten only after a successful execution whose output is not DBNull; if execution
    ''' throws, the caller's variables keep what they held.
    ''' </summary>
    Public Shared Function pr_x_r_GetReceivableInterestDayBook(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As System.Nullable(Of Date) _
, p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        
        Dim db As Database
        ' An empty string is handled like Nothing, so passing "" selects the configured default
        ' rather than failing in the factory.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name string must match the database object exactly; parameters below are
        ' bound by name, so their order here does not matter to SqlClient.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetReceivableInterestDayBook")
        
        ' The value passed for a ReturnValue parameter is not sent to the server; it is only a
        ' placeholder that the procedure's RETURN status replaces after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' DBNull.Value is used instead of the empty Nullable because ADO.NET treats a parameter
        ' whose Value is Nothing as "use the procedure default" rather than as SQL NULL.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput: the caller's current text is sent in, and whatever the procedure leaves in
        ' @error comes back out.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output string parameters need a nonzero Size, or SqlClient rejects the command; a
        ' message longer than 4000 characters is returned cut to 4000.
        dbCommand.Parameters("@error").Size = 4000
        ' Debug follows the same pattern: no value means SQL NULL, so the procedure's own NULL
        ' handling decides.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' Timeout is set inside the Try, so a bad configured value surfaces through the same
            ' rethrow path as execution errors.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction Enterprise Library opens a connection for this call; with one,
            ' the command joins the caller's transaction and connection.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output parameters are only readable after execution. A DBNull result leaves
            ' return_value as the caller passed it; for example a caller passing 0 still sees 0 if
            ' no status came back.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter converts directly to Nullable(Of Integer).
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Same rule for @error: a NULL from the procedure keeps the caller's string unchanged
            ' instead of replacing it with Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' The DataSet is returned only after both ByRef outputs are written, so callers can
            ' read them together with the result.
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure. Only connections this method opened are closed; a
            ' transaction's connection belongs to the caller and must stay open for commit or
            ' rollback.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    
    ''' <summary>
    ''' Reconciliation scroll report over a date range, default connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetReconcilationScrollReport(ByRef return_value As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of DateTime) _
, p_todate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetReconcilationScrollReport(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Date range on a named connection; Nothing or empty name falls back to the default.
    ''' </summary>
    Public Shared Function pr_x_r_GetReconcilationScrollReport(ByRef return_value As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of DateTime) _
, p_todate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_r_GetReconcilationScrollReport(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Date range inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_r_GetReconcilationScrollReport(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of DateTime) _
, p_todate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetReconcilationScrollReport(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
            
    ''' <summary>
    ''' Same flow as the interest day book overload, with two DateTime inputs instead of a date and
    ''' an account head id. Neither bound is checked against the other; either may be omitted and is
    ''' sent as SQL NULL.
    ''' </summary>
    Public Shared Function pr_x_r_GetReconcilationScrollReport(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_fromdate As System.Nullable(Of DateTime) _
, p_todate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetReconcilationScrollReport")
        
        ' Placeholder for the procedure's RETURN status; its input value is ignored.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each date bound independently becomes SQL NULL when empty, so the procedure decides what
        ' an open-ended range means.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Error text round-trips through an InputOutput parameter capped at 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' Timeout comes from the shared configuration, the same for every procedure in this
            ' class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' No transaction means a connection of its own; otherwise the caller's transaction is
            ' used.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are copied back only when not DBNull, leaving the caller's values otherwise.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a self-opened connection; a transaction's connection stays open for the
            ' caller.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    
    ''' <summary>
    ''' Residual maturity report, default connection, no transaction. Unlike the other families, the
    ''' date is taken as a String.
    ''' </summary>
    Public Shared Function pr_x_r_GetResidualMaturityReport(ByRef return_value As System.Nullable(Of Integer), p_date As String _
, p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetResidualMaturityReport(Nothing, return_value, p_date, p_orgelementid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' String date and org element id on a named connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetResidualMaturityReport(ByRef return_value As System.Nullable(Of Integer), p_date As String _
, p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_r_GetResidualMaturityReport(Nothing, return_value, p_date, p_orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' String date and org element id inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetResidualMaturityReport(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As String _
, p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetResidualMaturityReport(transaction, return_value, p_date, p_orgelementid, [error], debug, Nothing)
    End Function
            
    ''' <summary>
    ''' Full overload for the residual maturity report. The date reaches the procedure as AnsiString
    ''' text, so its format is whatever the caller supplies and is not parsed or validated here.
    ''' </summary>
    Public Shared Function pr_x_r_GetResidualMaturityReport(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_date As String _
, p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetResidualMaturityReport")
        
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A reference check replaces HasValue because the date is a String: Nothing becomes SQL
        ' NULL, but an empty string is sent as an empty string, not NULL.
        If Not p_date Is Nothing Then
            db.AddParameter(dbCommand, "@p_Date", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Set after either branch so the size applies to both. An input longer than 20 characters
        ' is cut to its first 20 on send; a 25-character value arrives as its first 20 characters.
        dbCommand.Parameters("@p_Date").Size = 20
        ' The org element id is optional; no value is sent as SQL NULL.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same 4000-character InputOutput error parameter as the other procedures.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' Timeout from ConfigManager, applied before either execution branch.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return status and error are read back only after execution and only when not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed; a transaction's connection is left
            ' to its owner.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    
    ''' <summary>
    ''' Query heads report with no input filters, default connection, no transaction; return_query
    ''' is ByRef and carries text both ways.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQHeads(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String _
, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetSQHeads(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Same call on a named connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQHeads(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String _
, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_r_GetSQHeads(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Same call inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQHeads(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String _
, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetSQHeads(transaction, return_value, return_query, [error], debug, Nothing)
    End Function
            
    Public Shared Function pr_x_r_GetSQHeads(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String _
, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetSQHeads")
        
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's return_query is sent in as input and may be replaced by the procedure's
        ' output.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The nonzero size is required for an output string; returned text beyond 4000 characters
        ' is cut.
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' Shared configured timeout, set before execution.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' return_query is overwritten only when the procedure leaves a non-NULL value;
            ' otherwise the caller's text survives.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            ' Error text follows the same keep-on-NULL rule.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection opened by this call.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    
    ''' <summary>
    ''' Account number lookup by account head id and account id, default connection, no transaction;
    ''' return_query and error come back ByRef.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQNPAAccountNumber(ByRef return_value As System.Nullable(Of Integer), accountheadid As System.Nullable(Of Integer) _
, accountid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String _
, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetSQNPAAccountNumber(Nothing, return_value, accountheadid, accountid, return_query, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Same lookup on a named connection.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQNPAAccountNumber(ByRef return_value As System.Nullable(Of Integer), accountheadid As System.Nullable(Of Integer) _
, accountid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String _
, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_r_GetSQNPAAccountNumber(Nothing, return_value, accountheadid, accountid, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Same lookup inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQNPAAccountNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), accountheadid As System.Nullable(Of Integer) _
, accountid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String _
, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetSQNPAAccountNumber(transaction, return_value, accountheadid, accountid, return_query, [error], debug, Nothing)
    End Function
            
    ''' <summary>
    ''' Full overload combining two optional integer filters with the Return_Query and error
    ''' InputOutput pair used by the query heads procedure.
    ''' </summary>
    Public Shared Function pr_x_r_GetSQNPAAccountNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), accountheadid As System.Nullable(Of Integer) _
, accountid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String _
, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetSQNPAAccountNumber")
        
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Either id may be omitted independently; each missing one is sent as SQL NULL, so the
        ' procedure receives every combination of filter and NULL.
        If accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(dbCommand, "@accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If accountid.HasValue Then
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(dbCommand, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Round-trips the caller's query text; capped at 4000 characters on return.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' Configured timeout, the same value as every other procedure here.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Each of the three outputs is copied only when not DBNull, so the caller's prior
            ' value remains when the procedure leaves it NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is left open for the caller; otherwise an open connection
            ' is closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    
    
    ''' <summary>
    ''' Salary batch transactions for a date and batch number, default connection, no transaction;
    ''' forwards with Nothing for transaction and connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_GetSalaryBatchTransaction(ByRef return_value As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of DateTime) _
, p_batchno As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetSalaryBatchTransaction(Nothing, return_value, p_transactiondate, p_batchno, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Same call on a named connection; a Nothing or empty name uses the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_GetSalaryBatchTransaction(ByRef return_value As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of DateTime) _
, p_batchno As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_x_r_GetSalaryBatchTransaction(Nothing, return_value, p_transactiondate, p_batchno, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Same call inside the caller's transaction, forwarding Nothing as the connection string name
    ''' so the default is used.
    ''' </summary>
    Public Shared Function pr_x_r_GetSalaryBatchTransaction(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), p_transactiondate As System.Nullable(Of DateTime) _
, p_batchno As System.Nullable(Of Integer), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_r_GetSalaryBatchTransaction(transaction, return_value, p_transactiondate, p_batchno, [error], debug, Nothing)
    End Function
            
    
End Class
