' Wraps stored procedures as shared functions that return each result set as a DataSet. For each
' procedure, the shorter overloads fill in Nothing for the transaction, the connection string
' name, or both, and forward to the overload that takes both. That overload picks a Database,
' builds a stored-procedure command, and maps each unset Nullable or Nothing input to DBNull. It
' then runs the command with or without the caller's transaction and copies the return value, and
' @error where the procedure has one, back through ByRef arguments. The connection is closed
' afterwards only when no transaction was supplied, because a supplied transaction's connection
' stays with the caller.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
	
	
	''' <summary>Execute stored procedure pr_sh_GetUsers 
	''' </summary>
    Public Shared Function pr_sh_GetUsers(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Passes Nothing as the connection string name, so the full overload uses the configured
		' default. The transaction passes through unchanged, and Nothing there means the call runs
		' on its own connection.
		return pr_sh_GetUsers(transaction, return_value, [error], debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetUsers 
	''' </summary>
    Public Shared Function pr_sh_GetUsers(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        ' The Database instance supplies the provider and connection that every later step depends
        ' on. That is why it is chosen before the command and its parameters are built.
        Dim db As Database
        
        ' Nothing and "" are treated the same way, and both select
        ' ConfigManager.ConnectionStringName. Any other string must be a name that DatabaseFactory
        ' can resolve from configuration, or CreateDatabase fails before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        ' GetStoredProcCommand returns a command whose CommandType is StoredProcedure. The
        ' parameters added below are matched to the procedure by name, so each name must match the
        ' procedure's own declaration.
        Dim command As DbCommand = db.GetStoredProcCommand(("pr_sh_GetUsers" _
                    + ""))
        ' With ReturnValue direction, the value passed in is not sent to the server. The parameter
        ' only reserves a slot that the procedure's RETURN fills, and the code reads that slot
        ' after execution.
        db.AddParameter(command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' @error is InputOutput, so the caller's current text is sent in and the procedure may
        ' overwrite it. The new text is read back after execution.
        db.AddParameter(command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Size can only be set after AddParameter, because the lookup by name needs the parameter
        ' to exist. A variable-length output needs a nonzero size, and this one lets at most 4000
        ' characters come back.
        command.Parameters("@error").Size = 4000
        ' An unset Nullable becomes DBNull so that the procedure receives SQL NULL. For example,
        ' debug = True sends true, while debug = Nothing sends NULL rather than false.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            
            ' The timeout comes from shared configuration and is set before execution so that it
            ' applies to this call. Every procedure wrapped here uses the same value.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            ' With no transaction, the library runs the command on a connection of its own. With a
            ' transaction, the command runs inside it and on the transaction's connection.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' Output and return parameters only hold their values once execution has finished,
            ' which is why they are read after ExecuteDataSet. The IsDBNull check leaves the
            ' caller's return_value as it was instead of trying to convert DBNull.
            If (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' If the procedure leaves @error as NULL, the caller's previous string is kept. For
            ' example, a caller that passed "" still holds "" afterwards.
            If (IsDBNull(db.GetParameterValue(command, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            ' Assigning to the function name stores the DataSet, and the Return after the Try
            ' block hands it back.
            pr_sh_GetUsers = result
        Catch e As System.Exception
            ' If execution fails, the copy-back lines above are skipped, so return_value and error
            ' keep the values the caller passed in. The Finally block runs before the exception
            ' leaves the method.
            Throw e
        Finally
            ' The connection is closed only when this method owns it. Inside a caller's
            ' transaction it stays open, so the caller can run more commands and then commit or
            ' roll back.
            If (transaction Is Nothing) Then
                If ((Not (command.Connection) Is Nothing) _
                            AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then
                    command.Connection.Close
                End If
            End If
        End Try
        
        Return pr_sh_GetUsers
	End Function
	
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListAlphabetically 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListAlphabetically(ByRef return_value As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Runs with no transaction and the default connection string name, since it forwards
		' Nothing for both.
		return pr_sh_GetVoterListAlphabetically(Nothing, return_value, [error], debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListAlphabetically 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListAlphabetically(ByRef return_value As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
		' Runs outside any transaction, against the named connection string, or the default if the
		' name is Nothing or "".
		return pr_sh_GetVoterListAlphabetically(Nothing, return_value, [error], debug, connectionStringName)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListAlphabetically 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListAlphabetically(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Runs inside the caller's transaction with the default connection string name.
		return pr_sh_GetVoterListAlphabetically(transaction, return_value, [error], debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListAlphabetically 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListAlphabetically(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        Dim db As Database
        
        If String.IsNullOrEmpty(connectionStringName) Then
            
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        ' Builds the same return, @error and debug parameters as pr_sh_GetUsers, because this
        ' procedure takes no other inputs.
        Dim command As DbCommand = db.GetStoredProcCommand(("pr_sh_GetVoterListAlphabetically" _
                    + ""))
        db.AddParameter(command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            ' Passing a transaction that belongs to another connection is not checked here, so any
            ' mismatch surfaces as an error from the library or the provider.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            If (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            ' @error is copied back only when the procedure leaves a non-NULL value in it.
            If (IsDBNull(db.GetParameterValue(command, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            pr_sh_GetVoterListAlphabetically = result
        Catch e As System.Exception
            Throw e
        Finally
            ' When a transaction was given, the method leaves the connection alone, including when
            ' an exception is on its way out.
            If (transaction Is Nothing) Then
                If ((Not (command.Connection) Is Nothing) _
                            AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then
                    command.Connection.Close
                End If
            End If
        End Try
        
        Return pr_sh_GetVoterListAlphabetically
	End Function
	
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListPinNoWise 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListPinNoWise(ByRef return_value As System.Nullable(Of  System.Int32), p_frompinno As System.Nullable(Of  System.Int32), p_topinno As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
        ' The pin-number bounds are forwarded unchanged, with Nothing for both the transaction and
        ' the connection string name.
        return pr_sh_GetVoterListPinNoWise(Nothing, return_value, p_frompinno, p_topinno, [error], debug,Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListPinNoWise 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListPinNoWise(ByRef return_value As System.Nullable(Of  System.Int32), p_frompinno As System.Nullable(Of  System.Int32), p_topinno As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        ' Runs outside any transaction against the named connection string, forwarding both
        ' pin-number bounds as they are.
        return pr_sh_GetVoterListPinNoWise(Nothing, return_value, p_frompinno, p_topinno, [error], debug,connectionStringName)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListPinNoWise 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListPinNoWise(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_frompinno As System.Nullable(Of  System.Int32), p_topinno As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
        ' Runs inside the caller's transaction with the default connection string name.
        return pr_sh_GetVoterListPinNoWise(transaction, return_value, p_frompinno, p_topinno, [error], debug,Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_GetVoterListPinNoWise 
	''' </summary>
    Public Shared Function pr_sh_GetVoterListPinNoWise(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_frompinno As System.Nullable(Of  System.Int32), p_topinno As System.Nullable(Of  System.Int32), ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        ' Same flow as the other full overloads, with two extra nullable integer inputs before
        ' @error.
        Dim db As Database
        
        If String.IsNullOrEmpty(connectionStringName) Then
            
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand(("pr_sh_GetVoterListPinNoWise" _
                    + ""))
        db.AddParameter(command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Each bound is mapped to a value or NULL on its own. For example, from 100 with to =
        ' Nothing sends @p_fromPinNo = 100 and @p_toPinNo = NULL. No range check happens here, so
        ' a from value greater than the to value reaches the procedure as given.
        If p_frompinno.HasValue Then
            db.AddParameter(command, "@p_fromPinNo", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_frompinno)
        Else
            db.AddParameter(command, "@p_fromPinNo", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_topinno.HasValue Then
            db.AddParameter(command, "@p_toPinNo", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_topinno)
        Else
            db.AddParameter(command, "@p_toPinNo", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is sent with the caller's current text and can come back changed, capped at 4000
        ' characters by the Size set next.
        db.AddParameter(command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            
            ' The shared timeout applies to the whole execution, including reading every result
            ' set into the DataSet.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' The return value is read from the parameter slot, separately from any rows the
            ' procedure selects into the DataSet.
            If (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If (IsDBNull(db.GetParameterValue(command, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            pr_sh_GetVoterListPinNoWise = result
        Catch e As System.Exception
            Throw e
        Finally
            ' Without a transaction, any connection still attached and open is closed so that it
            ' is not held after the call.
            If (transaction Is Nothing) Then
                If ((Not (command.Connection) Is Nothing) _
                            AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then
                    command.Connection.Close
                End If
            End If
        End Try
        
        Return pr_sh_GetVoterListPinNoWise
	End Function
	
	
	''' <summary>Execute stored procedure pr_sh_UserAuthorization 
	''' </summary>
    Public Shared Function pr_sh_UserAuthorization(ByRef return_value As System.Nullable(Of  System.Int32), username As System.String, userpassword As System.String, ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Forwards the user name and password as given, with Nothing for the transaction and the
		' connection string name.
		return pr_sh_UserAuthorization(Nothing, return_value, username, userpassword, [error], debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_UserAuthorization 
	''' </summary>
    Public Shared Function pr_sh_UserAuthorization(ByRef return_value As System.Nullable(Of  System.Int32), username As System.String, userpassword As System.String, ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
		' Runs outside any transaction, against the named connection string or the default.
		return pr_sh_UserAuthorization(Nothing, return_value, username, userpassword, [error], debug, connectionStringName)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_UserAuthorization 
	''' </summary>
    Public Shared Function pr_sh_UserAuthorization(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), username As System.String, userpassword As System.String, ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Runs inside the caller's transaction with the default connection string name.
		return pr_sh_UserAuthorization(transaction, return_value, username, userpassword, [error], debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sh_UserAuthorization 
	''' </summary>
    Public Shared Function pr_sh_UserAuthorization(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), username As System.String, userpassword As System.String, ByRef [error] As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        ' Builds a command with two bounded ANSI text inputs, then runs it like the other full
        ' overloads.
        Dim db As Database
        
        If String.IsNullOrEmpty(connectionStringName) Then
            
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand(("pr_sh_UserAuthorization" _
                    + ""))
        db.AddParameter(command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Only Nothing is mapped to NULL. An empty string "" is not Nothing, so it is sent as
        ' empty text.
        If (username Is Nothing) Then
            db.AddParameter(command, "@userName", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(command, "@userName", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, username)
        End If
        ' Set after the Add so that the named parameter exists. It bounds @userName to 20
        ' characters.
        command.Parameters("@userName").Size = 20
        ' The password follows the same Nothing-to-NULL rule and is sent as the text the caller
        ' passed.
        If (userpassword Is Nothing) Then
            db.AddParameter(command, "@userPassword", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(command, "@userPassword", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, userpassword)
        End If
        ' Bounds @userPassword to 20 characters, set after the parameter has been added.
        command.Parameters("@userPassword").Size = 20
        db.AddParameter(command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' return_value is updated only when the procedure actually set a return value.
            ' Otherwise the caller's value is kept.
            If (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            If (IsDBNull(db.GetParameterValue(command, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            pr_sh_UserAuthorization = result
        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is closed only for calls made outside a transaction.
            If (transaction Is Nothing) Then
                If ((Not (command.Connection) Is Nothing) _
                            AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then
                    command.Connection.Close
                End If
            End If
        End Try
        
        Return pr_sh_UserAuthorization
	End Function
	
	
	''' <summary>Execute stored procedure pr_sms_ChequeStop 
	''' </summary>
    Public Shared Function pr_sms_ChequeStop(ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' This procedure takes no @error parameter, so return_value is the only ByRef argument.
		' The call forwards Nothing for the transaction and the connection string name.
		return pr_sms_ChequeStop(Nothing, return_value, p_mobilenumber, p_chequenumber, debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_ChequeStop 
	''' </summary>
    Public Shared Function pr_sms_ChequeStop(ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
		' Runs outside any transaction, against the named connection string or the default.
		return pr_sms_ChequeStop(Nothing, return_value, p_mobilenumber, p_chequenumber, debug, connectionStringName)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_ChequeStop 
	''' </summary>
    Public Shared Function pr_sms_ChequeStop(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Runs inside the caller's transaction with the default connection string name.
		return pr_sms_ChequeStop(transaction, return_value, p_mobilenumber, p_chequenumber, debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_ChequeStop 
	''' </summary>
    Public Shared Function pr_sms_ChequeStop(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        ' Unlike the pr_sh_ procedures, this one builds no @error parameter, so errors from the
        ' procedure reach the caller only through return_value, the DataSet or an exception.
        Dim db As Database
        
        If String.IsNullOrEmpty(connectionStringName) Then
            
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand(("pr_sms_ChequeStop" _
                    + ""))
        db.AddParameter(command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A Nothing mobile number is sent as NULL, while any other string is sent as given.
        If (p_mobilenumber Is Nothing) Then
            db.AddParameter(command, "@p_mobileNumber", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(command, "@p_mobileNumber", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_mobilenumber)
        End If
        ' Set after the Add so the lookup by name succeeds. The mobile number is declared as
        ' fixed-length ANSI text of size 13.
        command.Parameters("@p_mobileNumber").Size = 13
        ' An unset cheque number becomes NULL. For example, p_chequenumber = 42 sends 42, while
        ' Nothing sends NULL.
        If p_chequenumber.HasValue Then
            db.AddParameter(command, "@p_chequeNumber", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(command, "@p_chequeNumber", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If debug.HasValue Then
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' The return value is the only output read back, because this command has no @error
            ' parameter.
            If (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            pr_sms_ChequeStop = result
        Catch e As System.Exception
            Throw e
        Finally
            ' The connection is closed only when no transaction was supplied.
            If (transaction Is Nothing) Then
                If ((Not (command.Connection) Is Nothing) _
                            AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then
                    command.Connection.Close
                End If
            End If
        End Try
        
        Return pr_sms_ChequeStop
	End Function
	
	
	''' <summary>Execute stored procedure pr_sms_GetBalance 
	''' </summary>
    Public Shared Function pr_sms_GetBalance(ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Forwards Nothing for the transaction and the connection string name, so the default
		' database is used.
		return pr_sms_GetBalance(Nothing, return_value, p_mobilenumber, debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_GetBalance 
	''' </summary>
    Public Shared Function pr_sms_GetBalance(ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
		' Runs outside any transaction, against the named connection string or the default.
		return pr_sms_GetBalance(Nothing, return_value, p_mobilenumber, debug, connectionStringName)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_GetBalance 
	''' </summary>
    Public Shared Function pr_sms_GetBalance(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Runs inside the caller's transaction with the default connection string name.
		return pr_sms_GetBalance(transaction, return_value, p_mobilenumber, debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_GetBalance 
	''' </summary>
    Public Shared Function pr_sms_GetBalance(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
        ' Takes the mobile number and debug inputs plus the return value, with no @error
        ' parameter.
        Dim db As Database
        
        If String.IsNullOrEmpty(connectionStringName) Then
            
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand = db.GetStoredProcCommand(("pr_sms_GetBalance" _
                    + ""))
        db.AddParameter(command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A Nothing mobile number becomes NULL, and a non-Nothing one is sent as fixed-length ANSI
        ' text of size 13.
        If (p_mobilenumber Is Nothing) Then
            db.AddParameter(command, "@p_mobileNumber", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        Else
            db.AddParameter(command, "@p_mobileNumber", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_mobilenumber)
        End If
        command.Parameters("@p_mobileNumber").Size = 13
        If debug.HasValue Then
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' When the procedure sets no return value, the caller's return_value is left as it
            ' was.
            If (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) = False) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32))
            End If
            pr_sms_GetBalance = result
        Catch e As System.Exception
            Throw e
        Finally
            ' Leaves the connection open when it belongs to the caller's transaction, and closes
            ' it otherwise.
            If (transaction Is Nothing) Then
                If ((Not (command.Connection) Is Nothing) _
                            AndAlso (command.Connection.State = System.Data.ConnectionState.Open)) Then
                    command.Connection.Close
                End If
            End If
        End Try
        
        ' Returns the DataSet filled by ExecuteDataSet, which may hold several tables if the
        ' procedure selects more than once.
        Return pr_sms_GetBalance
	End Function
	
	
	''' <summary>Execute stored procedure pr_sms_GetChequeStatus 
	''' </summary>
    Public Overloads Shared Function pr_sms_GetChequeStatus(ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' This procedure takes no @error parameter, so return_value is the only ByRef argument.
		' The call forwards Nothing for the transaction and the connection string name.
		return pr_sms_GetChequeStatus(Nothing, return_value, p_mobilenumber, p_chequenumber, debug, Nothing)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_GetChequeStatus 
	''' </summary>
    Public Overloads Shared Function pr_sms_GetChequeStatus(ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean), connectionStringName As String) As System.Data.DataSet
        
		' Runs outside any transaction, forwarding the mobile number, cheque number and debug flag
		' with the given connection string name.
		return pr_sms_GetChequeStatus(Nothing, return_value, p_mobilenumber, p_chequenumber, debug, connectionStringName)
	End Function
	
	''' <summary>Execute stored procedure pr_sms_GetChequeStatus 
	''' </summary>
    Public Overloads Shared Function pr_sms_GetChequeStatus(transaction As DbTransaction, ByRef return_value As System.Nullable(Of  System.Int32), p_mobilenumber As System.String, p_chequenumber As System.Nullable(Of  System.Int32), debug As System.Nullable(Of  System.Boolean)) As System.Data.DataSet
        
		' Runs inside the caller's transaction with the default connection string name, forwarding
		' the mobile number, cheque number and debug flag unchanged.
		return pr_sms_GetChequeStatus(transaction, return_value, p_mobilenumber, p_chequenumber, debug, Nothing)
	End Function
	
End Class
