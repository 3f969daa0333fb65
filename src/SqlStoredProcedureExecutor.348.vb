' Wraps several database stored procedures as shared functions. Each procedure gets a family of
' overloads that differ only in whether a transaction and a connection string name are supplied.
' The shorter overloads pass Nothing for whatever they omit and forward everything else to the
' full overload, which does the work. For the procedures whose full overload appears here, that
' overload resolves a Database object, builds a stored procedure command with one parameter per
' argument, and runs it into a DataSet. It then copies the procedure's return value and any output
' text back through ByRef arguments, and closes the connection it used unless the caller owns a
' transaction. Shared configuration supplies the default connection string name and the command
' timeout for every call.
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports AdDataAccessComponent
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_yearEndProcessApply"        

        ''' <summary>
        ''' Runs pr_x_yearEndProcessApply against a named connection without a transaction. Because
        ''' the transaction is Nothing, the full overload executes on a connection it manages itself
        ''' and closes that connection afterwards.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessApply(ByRef return_value As Nullable(Of Integer), ByVal p_openingbalancexml As String, ByVal p_workingdate As Nullable(Of Date), ByVal p_enteredby As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_newfinancialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

            ' return_value and error are ByRef all the way down, so the values the full overload
            ' reads back after execution reach this caller's variables.
            Return SqlStoredProcedureExecutor.pr_x_yearEndProcessApply(Nothing, return_value, p_openingbalancexml, p_workingdate, p_enteredby, p_orgelementid, p_newfinancialyearid, [error], debug, connectionStringName)         
       End Function 


#End Region 	

#Region "pr_x_yearEndProcessApply"        

        ''' <summary>
        ''' Variant for a caller that already holds a transaction. The connection string name is
        ''' left as Nothing, so the full overload falls back to the configured default name. It also
        ''' skips closing the connection, which keeps the caller's transaction usable for further
        ''' commands.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessApply(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_openingbalancexml As String, ByVal p_workingdate As Nullable(Of Date), ByVal p_enteredby As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_newfinancialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
      
            Return SqlStoredProcedureExecutor.pr_x_yearEndProcessApply(transaction, return_value, p_openingbalancexml, p_workingdate, p_enteredby, p_orgelementid, p_newfinancialyearid, [error], debug, Nothing)              
        End Function 


#End Region

#Region "pr_x_yearEndProcessApply"        
        ''' <summary>
        ''' Full overload that both shorter pr_x_yearEndProcessApply overloads reach. A Nothing
        ''' string or a Nullable without a value becomes DBNull, so the procedure receives SQL NULL
        ''' for it. After execution both return_value and error are read back into the caller's
        ''' variables.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessApply(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_openingbalancexml As String, ByVal p_workingdate As Nullable(Of Date), ByVal p_enteredby As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_newfinancialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        
             Dim db As Database
             ' Both Nothing and an empty name fall back to ConfigManager.ConnectionStringName, so
             ' callers without a specific target can simply omit it.
             If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
             Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
             End If
             ' Creates a command of stored procedure type for this procedure name. Nothing is sent
             ' to the server until ExecuteDataSet runs further down, so all parameters must be
             ' added before then.
             Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_yearEndProcessApply")
    
             ' The return slot is seeded with the caller's return_value. As a ReturnValue
             ' parameter it only carries a result back from the procedure, and that result is
             ' copied out after execution.
             db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
             ' A missing string is replaced with DBNull.Value. A parameter whose Value is Nothing
             ' is treated by ADO.NET as not supplied rather than as NULL.
             If p_openingbalancexml IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_openingBalanceXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_openingbalancexml) 
             Else
                db.AddParameter(dbCommand, "@p_openingBalanceXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' Size is set separately because the AddParameter overload used here takes no size.
             ' 8000 is the longest non-max length for an ANSI varchar parameter. This line must
             ' follow the AddParameter above, since it finds the parameter by name.
             dbCommand.Parameters("@p_openingBalanceXml").Size = 8000
             ' For a Nullable, IsNot Nothing tests HasValue, so a date without a value becomes
             ' DBNull instead of a default date.
             If p_workingdate IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_workingdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate) 
             Else
                db.AddParameter(dbCommand, "@p_workingdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If p_enteredby IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby) 
             Else
                db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If p_orgelementid IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid) 
             Else
                db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If p_newfinancialyearid IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_newfinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_newfinancialyearid) 
             Else
                db.AddParameter(dbCommand, "@p_newfinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' The error parameter travels both ways: the caller's current text goes in, and
             ' whatever the procedure leaves in it is copied back after execution.
             db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
             ' An output string needs an explicit Size so the provider knows how much text to hand
             ' back. Any message longer than 400 characters returns cut to 400.
             dbCommand.Parameters("@error").Size = 400
             If debug IsNot Nothing Then
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
             Else
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             Try  
                ' The timeout is set before the branch so that it governs both the standalone and
                ' the transactional execution.
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As DataSet
                ' With no transaction, ExecuteDataSet supplies its own connection. With one, the
                ' command runs on the transaction's connection, so its changes commit or roll back
                ' together with the caller's other work.
                If transaction Is Nothing Then                
                  dataSetValue = db.ExecuteDataSet(dbCommand)                 
                Else                   
                  dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If  
                
                ' Output values exist only after execution completes. The DBNull check keeps a
                ' NULL from being assigned, since the Object result is converted implicitly into
                ' Nullable(Of Integer).
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                ' A NULL output leaves the caller's text as it was. For example, if a caller
                ' passes "x" and the procedure sets @error to NULL, the caller still holds "x"
                ' afterwards. A caller that needs to tell new text from old must clear error
                ' before calling.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If 
                ' The DataSet holds whatever result sets the procedure produced, in the order it
                ' produced them.
                Return dataSetValue	
             Catch ex As Exception 
                Throw ex 
             Finally
                ' Runs on success and on failure alike. A caller-owned transaction keeps its
                ' connection open, because closing it would roll back that transaction. The State
                ' check avoids closing a connection that is already closed.
                If transaction Is Nothing And dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If                 
                End If
             End Try
       End Function 


#End Region	
#Region "pr_x_yearEndProcessTry"        

        ''' <summary>
        ''' Shortest pr_x_yearEndProcessTry form: no transaction and no connection string name, so
        ''' it runs on its own connection against the configured default database.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessTry(ByRef return_value As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_financialyearidtoclose As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

            Return SqlStoredProcedureExecutor.pr_x_yearEndProcessTry(Nothing, return_value, p_enteredby, p_financialyearidtoclose, p_orgelementid, [error], debug, Nothing)         
       End Function 


#End Region 	

#Region "pr_x_yearEndProcessTry"        

        ''' <summary>
        ''' Same as the shorter form, but the caller chooses a named connection string. A null or
        ''' empty name still falls back to the default.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessTry(ByRef return_value As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_financialyearidtoclose As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

            Return SqlStoredProcedureExecutor.pr_x_yearEndProcessTry(Nothing, return_value, p_enteredby, p_financialyearidtoclose, p_orgelementid, [error], debug, connectionStringName)         
       End Function 


#End Region 	

#Region "pr_x_yearEndProcessTry"        

        ''' <summary>
        ''' Transactional form that uses the default connection string name. The full overload
        ''' leaves the connection open so the caller can finish the transaction.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessTry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_financialyearidtoclose As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
      
            Return SqlStoredProcedureExecutor.pr_x_yearEndProcessTry(transaction, return_value, p_enteredby, p_financialyearidtoclose, p_orgelementid, [error], debug, Nothing)              
        End Function 


#End Region

#Region "pr_x_yearEndProcessTry"        
        ''' <summary>
        ''' Full pr_x_yearEndProcessTry overload, reached by the three shorter ones. It follows the
        ''' same steps as the apply procedure's full overload. Instead of opening-balance XML, a
        ''' working date and a new financial year id, it sends the financial year id to close.
        ''' </summary>
        Public Shared Function pr_x_yearEndProcessTry(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_financialyearidtoclose As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        
             Dim db As Database
             If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
             Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
             End If
             ' Builds the stored procedure command for this procedure; parameters must all be
             ' attached before execution.
             Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_yearEndProcessTry")
    
             ' The return slot is added first, as in the other full overloads in this file. The
             ' caller's value is replaced after execution only when the procedure reports a
             ' non-null value.
             db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
             If p_enteredby IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby) 
             Else
                db.AddParameter(dbCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' A year id without a value is sent as SQL NULL rather than as zero.
             If p_financialyearidtoclose IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_FinancialYearIdToClose", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearidtoclose) 
             Else
                db.AddParameter(dbCommand, "@p_FinancialYearIdToClose", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If p_orgelementid IsNot Nothing Then
                db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid) 
             Else
                db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' @error is InputOutput with a 400-character limit, the same contract as
             ' pr_x_yearEndProcessApply. The Size line below must stay after this AddParameter
             ' because it looks the parameter up by name.
             db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error]) 
             dbCommand.Parameters("@error").Size = 400
             If debug IsNot Nothing Then
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug) 
             Else
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             Try  
                ' The configured timeout applies whether or not a transaction is supplied.
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As DataSet
                If transaction Is Nothing Then                
                  dataSetValue = db.ExecuteDataSet(dbCommand)                 
                Else                   
                  dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If  
                
                ' return_value and error are read only after ExecuteDataSet has finished, because
                ' output values are filled in only then.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                    [error] = db.GetParameterValue(dbCommand, "@error")
                End If 
                Return dataSetValue	
             Catch ex As Exception 
                Throw ex 
             Finally
                ' Same cleanup rule as the apply procedure. A caller-owned transaction keeps its
                ' connection; otherwise an open connection is closed whether the call succeeded or
                ' threw.
                If transaction Is Nothing And dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If                 
                End If
             End Try
       End Function 


#End Region	

#Region "procLoadSpHierarchy"        

        ''' <summary>
        ''' procLoadSpHierarchy takes no inputs of its own. This shortest overload therefore passes
        ''' only return_value, with Nothing for the transaction and the connection string name.
        ''' </summary>
        Public Shared Function procLoadSpHierarchy(ByRef return_value As Nullable(Of Integer)) As DataSet

            Return SqlStoredProcedureExecutor.procLoadSpHierarchy(Nothing, return_value, Nothing)         
       End Function 


#End Region 	

#Region "procLoadSpHierarchy"        

        ''' <summary>
        ''' Adds a connection string name; a null or empty one falls back to the configured default
        ''' in the full overload.
        ''' </summary>
        Public Shared Function procLoadSpHierarchy(ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

            Return SqlStoredProcedureExecutor.procLoadSpHierarchy(Nothing, return_value, connectionStringName)         
       End Function 


#End Region 	

#Region "procLoadSpHierarchy"        

        ''' <summary>
        ''' Transactional form on the default connection string name; the connection stays open for
        ''' the caller's transaction.
        ''' </summary>
        Public Shared Function procLoadSpHierarchy(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer)) As DataSet
      
            Return SqlStoredProcedureExecutor.procLoadSpHierarchy(transaction, return_value, Nothing)              
        End Function 


#End Region

#Region "procLoadSpHierarchy"        
        ''' <summary>
        ''' Full procLoadSpHierarchy overload. The command carries only the return slot, so the
        ''' returned DataSet and return_value make up the whole result.
        ''' </summary>
        Public Shared Function procLoadSpHierarchy(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        
             Dim db As Database
             If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
             Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
             End If
             Dim dbCommand As DbCommand = db.GetStoredProcCommand("procLoadSpHierarchy")
    
             ' The only parameter; no inputs are sent to this procedure.
             db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
             Try  
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As DataSet
                If transaction Is Nothing Then                
                  dataSetValue = db.ExecuteDataSet(dbCommand)                 
                Else                   
                  dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If  
                
                ' The caller's return_value changes only when the procedure reports a non-null
                ' result.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                Return dataSetValue	
             Catch ex As Exception 
                Throw ex 
             Finally
                ' Leaves the connection open whenever a transaction was supplied, so the caller
                ' stays responsible for committing or rolling it back.
                If transaction Is Nothing And dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If                 
                End If
             End Try
       End Function 


#End Region	

#Region "procRoute"        

        ''' <summary>
        ''' procRoute without a transaction or a named connection. current, dest and maxlevel are
        ''' forwarded unchanged.
        ''' </summary>
        Public Shared Function procRoute(ByRef return_value As Nullable(Of Integer), ByVal current As String, ByVal dest As String, ByVal maxlevel As Nullable(Of Integer)) As DataSet

            Return SqlStoredProcedureExecutor.procRoute(Nothing, return_value, current, dest, maxlevel, Nothing)         
       End Function 


#End Region 	

#Region "procRoute"        

        ''' <summary>
        ''' Same as the shortest form, but lets the caller name the connection string; a null or
        ''' empty name uses the default.
        ''' </summary>
        Public Shared Function procRoute(ByRef return_value As Nullable(Of Integer), ByVal current As String, ByVal dest As String, ByVal maxlevel As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

            Return SqlStoredProcedureExecutor.procRoute(Nothing, return_value, current, dest, maxlevel, connectionStringName)         
       End Function 


#End Region 	

#Region "procRoute"        

        ''' <summary>
        ''' Transactional form on the default connection string name.
        ''' </summary>
        Public Shared Function procRoute(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal current As String, ByVal dest As String, ByVal maxlevel As Nullable(Of Integer)) As DataSet
      
            Return SqlStoredProcedureExecutor.procRoute(transaction, return_value, current, dest, maxlevel, Nothing)              
        End Function 


#End Region

#Region "procRoute"        
        ''' <summary>
        ''' Full procRoute overload. Unlike the other procedures here, current and dest are sent as
        ''' fixed-length ANSI strings of size 40 rather than variable-length ones.
        ''' </summary>
        Public Shared Function procRoute(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal current As String, ByVal dest As String, ByVal maxlevel As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        
             Dim db As Database
             If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
             Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
             End If
             Dim dbCommand As DbCommand = db.GetStoredProcCommand("procRoute")
    
             db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
             If current IsNot Nothing Then
                ' AnsiStringFixedLength maps to the SQL Server char type rather than varchar.
                db.AddParameter(dbCommand, "@current", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, current) 
             Else
                db.AddParameter(dbCommand, "@current", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' Size 40 sets the declared length of @current. It must come after the AddParameter
             ' above, because it finds the parameter by name.
             dbCommand.Parameters("@current").Size = 40
             If dest IsNot Nothing Then
                db.AddParameter(dbCommand, "@dest", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, dest) 
             Else
                db.AddParameter(dbCommand, "@dest", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' @dest gets the same fixed length of 40 as @current.
             dbCommand.Parameters("@dest").Size = 40
             ' A maxlevel without a value is sent as NULL rather than zero.
             If maxlevel IsNot Nothing Then
                db.AddParameter(dbCommand, "@maxlevel", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, maxlevel) 
             Else
                db.AddParameter(dbCommand, "@maxlevel", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             Try  
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As DataSet
                If transaction Is Nothing Then                
                  dataSetValue = db.ExecuteDataSet(dbCommand)                 
                Else                   
                  dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If  
                
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                Return dataSetValue	
             Catch ex As Exception 
                Throw ex 
             Finally
                ' Closes the connection only when no transaction was passed and the connection is
                ' still open.
                If transaction Is Nothing And dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If                 
                End If
             End Try
       End Function 


#End Region	

#Region "sp_CreateTableScript"        

        ''' <summary>
        ''' sp_CreateTableScript without a transaction or a named connection. The six Boolean
        ''' switches are forwarded as given, including any left without a value.
        ''' </summary>
        Public Shared Function sp_CreateTableScript(ByRef return_value As Nullable(Of Integer), ByVal tablename As String, ByVal tablenameext As String, ByVal displayscript As Nullable(Of Boolean), ByVal exec As Nullable(Of Boolean), ByVal nopk As Nullable(Of Boolean), ByVal pkonly As Nullable(Of Boolean), ByVal noindexes As Nullable(Of Boolean), ByVal notable As Nullable(Of Boolean)) As DataSet

            Return SqlStoredProcedureExecutor.sp_CreateTableScript(Nothing, return_value, tablename, tablenameext, displayscript, exec, nopk, pkonly, noindexes, notable, Nothing)         
       End Function 


#End Region 	

#Region "sp_CreateTableScript"        

        ''' <summary>
        ''' Adds a connection string name; a null or empty one falls back to the configured default.
        ''' </summary>
        Public Shared Function sp_CreateTableScript(ByRef return_value As Nullable(Of Integer), ByVal tablename As String, ByVal tablenameext As String, ByVal displayscript As Nullable(Of Boolean), ByVal exec As Nullable(Of Boolean), ByVal nopk As Nullable(Of Boolean), ByVal pkonly As Nullable(Of Boolean), ByVal noindexes As Nullable(Of Boolean), ByVal notable As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

            Return SqlStoredProcedureExecutor.sp_CreateTableScript(Nothing, return_value, tablename, tablenameext, displayscript, exec, nopk, pkonly, noindexes, notable, connectionStringName)         
       End Function 


#End Region 	

#Region "sp_CreateTableScript"        

        ''' <summary>
        ''' Transactional form on the default connection string name.
        ''' </summary>
        Public Shared Function sp_CreateTableScript(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal tablename As String, ByVal tablenameext As String, ByVal displayscript As Nullable(Of Boolean), ByVal exec As Nullable(Of Boolean), ByVal nopk As Nullable(Of Boolean), ByVal pkonly As Nullable(Of Boolean), ByVal noindexes As Nullable(Of Boolean), ByVal notable As Nullable(Of Boolean)) As DataSet
      
            Return SqlStoredProcedureExecutor.sp_CreateTableScript(transaction, return_value, tablename, tablenameext, displayscript, exec, nopk, pkonly, noindexes, notable, Nothing)              
        End Function 


#End Region

#Region "sp_CreateTableScript"        
        ''' <summary>
        ''' Full sp_CreateTableScript overload. Each of the six flags is sent as bit when set and as
        ''' NULL when it has no value, so an unset flag reaches the procedure as NULL, not as False.
        ''' </summary>
        Public Shared Function sp_CreateTableScript(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal tablename As String, ByVal tablenameext As String, ByVal displayscript As Nullable(Of Boolean), ByVal exec As Nullable(Of Boolean), ByVal nopk As Nullable(Of Boolean), ByVal pkonly As Nullable(Of Boolean), ByVal noindexes As Nullable(Of Boolean), ByVal notable As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        
             Dim db As Database
             If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
             Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
             End If
             Dim dbCommand As DbCommand = db.GetStoredProcCommand("sp_CreateTableScript")
    
             db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value) 
             If tablename IsNot Nothing Then
                db.AddParameter(dbCommand, "@TableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, tablename) 
             Else
                db.AddParameter(dbCommand, "@TableName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' @TableName is capped at 255 characters. Each Size line sits directly after the
             ' matching AddParameter, since the lookup by name needs the parameter to exist.
             dbCommand.Parameters("@TableName").Size = 255
             If tablenameext IsNot Nothing Then
                db.AddParameter(dbCommand, "@TableNameExt", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, tablenameext) 
             Else
                db.AddParameter(dbCommand, "@TableNameExt", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             ' @TableNameExt is capped at 10 characters.
             dbCommand.Parameters("@TableNameExt").Size = 10
             ' DbType.Boolean maps to the SQL bit type, with True sent as 1 and False as 0.
             If displayscript IsNot Nothing Then
                db.AddParameter(dbCommand, "@DisplayScript", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, displayscript) 
             Else
                db.AddParameter(dbCommand, "@DisplayScript", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If exec IsNot Nothing Then
                db.AddParameter(dbCommand, "@Exec", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, exec) 
             Else
                db.AddParameter(dbCommand, "@Exec", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If nopk IsNot Nothing Then
                db.AddParameter(dbCommand, "@NoPK", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, nopk) 
             Else
                db.AddParameter(dbCommand, "@NoPK", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If pkonly IsNot Nothing Then
                db.AddParameter(dbCommand, "@PKOnly", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, pkonly) 
             Else
                db.AddParameter(dbCommand, "@PKOnly", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If noindexes IsNot Nothing Then
                db.AddParameter(dbCommand, "@NoIndexes", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, noindexes) 
             Else
                db.AddParameter(dbCommand, "@NoIndexes", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             If notable IsNot Nothing Then
                db.AddParameter(dbCommand, "@NoTable", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, notable) 
             Else
                db.AddParameter(dbCommand, "@NoTable", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value) 
             End If
             Try  
                ' The timeout is applied before execution on either path.
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As DataSet
                If transaction Is Nothing Then                
                  dataSetValue = db.ExecuteDataSet(dbCommand)                 
                Else                   
                  dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If  
                
                ' The caller's return_value changes only when the procedure reports a non-null
                ' result.
                If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                    return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                End If
                Return dataSetValue	
             Catch ex As Exception 
                Throw ex 
             Finally
                ' The connection is kept open for a caller-owned transaction and closed otherwise.
                If transaction Is Nothing And dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If                 
                End If
             End Try
       End Function 


#End Region	

#Region "sp_Crosstab"        

        ''' <summary>
        ''' sp_Crosstab without a transaction or a named connection. All eleven inputs are forwarded
        ''' unchanged, with Nothing for both the transaction and the connection string name.
        ''' </summary>
        Public Shared Function sp_Crosstab(ByRef return_value As Nullable(Of Integer), ByVal dbfetch As String, ByVal dbwhere As String, ByVal dbpivot As String, ByVal dbfield As String, ByVal pcfield As String, ByVal pcbuild As String, ByVal pcadmin As String, ByVal dbadmin As Nullable(Of Integer), ByVal dbtable As String, ByVal dbwrite As String, ByVal dbultra As Nullable(Of Boolean)) As DataSet

            Return SqlStoredProcedureExecutor.sp_Crosstab(Nothing, return_value, dbfetch, dbwhere, dbpivot, dbfield, pcfield, pcbuild, pcadmin, dbadmin, dbtable, dbwrite, dbultra, Nothing)         
       End Function 


#End Region 	

#Region "sp_Crosstab"        

        ''' <summary>
        ''' Adds a connection string name and forwards it with no transaction.
        ''' </summary>
        Public Shared Function sp_Crosstab(ByRef return_value As Nullable(Of Integer), ByVal dbfetch As String, ByVal dbwhere As String, ByVal dbpivot As String, ByVal dbfield As String, ByVal pcfield As String, ByVal pcbuild As String, ByVal pcadmin As String, ByVal dbadmin As Nullable(Of Integer), ByVal dbtable As String, ByVal dbwrite As String, ByVal dbultra As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

            Return SqlStoredProcedureExecutor.sp_Crosstab(Nothing, return_value, dbfetch, dbwhere, dbpivot, dbfield, pcfield, pcbuild, pcadmin, dbadmin, dbtable, dbwrite, dbultra, connectionStringName)         
       End Function 


#End Region 	

#Region "sp_Crosstab"        

        ''' <summary>
        ''' Transactional form of sp_Crosstab: the caller's transaction is forwarded with Nothing as
        ''' the connection string name.
        ''' </summary>
        Public Shared Function sp_Crosstab(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal dbfetch As String, ByVal dbwhere As String, ByVal dbpivot As String, ByVal dbfield As String, ByVal pcfield As String, ByVal pcbuild As String, ByVal pcadmin As String, ByVal dbadmin As Nullable(Of Integer), ByVal dbtable As String, ByVal dbwrite As String, ByVal dbultra As Nullable(Of Boolean)) As DataSet
      
            ' The transaction and the ByRef return_value go to the overload with the connection
            ' string name, so the value read back reaches this caller.
            Return SqlStoredProcedureExecutor.sp_Crosstab(transaction, return_value, dbfetch, dbwhere, dbpivot, dbfield, pcfield, pcbuild, pcadmin, dbadmin, dbtable, dbwrite, dbultra, Nothing)              
        End Function 


#End Region

End Class
