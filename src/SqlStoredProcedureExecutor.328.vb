' Wraps a set of reporting stored procedures behind shared functions that each return the
' procedure's result sets as a DataSet. Procedures come with overloads: the shorter forms forward
' to a full form, passing Nothing for the transaction, the connection string name, or both. The
' full form gets a Database from Enterprise Library's DatabaseFactory and builds a
' stored-procedure command. It maps each nullable argument to a value or SQL NULL, runs the
' command on its own connection or inside the caller's transaction, and copies the return code and
' error text back into the ByRef arguments. Connection lifetime follows the transaction: without
' one the connection is closed in Finally, and with one it is left open for the caller.
Imports Microsoft.VisualBasic
Imports System
Imports System.Diagnostics
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    
    ''' <summary>
    ''' Runs pr_x_r_ms_trialBalance for a date and an organisation element id. Nothing is accepted
    ''' for the transaction, which runs the call on a fresh connection, and Nothing or an empty
    ''' string is accepted for connectionStringName, which selects the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_ms_trialBalance( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_currentdate As DateTime?, _
            ByVal p_orgelementid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so the
        ' shorter overloads, which pass Nothing here, always reach the configured default
        ' database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand sets the command type to stored procedure, so the parameters added
        ' below are bound by name to the procedure's own parameter list and never spliced into SQL
        ' text.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_ms_trialBalance")
        ' For a ReturnValue parameter the supplied value is not sent. The slot exists only so the
        ' procedure's integer return code can be read back once execution ends.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A nullable with no value becomes DBNull.Value so the procedure receives SQL NULL.
        ' Passing the empty nullable itself would leave the parameter value as Nothing, which
        ' ADO.NET treats as a parameter that was not supplied.
        If p_currentdate.HasValue Then
            db.AddParameter(cmd, "@p_currentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_currentdate)
        Else
            db.AddParameter(cmd, "@p_currentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput means the caller's current text is sent in, and whatever the procedure
        ' leaves in @error is available to read after execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gives the returned text a fixed capacity of 4000 characters. Without an explicit size,
        ' the provider sizes a variable-length parameter from the value passed in, which may be
        ' too small or zero when [error] is Nothing or short.
        cmd.Parameters("@error").Size = 4000
        ' The debug flag uses the same NULL mapping: leaving it unset sends NULL, and how NULL is
        ' treated depends on the procedure.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
		'Execute the query
		
		Try
		    ' Timeout is in seconds and comes from configuration. It covers the whole execution,
		    ' including filling every result set into the DataSet.
		    cmd.CommandTimeout=ConfigManager.CommandTimeOut
		    Dim result As DataSet
            ' With no transaction, the library opens a connection for this call alone. With a
            ' transaction, the command runs on that transaction's connection, so its work commits
            ' or rolls back together with the caller's other commands.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are only filled in once execution has finished, which is
            ' why they are read after ExecuteDataSet. A NULL return code leaves return_value as
            ' the caller passed it; a procedure ending with RETURN 0 sets it to 0.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            ' A NULL @error leaves the caller's string untouched, so text left over from an
            ' earlier call survives unless the caller clears it first.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
		Catch ex As Exception
            ' Any failure, such as a timeout or a database error, reaches the caller. In that case
            ' the ByRef outputs are not updated from this run, and the Finally block still runs
            ' first.
            Throw ex
		Finally
		    ' Only a connection this method opened for itself is closed. A transaction's
		    ' connection must stay open so the caller can run further commands and then commit or
		    ' roll back.
		    If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
		End Try
		
    End Function
    
    ''' <summary>
    ''' Shortest form: runs on the default connection string outside any transaction. The ByRef
    ''' arguments pass straight through, so return_value and [error] reach this method's caller.
    ''' </summary>
    Public Shared Function pr_x_r_nilBalance( _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        ' Nothing for both transaction and connection name selects the default database and a
        ' private connection in the full overload.
        Dim result As DataSet = pr_x_r_nilBalance(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Targets a named connection string outside any transaction; Nothing or an empty name still
    ''' means the default.
    ''' </summary>
    Public Shared Function pr_x_r_nilBalance( _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_nilBalance(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
        Return result
    End Function
    
    ''' <summary>
    ''' Runs inside the caller's transaction. The connection string name is passed as Nothing, but
    ''' the command executes on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_r_nilBalance( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_nilBalance(transaction, return_value, p_accountheadid, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Full form for pr_x_r_nilBalance, with a single optional account head id as input. It follows
    ''' the same build, execute and read-back steps as the trial balance call, so a change to one
    ''' usually belongs in all of them.
    ''' </summary>
    Public Shared Function pr_x_r_nilBalance( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        
        Dim db As Database
        ' The same default-name fallback applies, so every shorter overload funnels through this
        ' check.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name string must match the database object exactly; it is the only link
        ' between this method and the procedure.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_nilBalance")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' With no account head id, NULL is sent rather than leaving the parameter out.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character capacity as the other @error parameters, so long messages from any
        ' of these procedures are handled alike.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
		'Execute the query
		
		Try
		    cmd.CommandTimeout=ConfigManager.CommandTimeOut
		    Dim result As DataSet
            ' The transaction again decides which connection runs the command and, in Finally,
            ' whether this method closes it.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is copied back only when it is not NULL, matching the trial balance
            ' call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
		Catch ex As Exception
            Throw ex
		Finally
		    ' A caller-supplied transaction keeps its connection open here too, so several of
		    ' these calls can share one transaction before it is committed.
		    If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
		End Try
		
    End Function
    
    ''' <summary>
    ''' Default database, no transaction; forwards to the full pr_x_r_oldNewAccountList overload
    ''' with Nothing for both.
    ''' </summary>
    Public Shared Function pr_x_r_oldNewAccountList( _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_oldNewAccountList(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_oldNewAccountList( _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_oldNewAccountList(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
        Return result
    End Function
    
    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_oldNewAccountList( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_oldNewAccountList(transaction, return_value, p_accountheadid, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Full form for pr_x_r_oldNewAccountList. Its parameters have the same shape as
    ''' pr_x_r_nilBalance (account head id, error, debug), but the call goes to a different
    ''' procedure.
    ''' </summary>
    Public Shared Function pr_x_r_oldNewAccountList( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_accountheadid As Integer?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        
        Dim db As Database
        ' Resolving the Database on every call means nothing is cached between calls; each
        ' invocation reads the connection configuration through the factory.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_oldNewAccountList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An unset account head id is sent as NULL.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Whatever text the caller passes in [error] is sent to the procedure as the starting
        ' value of @error.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
		'Execute the query
		
		Try
		    cmd.CommandTimeout=ConfigManager.CommandTimeOut
		    Dim result As DataSet
            If transaction Is Nothing Then
                ' Without a transaction, ExecuteDataSet manages its own connection, so the Finally
                ' check below usually finds nothing left open.
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Read-back happens only on success; on failure the ByRef values keep what the caller
            ' passed.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
		Catch ex As Exception
            Throw ex
		Finally
		    ' Closing is conditional on both a non-Nothing connection and an open state, so a
		    ' command that never got a connection is skipped.
		    If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
		End Try
		
    End Function
    
    ''' <summary>
    ''' Default database and no transaction, for a date range given by p_fromdate and p_todate.
    ''' </summary>
    Public Shared Function pr_x_r_outwardBillOBCRealisation( _
            ByRef return_value As Integer?, _
            ByVal p_fromdate As DateTime?, _
            ByVal p_todate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_outwardBillOBCRealisation(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Named connection string, no transaction, same date range.
    ''' </summary>
    Public Shared Function pr_x_r_outwardBillOBCRealisation( _
            ByRef return_value As Integer?, _
            ByVal p_fromdate As DateTime?, _
            ByVal p_todate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_outwardBillOBCRealisation(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return result
    End Function
    
    ''' <summary>
    ''' Caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_outwardBillOBCRealisation( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_fromdate As DateTime?, _
            ByVal p_todate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_outwardBillOBCRealisation(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Full form for pr_x_r_outwardBillOBCRealisation. It is the only procedure here that takes two
    ''' date inputs.
    ''' </summary>
    Public Shared Function pr_x_r_outwardBillOBCRealisation( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_fromdate As DateTime?, _
            ByVal p_todate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_outwardBillOBCRealisation")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The from date and to date are mapped independently, so one end of the range can be NULL
        ' while the other is set. Nothing here checks that the from date precedes the to date;
        ' that is left to the procedure.
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The to date uses the same NULL rule as the from date.
        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The error text parameter follows the date inputs; since binding is by name, its position
        ' among the parameters does not matter to the procedure call.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
		'Execute the query
		
		Try
		    cmd.CommandTimeout=ConfigManager.CommandTimeOut
		    Dim result As DataSet
            If transaction Is Nothing Then
                ' Every result set the procedure returns becomes a table in the DataSet, in the
                ' order they are produced.
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
		Catch ex As Exception
            Throw ex
		Finally
		    ' Runs after both success and failure, so a private connection does not stay open when
		    ' the procedure raises an error.
		    If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
		End Try
		
    End Function
    
    ''' <summary>
    ''' Default database, no transaction, for a single date p_fordate.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollDetail( _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_passingScrollDetail(Nothing, return_value, p_fordate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollDetail( _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_passingScrollDetail(Nothing, return_value, p_fordate, [error], debug, connectionStringName)
        Return result
    End Function
    
    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollDetail( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_passingScrollDetail(transaction, return_value, p_fordate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Full form for pr_x_r_passingScrollDetail, taking one optional date.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollDetail( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_passingScrollDetail")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An unset date is sent as NULL, and how NULL is interpreted depends on the procedure.
        If p_fordate.HasValue Then
            db.AddParameter(cmd, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fordate)
        Else
            db.AddParameter(cmd, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
		'Execute the query
		
		Try
		    ' The configured timeout replaces the command's default before execution begins.
		    cmd.CommandTimeout=ConfigManager.CommandTimeOut
		    Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A non-NULL return code overwrites whatever the caller passed in return_value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            ' CStr converts the returned text. A NULL value is skipped by the check above, so CStr
            ' never sees DBNull.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
		Catch ex As Exception
            Throw ex
		Finally
		    If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
		End Try
		
    End Function
    
    ''' <summary>
    ''' Default database, no transaction, for a single date.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollStatement( _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_passingScrollStatement(Nothing, return_value, p_fordate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollStatement( _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_passingScrollStatement(Nothing, return_value, p_fordate, [error], debug, connectionStringName)
        Return result
    End Function
    
    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollStatement( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_passingScrollStatement(transaction, return_value, p_fordate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Full form for pr_x_r_passingScrollStatement. It has the same single-date shape as the detail
    ''' call above; only the procedure name differs.
    ''' </summary>
    Public Shared Function pr_x_r_passingScrollStatement( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_fordate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_passingScrollStatement")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The @p_forDate spelling must match the procedure's parameter name, since binding is by
        ' name.
        If p_fordate.HasValue Then
            db.AddParameter(cmd, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fordate)
        Else
            db.AddParameter(cmd, "@p_forDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
		'Execute the query
		
		Try
		    cmd.CommandTimeout=ConfigManager.CommandTimeOut
		    Dim result As DataSet
            ' The transaction choice here also decides who owns the connection's lifetime.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Integer?)
            End If
            ' A NULL @error leaves the caller's prior text in place.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return result
		Catch ex As Exception
            Throw ex
		Finally
		    ' The caller's transaction connection is never closed here.
		    If transaction Is Nothing Then
                If (Not cmd.Connection Is Nothing) AndAlso _
                cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
		End Try
		
    End Function
    
    ''' <summary>
    ''' Default database, no transaction, for an as-on date.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossDayBook( _
            ByRef return_value As Integer?, _
            ByVal p_asondate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        ' Forwards with Nothing for the transaction and the connection string name, so the default
        ' database and a private connection are used.
        Dim result As DataSet = pr_x_r_profitAndLossDayBook(Nothing, return_value, p_asondate, [error], debug, Nothing)
        Return result
    End Function
    
    ''' <summary>
    ''' Named connection string, no transaction, same as-on date.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossDayBook( _
            ByRef return_value As Integer?, _
            ByVal p_asondate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?, _
            ByVal connectionStringName As String) As DataSet
        Dim result As DataSet = pr_x_r_profitAndLossDayBook(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
        Return result
    End Function
    
    ''' <summary>
    ''' Caller's transaction with the default connection string name; the command runs on the
    ''' transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_r_profitAndLossDayBook( _
            ByVal transaction As DbTransaction, _
            ByRef return_value As Integer?, _
            ByVal p_asondate As DateTime?, _
            ByRef [error] As String, _
            ByVal debug As Boolean?) As DataSet
        Dim result As DataSet = pr_x_r_profitAndLossDayBook(transaction, return_value, p_asondate, [error], debug, Nothing)
        Return result
    End Function
    
End Class
