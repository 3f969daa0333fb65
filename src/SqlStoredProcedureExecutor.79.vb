' Adds shared methods to the SqlStoredProcedureExecutor partial class. Each method runs one named
' stored procedure and returns its result sets as a DataSet. For each procedure, the shorter
' overloads forward to a full overload and pass Nothing for the transaction, the connection string
' name, or both. The full overload first chooses a Database from the given or configured
' connection string name. It then builds a stored-procedure command with a return-status
' parameter, nullable inputs mapped to DBNull, a 4000-character InputOutput error text and a debug
' flag, and runs it inside or outside the caller's transaction. Afterwards it copies the status
' and error text back through ByRef arguments, and it closes the connection only when no
' transaction was supplied.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor


#Region "pr_d_getDepositSchemeByAccountHeadId()"


	''' <summary>
	''' pr_d_getDepositSchemeByAccountHeadId
	''' </summary>
	
	Public Overloads Shared Function pr_d_getDepositSchemeByAccountHeadId(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                     , 
            p_accountheadid As Nullable(Of Int32)                                                     , ByRef  [error] As String                                                     , 
            debug As Nullable(Of Boolean)                                                    , ByVal connectionStringName As String) As DataSet
        
            ' Chooses which configured database this call uses. A null or empty
            ' connectionStringName selects ConfigManager.ConnectionStringName, so a caller never
            ' has to know the default name.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 ' DatabaseFactory.CreateDatabase resolves the name against the configured
                 ' connection strings and returns the Enterprise Library Database for that
                 ' provider. Because this runs before the Try block, a failure here leaves no
                 ' connection to clean up.
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' GetStoredProcCommand creates a command with CommandType StoredProcedure and the
            ' procedure name as its text. No connection is attached yet, and every parameter below
            ' is added to this one command object.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_d_getDepositSchemeByAccountHeadId")
          
 			' The ReturnValue slot receives the procedure's RETURN status. The current
 			' return_value is only an initial value, and it is replaced after execution unless the
 			' status comes back NULL.
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
			' Nullable inputs are translated explicitly: a value is sent as is, and Nothing is
			' sent as DBNull.Value so that the procedure receives SQL NULL. For example,
			' p_accountheadid = 17 sends 17, while p_accountheadid = Nothing sends NULL.
			If (p_accountheadid IsNot Nothing) Then
	            db.AddParameter(p_Result, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
	        Else
				db.AddParameter(p_Result, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If
 			' @Error is InputOutput, so whatever text the caller holds in [error] goes in as the
 			' starting value, and the procedure may overwrite it. AnsiString binds it as a
 			' non-Unicode string.
 			db.AddParameter(p_Result, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			' Variable-length output parameters need an explicit size to hold returned text, and
			' 4000 sets that buffer. The name used in this lookup must match the name given to
			' AddParameter above, character for character.
			p_Result.Parameters("@Error").Size = 4000
			' @Debug uses the same null mapping as the id: True or False is passed through, and
			' Nothing becomes SQL NULL.
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            ' Only execution and output reading sit inside the Try block. The Finally cleanup
            ' therefore covers every path after the command may have been given a connection.
            Try            
				' The timeout is read from ConfigManager.CommandTimeOut, not from any argument.
				' Each full overload here reads the same setting, so a slow procedure can only be
				' given more time there.
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				' Without a transaction, ExecuteDataSet opens a connection from the Database for
				' this call. With one, it runs the command on the transaction's connection, so the
				' procedure's work commits or rolls back together with the caller's other
				' statements.
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					' The command is enlisted in the caller's transaction rather than getting its
					' own connection. The transaction must therefore belong to a connection for
					' the same database that db points at.
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 ' Output parameters are read only after ExecuteDataSet has loaded every result
				 ' set, which is when the provider fills them in. A NULL status leaves the
				 ' caller's return_value exactly as it was passed.
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					' The boxed Int32 status unboxes straight into Nullable(Of Int32). For
					' example, a procedure that ends with RETURN 0 leaves return_value = 0.
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 ' When the procedure leaves @Error NULL, [error] keeps the text the caller passed
				 ' in. A message from an earlier call is therefore not cleared by this check.
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@Error")) Then 
					[error]   = CType( db.GetParameterValue(p_Result, "@Error"), String) 								
				End If


				' The DataSet holds one DataTable per result set the procedure produced, in the
				' order they were returned. It is disconnected data, so it stays usable after the
				' Finally block closes the connection.
				Return p_ResultDataSet
            Catch ex As Exception
                ' A failure during execution propagates to the caller. In that case neither
                ' return_value nor [error] has been refreshed from the output parameters, so both
                ' still hold the values passed in.
                Throw ex
            Finally
                ' A connection is closed here only when the call ran without a transaction. A
                ' connection that belongs to a caller-supplied transaction stays open so the
                ' caller can continue, commit or roll back.
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    ' The outer test guards against a command that never received a connection.
                    ' This test skips a connection that is already closed, for example one that
                    ' ExecuteDataSet released on its own.
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_Account()"


	''' <summary>
	''' pr_de_Account
	''' </summary>
	
	Public Shared Function pr_de_Account( ByRef return_value As Nullable(Of Int32)                                                        , 
            accountheadid As Nullable(Of Int32)                                                        , 
            userid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Shortest form: runs outside any transaction and passes Nothing as the connection
			' string name. The full overload below then falls back to
			' ConfigManager.ConnectionStringName.
			Return pr_de_Account(Nothing, return_value, accountheadid, userid, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_Account
	''' </summary>
	
	Public Shared Function pr_de_Account( ByRef return_value As Nullable(Of Int32)                                                        ,
            accountheadid As Nullable(Of Int32)                                                        ,
            userid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			' Same as the shortest form, but with an explicit connection string name. A null or
			' empty name still selects the configured default.
			Return pr_de_Account(Nothing, return_value, accountheadid, userid, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_Account
	''' </summary>
	
	Public Shared Function pr_de_Account(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                        , 
            accountheadid As Nullable(Of Int32)                                                        , 
            userid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Runs the procedure inside the caller's transaction on the default connection string
			' name. The full overload leaves that transaction's connection open afterwards,
			' because it closes connections only when transaction is Nothing.
			Return pr_de_Account(transaction, return_value, accountheadid, userid, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_Account
	''' </summary>
	
	Public Shared Function pr_de_Account(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                        , 
            accountheadid As Nullable(Of Int32)                                                        , 
            userid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , ByVal connectionStringName As String) As DataSet
        
            ' Full form of pr_de_Account, where every other pr_de_Account overload ends up. Each
            ' of those passes Nothing for whichever of transaction and connectionStringName it
            ' lacks.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' This procedure takes two nullable ids, @AccountHeadId and @UserId, alongside the
            ' shared return status, error text and debug parameters.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_de_Account")
          
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
			' Each id is mapped on its own, so one can be NULL while the other carries a value.
			' For example, accountheadid = 5 with userid = Nothing sends @AccountHeadId = 5 and
			' @UserId = NULL.
			If (accountheadid IsNot Nothing) Then
	            db.AddParameter(p_Result, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid)
	        Else
				db.AddParameter(p_Result, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If
			If (userid IsNot Nothing) Then
	            db.AddParameter(p_Result, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
	        Else
				db.AddParameter(p_Result, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If
 			' Here the error and debug parameters are spelled "@error" and "@debug", unlike
 			' "@Error" and "@Debug" in pr_d_getDepositSchemeByAccountHeadId. The Size assignment
 			' and both GetParameterValue lookups must use the spelling chosen in this
 			' AddParameter.
 			db.AddParameter(p_Result, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			p_Result.Parameters("@error").Size = 4000
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            Try            
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				' The transaction choice decides both where the command runs and, in the Finally
				' block, whether this method closes the connection.
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 ' The status and the error text are copied back separately, each only when it is
				 ' non-NULL. A call can therefore update one ByRef argument and leave the other
				 ' untouched.
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@error")) Then 
					[error]   = CType( db.GetParameterValue(p_Result, "@error"), String) 								
				End If


				Return p_ResultDataSet
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection survives when it belongs to a supplied transaction, as in every
                ' full overload here.
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_AgentAccount()"


	''' <summary>
	''' pr_de_AgentAccount
	''' </summary>
	
	Public Shared Function pr_de_AgentAccount( ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' pr_de_AgentAccount binds no business inputs. This form passes Nothing for both the
			' transaction and the connection string name.
			Return pr_de_AgentAccount(Nothing, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_AgentAccount
	''' </summary>
	
	Public Shared Function pr_de_AgentAccount( ByRef return_value As Nullable(Of Int32)                                                       , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			' Lets the caller pick a connection string name while still running outside any
			' transaction.
			Return pr_de_AgentAccount(Nothing, return_value, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_AgentAccount
	''' </summary>
	
	Public Shared Function pr_de_AgentAccount(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Runs inside the caller's transaction and uses the configured default connection
			' string name.
			Return pr_de_AgentAccount(transaction, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_AgentAccount
	''' </summary>
	
	Public Shared Function pr_de_AgentAccount(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , ByVal connectionStringName As String) As DataSet
        
            ' Database selection matches the other full overloads: no connection name is fixed per
            ' procedure.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' Only three parameters are bound for this procedure: the return status, the
            ' InputOutput @error text and @debug.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_de_AgentAccount")
          
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
 			' Because @error is also an input, a non-empty [error] left over from an earlier call
 			' is sent to the procedure as its starting value.
 			db.AddParameter(p_Result, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			p_Result.Parameters("@error").Size = 4000
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            Try            
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				' With a transaction, the command runs on that transaction's connection.
				' Otherwise, the Database opens and releases a connection for this call alone.
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@error")) Then 
					' CType converts the returned object to String. The IsDBNull test above keeps
					' DBNull from ever reaching this conversion.
					[error]   = CType( db.GetParameterValue(p_Result, "@error"), String) 								
				End If


				Return p_ResultDataSet
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_ClientAccount()"


	''' <summary>
	''' pr_de_ClientAccount
	''' </summary>
	
	Public Shared Function pr_de_ClientAccount( ByRef return_value As Nullable(Of Int32)                                                        , 
            agentid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' pr_de_ClientAccount adds a single nullable input, agentid. This form runs outside a
			' transaction against the default connection string name.
			Return pr_de_ClientAccount(Nothing, return_value, agentid, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_ClientAccount
	''' </summary>
	
	Public Shared Function pr_de_ClientAccount( ByRef return_value As Nullable(Of Int32)                                                        ,
            agentid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			' Explicit connection string name, no transaction. A null or empty name still falls
			' back to the configured default.
			Return pr_de_ClientAccount(Nothing, return_value, agentid, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_ClientAccount
	''' </summary>
	
	Public Shared Function pr_de_ClientAccount(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                        , 
            agentid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Transactional form that uses the default connection string name. The caller keeps
			' ownership of the transaction and its connection.
			Return pr_de_ClientAccount(transaction, return_value, agentid, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_ClientAccount
	''' </summary>
	
	Public Shared Function pr_de_ClientAccount(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                        , 
            agentid As Nullable(Of Int32)                                                        , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , ByVal connectionStringName As String) As DataSet
        
            ' Full form of pr_de_ClientAccount, where the three shorter overloads above end up.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' Besides the shared parameters, only @AgentId is bound.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_de_ClientAccount")
          
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
			' An agentid of Nothing becomes SQL NULL, as with the other nullable ids. For example,
			' agentid = 12 sends 12.
			If (agentid IsNot Nothing) Then
	            db.AddParameter(p_Result, "@AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, agentid)
	        Else
				db.AddParameter(p_Result, "@AgentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If
 			db.AddParameter(p_Result, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			' Every full overload here uses the same 4000 size. Error text longer than that buffer
			' does not come back in full.
			p_Result.Parameters("@error").Size = 4000
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            Try            
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 ' The status is read after the DataSet is filled, and the error text after that.
				 ' This matches the order in the other full overloads.
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@error")) Then 
					[error]   = CType( db.GetParameterValue(p_Result, "@error"), String) 								
				End If


				Return p_ResultDataSet
            Catch ex As Exception
                Throw ex
            Finally
                ' Nothing is closed when a transaction was supplied, so the caller can keep
                ' issuing commands on it.
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_GetAccountHead()"


	''' <summary>
	''' pr_de_GetAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetAccountHead( ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' pr_de_GetAccountHead binds no business inputs. This form uses no transaction and the
			' default connection string name.
			Return pr_de_GetAccountHead(Nothing, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetAccountHead( ByRef return_value As Nullable(Of Int32)                                                       , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			' Explicit connection string name, no transaction.
			Return pr_de_GetAccountHead(Nothing, return_value, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetAccountHead(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Transactional form with the default connection string name.
			Return pr_de_GetAccountHead(transaction, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetAccountHead(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , ByVal connectionStringName As String) As DataSet
        
            ' Full form of pr_de_GetAccountHead. The Database is chosen the same way as in the
            ' other full overloads.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' Bound with the same three parameters as pr_de_AgentAccount. It differs only in the
            ' procedure name given here.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_de_GetAccountHead")
          
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
 			db.AddParameter(p_Result, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			p_Result.Parameters("@error").Size = 4000
			' debug = True or False sets @debug explicitly, while Nothing sends NULL.
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            Try            
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				' The transaction decides which connection runs the command, and whether the
				' Finally block closes it.
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@error")) Then 
					[error]   = CType( db.GetParameterValue(p_Result, "@error"), String) 								
				End If


				' Callers read rows from the tables of the returned DataSet. The tables remain
				' available after the connection is released.
				Return p_ResultDataSet
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_GetAgentCode()"


	''' <summary>
	''' pr_de_GetAgentCode
	''' </summary>
	
	Public Shared Function pr_de_GetAgentCode( ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' pr_de_GetAgentCode also binds no business inputs. This form uses no transaction and
			' the default connection string name.
			Return pr_de_GetAgentCode(Nothing, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetAgentCode
	''' </summary>
	
	Public Shared Function pr_de_GetAgentCode( ByRef return_value As Nullable(Of Int32)                                                       , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			' Explicit connection string name, outside any transaction.
			Return pr_de_GetAgentCode(Nothing, return_value, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetAgentCode
	''' </summary>
	
	Public Shared Function pr_de_GetAgentCode(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Transactional form with the default connection string name.
			Return pr_de_GetAgentCode(transaction, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetAgentCode
	''' </summary>
	
	Public Shared Function pr_de_GetAgentCode(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , ByVal connectionStringName As String) As DataSet
        
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' Same parameter set as pr_de_GetAccountHead: the status, the InputOutput @error and
            ' @debug.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_de_GetAgentCode")
          
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
 			' The incoming [error] text is the starting value of @error, and the buffer size below
 			' applies to both directions.
 			db.AddParameter(p_Result, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			p_Result.Parameters("@error").Size = 4000
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            Try            
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					' A NULL status leaves return_value as the caller passed it. A non-NULL
					' status, such as 1, replaces it.
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@error")) Then 
					[error]   = CType( db.GetParameterValue(p_Result, "@error"), String) 								
				End If


				Return p_ResultDataSet
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes only the connection this call opened for itself, never one tied to a
                ' supplied transaction.
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_GetCCODAccountHead()"


	''' <summary>
	''' pr_de_GetCCODAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetCCODAccountHead( ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' pr_de_GetCCODAccountHead follows the same four-overload pattern. This form passes
			' Nothing for both the transaction and the connection string name.
			Return pr_de_GetCCODAccountHead(Nothing, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetCCODAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetCCODAccountHead( ByRef return_value As Nullable(Of Int32)                                                       , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			Return pr_de_GetCCODAccountHead(Nothing, return_value, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetCCODAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetCCODAccountHead(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Transactional form with the default connection string name.
			Return pr_de_GetCCODAccountHead(transaction, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetCCODAccountHead
	''' </summary>
	
	Public Shared Function pr_de_GetCCODAccountHead(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , ByVal connectionStringName As String) As DataSet
        
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                 db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            ' Same three parameters as the other input-free procedures in this file.
            Dim p_Result As DbCommand = db.GetStoredProcCommand("pr_de_GetCCODAccountHead")
          
 			db.AddParameter(p_Result, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current,   return_value)  
 			db.AddParameter(p_Result, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current,   [error])  
			p_Result.Parameters("@error").Size = 4000
			If (debug IsNot Nothing) Then
	            db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
	        Else
				db.AddParameter(p_Result, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
	        End If

            Try            
				p_Result.CommandTimeout = ConfigManager.CommandTimeOut
 					
 				Dim p_ResultDataSet As DataSet
 								
				If transaction is Nothing then
					p_ResultDataSet = db.ExecuteDataSet(p_Result)
				else
					p_ResultDataSet = db.ExecuteDataSet(p_Result, transaction)
				End If
				
				
				 ' Output values are taken only after the result sets have been read into the
				 ' DataSet.
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@RETURN_VALUE")) Then 
					return_value   = DirectCast(db.GetParameterValue(p_Result, "@RETURN_VALUE"), Nullable(Of Int32))
				End If 
 				
				 If Not IsDBNull(db.GetParameterValue(p_Result, "@error")) Then 
					[error]   = CType( db.GetParameterValue(p_Result, "@error"), String) 								
				End If


				Return p_ResultDataSet
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection stays open when it belongs to a supplied transaction.
                If transaction Is Nothing AndAlso Not p_Result.Connection Is Nothing Then
                    If p_Result.Connection.State = ConnectionState.Open Then
                        p_Result.Connection.Close()
                    End If
                End If
            End Try
        
    End Function
		
#End Region
 
#Region "pr_de_GetClientName()"


	''' <summary>
	''' pr_de_GetClientName
	''' </summary>
	
	Public Shared Function pr_de_GetClientName( ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' pr_de_GetClientName with no transaction and no connection string name. Both are
			' passed as Nothing to the overload that takes them.
			Return pr_de_GetClientName(Nothing, return_value, [error], debug,Nothing)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetClientName
	''' </summary>
	
	Public Shared Function pr_de_GetClientName( ByRef return_value As Nullable(Of Int32)                                                       , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       , connectionStringName As String) As DataSet
    	    		
    		
			' Passes the caller's connection string name through, with Nothing for the
			' transaction.
			Return pr_de_GetClientName(Nothing, return_value, [error], debug,connectionStringName)
		
    End Function		
    
	''' <summary>
	''' pr_de_GetClientName
	''' </summary>
	
	Public Shared Function pr_de_GetClientName(transaction As DbTransaction                                                   , ByRef return_value As Nullable(Of Int32)                                                      , ByRef  [error] As String                                                        , 
            debug As Nullable(Of Boolean)                                                       ) As DataSet
    	    		
    		
			' Passes the caller's transaction through, with Nothing for the connection string
			' name.
			Return pr_de_GetClientName(transaction, return_value, [error], debug,Nothing)
		
    End Function		
    
#End Region
 

End Class
