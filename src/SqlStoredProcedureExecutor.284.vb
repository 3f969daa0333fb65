' Wraps stored procedures in static functions that return each procedure's result sets as a
' DataSet and copy the return code, the error text and any other output parameters back into ByRef
' arguments. Each procedure has overloads that supply Nothing for the transaction or the
' connection string name and pass everything on to the overload that takes both. That full
' overload picks a Database from the connection string name, or from
' ConfigManager.ConnectionStringName when none is given. It then builds the command with typed
' parameters, runs it with ExecuteDataSet, inside the caller's transaction when one is passed, and
' reads the outputs back. The command timeout comes from ConfigManager for every call, and a
' connection is closed afterwards only when no transaction was supplied.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_getUnRealisedLedgerEntries"

	''' <summary>
	''' Runs pr_x_getUnRealisedLedgerEntries and returns its result sets. return_value and [error]
	''' are in-out: each keeps the caller's value unless the procedure sends back a non-null one. A
	''' Nothing from, to, entry type or debug argument is sent as SQL NULL, so the procedure's own
	''' NULL handling decides the effect, for example an open-ended date range. Passing a
	''' transaction runs the call on that transaction's connection and leaves that connection open.
	''' Nothing or an empty connectionStringName selects the configured default database.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntries( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet



		' db is chosen once per call and is used both to build and to run the command, so the
		' parameter conventions come from the provider behind that connection string.
		Dim db As Database = Nothing
		Dim result__ As DataSet

        ' IsNullOrEmpty treats "" the same as Nothing, so neither can select a named connection.
        ' Both fall back to the name held in ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		' The procedure name must match the database object exactly, because the command runs it
		' as a stored procedure and not as SQL text.
		Dim cmd__ As DbCommand = db.GetStoredProcCommand("pr_x_getUnRealisedLedgerEntries")
		 ' A ReturnValue parameter is filled by the server from the procedure's RETURN statement,
		 ' so the incoming return_value only seeds the parameter and has no effect on the call.
		 db.AddParameter(cmd__, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			
		' Nullable(Of DateTime) set to Nothing is mapped to DBNull.Value, since ADO.NET sends
		' DBNull and not Nothing as SQL NULL. Otherwise the boxed date is passed.
		If p_fromdate Is Nothing Then
			 db.AddParameter(cmd__, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		End If
		
		If p_todate Is Nothing Then
			 db.AddParameter(cmd__, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		End If
		
		' An entry type of Nothing becomes SQL NULL. An empty string is not Nothing, so it is sent
		' as an empty varchar, which the procedure may treat differently from NULL.
		If p_entrytype Is Nothing Then
			 db.AddParameter(cmd__, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_entrytype)
		End If
		 ' The fixed size must be set after the parameter exists, because the lookup is by name.
		 ' With SqlClient, an entry type longer than 50 characters is cut to its first 50
		 ' characters before it is sent.
		 cmd__.Parameters("@p_EntryType").Size = 50 
		 ' [error] goes in as the initial value and comes back out, so text the caller places here
		 ' reaches the procedure as its @error input.
		 db.AddParameter(cmd__, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			
		 ' String parameters that return output need an explicit size. 4000 is the most error text
		 ' that can come back, and longer text is cut to that length.
		 cmd__.Parameters("@error").Size = 4000 
		' debug follows the same Nothing-to-DBNull mapping as the other optional inputs. True or
		' False is sent as a bit.
		If debug Is Nothing Then
			 db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
    Try
            ' The timeout is set inside the Try, so a failing ConfigManager lookup is handled by
            ' the same Catch and Finally as the execution.
            cmd__.CommandTimeout = ConfigManager.CommandTimeOut
        
		    ' Without a transaction, the Database manages its own connection. With one, the
		    ' command must run on the transaction's connection or the provider rejects it.
		    If transaction Is Nothing Then
            result__ = db.ExecuteDataSet(cmd__)
        Else
                result__ = db.ExecuteDataSet(cmd__, transaction)
        End If		
		' Output and return values can be read once ExecuteDataSet has filled every result set, so
		' these reads must stay after the execute call. A DBNull leaves the caller's previous
		' value in place.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd__, "@RETURN_VALUE"), Nullable(Of Int32))
		End If
		
		' The same rule applies to the error text: if the caller passed "old" and the procedure
		' leaves @error NULL, [error] is still "old" after the call.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd__, "@error"), String)
		End If
		
    Catch ex As Exception
        Throw ex
    Finally
		   ' A connection that belongs to a caller's transaction is never closed here, because
		   ' closing it would end that transaction. Only a connection still open on a call without
		   ' a transaction is closed.
		   If transaction Is Nothing AndAlso cmd__.Connection IsNot Nothing AndAlso cmd__.Connection.State = ConnectionState.Open Then
			    cmd__.Connection.Close()
		   End If
		End Try
        
        ' Reached only when the execute succeeded, because any exception leaves through the Catch,
        ' so result__ is always assigned here.
        Return result__

    End Function

#End Region


#Region "pr_x_getUnRealisedLedgerEntriesCredit"
     
    ''' <summary>
    ''' Shortest form: no transaction and the default connection string, both passed on as Nothing.
    ''' </summary>
    Public Shared Function pr_x_getUnRealisedLedgerEntriesCredit( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		   ) As DataSet

        ' Passing Nothing for the connection string name makes the full overload use
        ' ConfigManager.ConnectionStringName.
        Return pr_x_getUnRealisedLedgerEntriesCredit(Nothing, _
			return_value, _
			p_fromdate, _
			p_todate, _
			p_entrytype, _
			[error], _
			debug, Nothing)


    End Function


	''' <summary>
	''' Names a connection string but runs without a transaction, so the full overload manages and
	''' closes its own connection.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntriesCredit( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet

        ' The ByRef arguments are passed through ByRef, so output values set by the full overload
        ' reach this caller's variables.
        Return pr_x_getUnRealisedLedgerEntriesCredit(Nothing, _
			return_value, _
			p_fromdate, _
			p_todate, _
			p_entrytype, _
			[error], _
			debug, connectionStringName)


    End Function


	''' <summary>
	''' Runs inside the caller's transaction on the default connection string. The caller keeps
	''' ownership of the transaction and must commit or roll it back.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntriesCredit( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		 ) As DataSet

        ' Passing Nothing for the connection string name selects the configured default database,
        ' which should be the one the transaction's connection points to.
        Return pr_x_getUnRealisedLedgerEntriesCredit(transaction, _
			return_value, _
			p_fromdate, _
			p_todate, _
			p_entrytype, _
			[error], _
			debug, Nothing)

    End Function


	''' <summary>
	''' Same flow as pr_x_getUnRealisedLedgerEntries with an identical parameter list, aimed at
	''' pr_x_getUnRealisedLedgerEntriesCredit. The date range, entry type and debug inputs are NULL
	''' when Nothing, and return_value and [error] are overwritten only by non-null outputs.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntriesCredit( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet



		' db and the command are local to each call, so concurrent calls share only the static
		' configuration read from ConfigManager.
		Dim db As Database = Nothing
		Dim result__ As DataSet

        ' "" and Nothing both fall back to the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		' Only the procedure name differs from the ledger-entries method, so parameter names and
		' sizes must match this procedure's declaration.
		Dim cmd__ As DbCommand = db.GetStoredProcCommand("pr_x_getUnRealisedLedgerEntriesCredit")
		 ' The server sets the return code, so the value passed in for return_value is never used
		 ' by the procedure.
		 db.AddParameter(cmd__, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			
		' A missing from-date is sent as SQL NULL rather than as a default DateTime such as
		' DateTime.MinValue.
		If p_fromdate Is Nothing Then
			 db.AddParameter(cmd__, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		End If
		
		If p_todate Is Nothing Then
			 db.AddParameter(cmd__, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		End If
		
		If p_entrytype Is Nothing Then
			 db.AddParameter(cmd__, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_entrytype)
		End If
		 ' Entry type strings longer than 50 characters are cut to 50 by SqlClient before reaching
		 ' the procedure.
		 cmd__.Parameters("@p_EntryType").Size = 50 
		 db.AddParameter(cmd__, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			
		 ' The error output is capped at 4000 characters. A longer message from the procedure
		 ' comes back truncated.
		 cmd__.Parameters("@error").Size = 4000 
		If debug Is Nothing Then
			 db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
    Try
            cmd__.CommandTimeout = ConfigManager.CommandTimeOut
        
		    ' Without a transaction the call runs on its own connection. With one, it joins the
		    ' caller's unit of work, and its changes or locks last until the caller ends that
		    ' transaction.
		    If transaction Is Nothing Then
            result__ = db.ExecuteDataSet(cmd__)
        Else
                result__ = db.ExecuteDataSet(cmd__, transaction)
        End If		
		' Read after the result sets are filled. A NULL return code keeps whatever return_value
		' held before the call.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd__, "@RETURN_VALUE"), Nullable(Of Int32))
		End If
		
		If Not IsDBNull(db.GetParameterValue(cmd__, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd__, "@error"), String)
		End If
		
    Catch ex As Exception
        Throw ex
    Finally
		   ' Skipped whenever a transaction was passed, so that the transaction's connection stays
		   ' usable for the caller's later commands.
		   If transaction Is Nothing AndAlso cmd__.Connection IsNot Nothing AndAlso cmd__.Connection.State = ConnectionState.Open Then
			    cmd__.Connection.Close()
		   End If
		End Try
        
        ' Returns the DataSet built by ExecuteDataSet, one DataTable for each result set the
        ' procedure produced.
        Return result__

    End Function

#End Region


#Region "pr_x_getUnRealisedLedgerEntriesDebit"
     
    ''' <summary>
    ''' Debit counterpart of the credit wrappers: default connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_getUnRealisedLedgerEntriesDebit( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		   ) As DataSet

        ' Nothing for the transaction means the full overload both opens and releases its own
        ' connection.
        Return pr_x_getUnRealisedLedgerEntriesDebit(Nothing, _
			return_value, _
			p_fromdate, _
			p_todate, _
			p_entrytype, _
			[error], _
			debug, Nothing)


    End Function


	''' <summary>
	''' Targets a named connection string without a transaction.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntriesDebit( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet

        ' Forwards the ByRef outputs unchanged, so whatever the full overload writes reaches the
        ' caller's variables.
        Return pr_x_getUnRealisedLedgerEntriesDebit(Nothing, _
			return_value, _
			p_fromdate, _
			p_todate, _
			p_entrytype, _
			[error], _
			debug, connectionStringName)


    End Function


	''' <summary>
	''' Runs on the caller's transaction using the configured default connection string.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntriesDebit( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		 ) As DataSet

        ' A connection string name of Nothing falls back to ConfigManager.ConnectionStringName in
        ' the full overload.
        Return pr_x_getUnRealisedLedgerEntriesDebit(transaction, _
			return_value, _
			p_fromdate, _
			p_todate, _
			p_entrytype, _
			[error], _
			debug, Nothing)

    End Function


	''' <summary>
	''' Same parameter contract as the credit version: nullable inputs are mapped to SQL NULL, and
	''' return_value and [error] are written back only when the procedure returns non-null values.
	''' </summary>
	Public Shared Function pr_x_getUnRealisedLedgerEntriesDebit( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_fromdate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_todate As Nullable(Of DateTime) _
		    													, _
		     ByVal p_entrytype As String _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet



		Dim db As Database = Nothing
		Dim result__ As DataSet

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		' Builds a stored procedure command for pr_x_getUnRealisedLedgerEntriesDebit. The
		' parameter names below must match that procedure exactly.
		Dim cmd__ As DbCommand = db.GetStoredProcCommand("pr_x_getUnRealisedLedgerEntriesDebit")
		 db.AddParameter(cmd__, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			
		If p_fromdate Is Nothing Then
			 db.AddParameter(cmd__, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		End If
		
		If p_todate Is Nothing Then
			 db.AddParameter(cmd__, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		End If
		
		If p_entrytype Is Nothing Then
			 db.AddParameter(cmd__, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_EntryType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_entrytype)
		End If
		 ' With SqlClient, an entry type over 50 characters is sent as its first 50 characters.
		 cmd__.Parameters("@p_EntryType").Size = 50 
		 db.AddParameter(cmd__, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			
		 cmd__.Parameters("@error").Size = 4000 
		If debug Is Nothing Then
			 db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
    Try
            cmd__.CommandTimeout = ConfigManager.CommandTimeOut
        
		    ' The transaction decides the connection. Without one, the Database supplies and
		    ' manages the connection for this single call.
		    If transaction Is Nothing Then
            result__ = db.ExecuteDataSet(cmd__)
        Else
                result__ = db.ExecuteDataSet(cmd__, transaction)
        End If		
		If Not IsDBNull(db.GetParameterValue(cmd__, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd__, "@RETURN_VALUE"), Nullable(Of Int32))
		End If
		
		' [error] keeps its incoming value when the procedure returns NULL for @error.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd__, "@error"), String)
		End If
		
    Catch ex As Exception
        Throw ex
    Finally
		   ' Only connections not owned by a caller's transaction are closed.
		   If transaction Is Nothing AndAlso cmd__.Connection IsNot Nothing AndAlso cmd__.Connection.State = ConnectionState.Open Then
			    cmd__.Connection.Close()
		   End If
		End Try
        
        Return result__

    End Function

#End Region


#Region "pr_x_getWorkingDate"
     
    ''' <summary>
    ''' Shortest overload for pr_x_getWorkingDate, which takes only the error and debug parameters
    ''' besides the return code.
    ''' </summary>
    Public Shared Function pr_x_getWorkingDate( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		   ) As DataSet

        ' Forwards Nothing for both the transaction and the connection string name.
        Return pr_x_getWorkingDate(Nothing, _
			return_value, _
			[error], _
			debug, Nothing)


    End Function


	''' <summary>
	''' Uses the named connection string without a transaction.
	''' </summary>
	Public Shared Function pr_x_getWorkingDate( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet

        Return pr_x_getWorkingDate(Nothing, _
			return_value, _
			[error], _
			debug, connectionStringName)


    End Function


	''' <summary>
	''' Runs in the caller's transaction against the default connection string.
	''' </summary>
	Public Shared Function pr_x_getWorkingDate( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		 ) As DataSet

        Return pr_x_getWorkingDate(transaction, _
			return_value, _
			[error], _
			debug, Nothing)

    End Function


	''' <summary>
	''' Runs pr_x_getWorkingDate. Its only data comes back through the DataSet and the return code,
	''' while [error] carries the procedure's error text both ways.
	''' </summary>
	Public Shared Function pr_x_getWorkingDate( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet



		Dim db As Database = Nothing
		Dim result__ As DataSet

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		' No date or id inputs are added for this procedure, so its parameter list is
		' @RETURN_VALUE, @error and @debug.
		Dim cmd__ As DbCommand = db.GetStoredProcCommand("pr_x_getWorkingDate")
		 ' The incoming return_value only seeds the parameter. The server replaces it with the
		 ' procedure's RETURN code.
		 db.AddParameter(cmd__, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			
		 ' [error] is sent as the input value of @error and replaced afterwards only if the
		 ' procedure returns non-null text.
		 db.AddParameter(cmd__, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			
		 ' Without this size, SqlClient rejects a string output parameter. 4000 also limits how
		 ' much error text comes back.
		 cmd__.Parameters("@error").Size = 4000 
		If debug Is Nothing Then
			 db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
    Try
            cmd__.CommandTimeout = ConfigManager.CommandTimeOut
        
		    If transaction Is Nothing Then
            result__ = db.ExecuteDataSet(cmd__)
        Else
                result__ = db.ExecuteDataSet(cmd__, transaction)
        End If		
		' Read only after ExecuteDataSet has consumed every result set, so the return value is
		' available.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd__, "@RETURN_VALUE"), Nullable(Of Int32))
		End If
		
		If Not IsDBNull(db.GetParameterValue(cmd__, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd__, "@error"), String)
		End If
		
    Catch ex As Exception
        Throw ex
    Finally
		   ' The caller's transaction keeps its connection open. Only a connection opened for a
		   ' call without a transaction is closed here.
		   If transaction Is Nothing AndAlso cmd__.Connection IsNot Nothing AndAlso cmd__.Connection.State = ConnectionState.Open Then
			    cmd__.Connection.Close()
		   End If
		End Try
        
        Return result__

    End Function

#End Region


#Region "pr_x_getWorkingDateInfo"
     
    ''' <summary>
    ''' Wrapper without transaction or connection string for pr_x_getWorkingDateInfo, which returns
    ''' a session number, a working date id and a working date through ByRef arguments.
    ''' </summary>
    Public Shared Function pr_x_getWorkingDateInfo( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_orgelementid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_currentsessionno As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdateid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdate As Nullable(Of DateTime) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		   ) As DataSet

        ' All three ByRef outputs are forwarded as ByRef, so the values filled in by the full
        ' overload reach the caller.
        Return pr_x_getWorkingDateInfo(Nothing, _
			return_value, _
			p_orgelementid, _
			p_out_currentsessionno, _
			p_out_workingdateid, _
			p_out_workingdate, _
			[error], _
			debug, Nothing)


    End Function


	''' <summary>
	''' Named connection string, no transaction.
	''' </summary>
	Public Shared Function pr_x_getWorkingDateInfo( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_orgelementid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_currentsessionno As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdateid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdate As Nullable(Of DateTime) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet

        Return pr_x_getWorkingDateInfo(Nothing, _
			return_value, _
			p_orgelementid, _
			p_out_currentsessionno, _
			p_out_workingdateid, _
			p_out_workingdate, _
			[error], _
			debug, connectionStringName)


    End Function


	''' <summary>
	''' Caller's transaction, default connection string.
	''' </summary>
	Public Shared Function pr_x_getWorkingDateInfo( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_orgelementid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_currentsessionno As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdateid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdate As Nullable(Of DateTime) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		 ) As DataSet

        Return pr_x_getWorkingDateInfo(transaction, _
			return_value, _
			p_orgelementid, _
			p_out_currentsessionno, _
			p_out_workingdateid, _
			p_out_workingdate, _
			[error], _
			debug, Nothing)

    End Function


	''' <summary>
	''' Runs pr_x_getWorkingDateInfo for one org element id, or for SQL NULL when p_orgelementid is
	''' Nothing. Each ByRef output keeps its incoming value unless the procedure returns a non-null
	''' value for it, so callers should reset them beforehand if a stale value would mislead.
	''' </summary>
	Public Shared Function pr_x_getWorkingDateInfo( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_orgelementid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_currentsessionno As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdateid As Nullable(Of Int32) _
		    													, _
		    ByRef p_out_workingdate As Nullable(Of DateTime) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet



		Dim db As Database = Nothing
		Dim result__ As DataSet

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

		' The three output parameters below are InputOutput rather than Output, so the caller's
		' current values are sent to the procedure as inputs too.
		Dim cmd__ As DbCommand = db.GetStoredProcCommand("pr_x_getWorkingDateInfo")
		 db.AddParameter(cmd__, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
			
		' Nothing maps to SQL NULL. Any Int32, including 0, is sent as that number.
		If p_orgelementid Is Nothing Then
			 db.AddParameter(cmd__, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		End If
		
		 ' The incoming session number goes in as the parameter's starting value and is read back
		 ' after execution. A NULL result leaves the caller's value unchanged.
		 db.AddParameter(cmd__, "@p_out_currentSessionNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_currentsessionno)
			
		 db.AddParameter(cmd__, "@p_out_workingDateId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_workingdateid)
			
		 ' A DateTime output needs no Size, unlike the AnsiString @error parameter, because its
		 ' length is fixed.
		 db.AddParameter(cmd__, "@p_out_workingDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_workingdate)
			
		 db.AddParameter(cmd__, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
			
		 cmd__.Parameters("@error").Size = 4000 
		If debug Is Nothing Then
			 db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
			Else
			db.AddParameter(cmd__, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		End If
		
    Try
            cmd__.CommandTimeout = ConfigManager.CommandTimeOut
        
		    If transaction Is Nothing Then
            result__ = db.ExecuteDataSet(cmd__)
        Else
                result__ = db.ExecuteDataSet(cmd__, transaction)
        End If		
		If Not IsDBNull(db.GetParameterValue(cmd__, "@RETURN_VALUE")) Then
			return_value = CType(db.GetParameterValue(cmd__, "@RETURN_VALUE"), Nullable(Of Int32))
		End If
		
		' Each output is checked for DBNull before conversion, because converting DBNull to
		' Nullable(Of Int32) would throw. For example, if the procedure leaves the session number
		' NULL and the caller passed 7, the caller still holds 7.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@p_out_currentSessionNo")) Then
			p_out_currentsessionno = CType(db.GetParameterValue(cmd__, "@p_out_currentSessionNo"), Nullable(Of Int32))
		End If
		
		If Not IsDBNull(db.GetParameterValue(cmd__, "@p_out_workingDateId")) Then
			p_out_workingdateid = CType(db.GetParameterValue(cmd__, "@p_out_workingDateId"), Nullable(Of Int32))
		End If
		
		' Same guard for the working date: a NULL date keeps the caller's previous Nullable(Of
		' DateTime) value.
		If Not IsDBNull(db.GetParameterValue(cmd__, "@p_out_workingDate")) Then
			p_out_workingdate = CType(db.GetParameterValue(cmd__, "@p_out_workingDate"), Nullable(Of DateTime))
		End If
		
		If Not IsDBNull(db.GetParameterValue(cmd__, "@error")) Then
			[error] = CType(db.GetParameterValue(cmd__, "@error"), String)
		End If
		
    Catch ex As Exception
        Throw ex
    Finally
		   ' Closing is skipped when a transaction was passed, so the caller can keep using that
		   ' transaction's connection.
		   If transaction Is Nothing AndAlso cmd__.Connection IsNot Nothing AndAlso cmd__.Connection.State = ConnectionState.Open Then
			    cmd__.Connection.Close()
		   End If
		End Try
        
        Return result__

    End Function

#End Region


#Region "pr_x_getYearPartOnly"
     
    ''' <summary>
    ''' Shortest overload for pr_x_getYearPartOnly: no transaction and the default connection
    ''' string, with p_financialyearid sent on unchanged.
    ''' </summary>
    Public Shared Function pr_x_getYearPartOnly( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_financialyearid As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		   ) As DataSet

        ' Forwards Nothing for both the transaction and the connection string name, so the
        ' configured default database is used.
        Return pr_x_getYearPartOnly(Nothing, _
			return_value, _
			p_financialyearid, _
			[error], _
			debug, Nothing)


    End Function


	''' <summary>
	''' Named connection string without a transaction. The ByRef return_value and [error] are passed
	''' through so that outputs reach the caller.
	''' </summary>
	Public Shared Function pr_x_getYearPartOnly( _
		      ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_financialyearid As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		  , ByVal connectionStringName As String) As DataSet

        ' A connection string name of Nothing or "" still resolves to the configured default
        ' wherever IsNullOrEmpty is checked.
        Return pr_x_getYearPartOnly(Nothing, _
			return_value, _
			p_financialyearid, _
			[error], _
			debug, connectionStringName)


    End Function


	''' <summary>
	''' Runs with the caller's transaction and the default connection string, so the caller must
	''' commit or roll back afterwards.
	''' </summary>
	Public Shared Function pr_x_getYearPartOnly( _
	    ByVal transaction As DbTransaction, _
		  ByRef return_value As Nullable(Of Int32) _
		    													, _
		     ByVal p_financialyearid As Nullable(Of Int32) _
		    													, _
		    ByRef [error] As String _
		    													, _
		     ByVal debug As Nullable(Of Boolean) _
		 ) As DataSet

        ' Hands the transaction on with Nothing for the connection string name, so the database
        ' comes from ConfigManager.ConnectionStringName.
        Return pr_x_getYearPartOnly(transaction, _
			return_value, _
			p_financialyearid, _
			[error], _
			debug, Nothing)

    End Function

#End Region


End Class
