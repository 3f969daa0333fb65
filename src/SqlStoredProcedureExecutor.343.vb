' Exposes five stored procedures as shared functions of a partial class, each returning the
' procedure's result sets as a DataSet and passing output values back through ByRef arguments. For
' each procedure, the shorter overloads forward to a longer one, passing Nothing for the
' transaction, the connection string name, or both. The full overloads resolve a Database from the
' named connection string, or from ConfigManager.ConnectionStringName when none is given. They
' then build a stored-procedure command with one named parameter per argument, turning empty
' arguments into DBNull. They run it either standalone or inside the caller's DbTransaction, copy
' back any output that did not come back NULL, and close the connection only when no transaction
' was supplied. Nothing is kept between calls: each full overload builds its own Database and
' command, so the caller's transaction is the only thing that ties several calls together.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    
    
    ''' <summary>
    ''' An alias of pr_x_siProcess
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_orgElementId INT, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcess(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_orgelementid As Nullable(Of Int32),  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName As String) As DataSet
        ' The Database is looked up on every call rather than held in a field, and it decides
        ' which configured connection string the procedure runs against.
        Dim dbInstance As Database
        ' Nothing and the empty string both select ConfigManager.ConnectionStringName. The
        ' forwarding overloads that pass Nothing therefore land on that default, while a caller
        ' passing a name such as "Reporting" gets that configuration entry instead.
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
     
        ' GetStoredProcCommand marks the command as a stored procedure, so the parameters added
        ' below are matched by name, not by position. Their order here does not matter, but each
        ' name string must match the procedure's own parameter name.
        Dim storedProcedureCommand As DbCommand = dbInstance.GetStoredProcCommand("pr_x_siProcess")
        
        ' A ReturnValue-direction parameter takes no input, so whatever return_value holds on
        ' entry is not sent. The parameter exists only to receive the procedure's integer status,
        ' which is read back after execution.
        dbInstance.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        
        ' Nothing is turned into DBNull.Value because ADO.NET treats a parameter whose Value is
        ' Nothing as not supplied, whereas DBNull sends an explicit SQL NULL. The other nullable
        ' inputs in this method follow the same pattern.
        If p_standinginstructionschedulexml IsNot Nothing Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionScheduleXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionschedulexml)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionScheduleXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        ' This AddParameter overload has no size argument, so the length is set afterwards by
        ' looking the parameter up by name. The XML text travels as a non-Unicode AnsiString with
        ' a declared size of 8000.
        storedProcedureCommand.Parameters("@p_standingInstructionScheduleXml").Size = 8000
     
        ' Nullable arguments are tested with HasValue: an empty Nullable(Of Int32) is sent as
        ' NULL, while 0 is a real value and is sent as 0.
        If p_orgelementid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_enteredby.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' @error is InputOutput, so the caller's current string is sent into the procedure as well
        ' as being read back after the call.
        dbInstance.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size of 4000 matches the procedure's VARCHAR(4000) declaration and sets the longest
        ' text ADO.NET will return through this output.
        storedProcedureCommand.Parameters("@error").Size = 4000
        ' When debug has no value, an explicit NULL is sent, and an explicit NULL overrides the
        ' procedure's declared default of 0. Passing False is the way to send 0.
        If debug.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        Try
            ' The timeout comes from ConfigManager.CommandTimeOut and is set inside the Try, so
            ' the Finally block still runs if anything from here on throws. In ADO.NET a timeout
            ' of 0 means waiting without limit.
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' Without a transaction, the library opens a connection for this one call. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                ' ExecuteDataSet fills one DataTable per result set the procedure returns, in
                ' order. A procedure that selects nothing yields a DataSet with no tables rather
                ' than Nothing.
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand)
            Else
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand, transaction)
            End if
            
            ' Output values can only be read once execution has finished, and ExecuteDataSet reads
            ' every result set before returning. If the value comes back NULL, the caller's ByRef
            ' variable keeps whatever it held on entry; a caller that passed 5 still has 5.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"),Nullable(Of Int32))
            End if
            ' As with the return value, a NULL @error leaves the caller's string unchanged. A
            ' caller that tests it afterwards for a new message should therefore clear it before
            ' the call.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@error"),String)
            End if

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran outside a transaction. A
            ' transaction's connection belongs to the caller, and closing it here would end the
            ' caller's transaction before it could commit or roll back.
            If transaction Is Nothing Then
                ' The Nothing and Open checks skip the close when execution failed before a
                ' connection was attached, or when the library had already closed it.
                If storedProcedureCommand.Connection IsNot Nothing AndAlso storedProcedureCommand.Connection.State = ConnectionState.Open Then
                    storedProcedureCommand.Connection.Close()
                End if
            End if
        End Try
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessDelete
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessDelete(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs pr_x_siProcessDelete standalone on the default connection: the full overload reads
        ' the Nothing transaction as "no transaction" and the Nothing name as
        ' ConfigManager.ConnectionStringName.
        Return pr_x_siProcessDelete(Nothing, return_value,p_standinginstructionschedulexml,p_enteredby,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessDelete
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessDelete(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName as String) As DataSet
        ' Standalone call on a chosen connection string. An empty or Nothing connectionStringName
        ' still falls back to the configured default inside the full overload.
        Return pr_x_siProcessDelete(Nothing, return_value,p_standinginstructionschedulexml,p_enteredby,[error],debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessDelete
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessDelete(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Enlists in the caller's transaction and uses the default connection string. The
        ' transaction's connection is left open afterwards, so commit, rollback and close remain
        ' the caller's job.
        Return pr_x_siProcessDelete(transaction, return_value,p_standinginstructionschedulexml,p_enteredby,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessDelete
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessDelete(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName As String) As DataSet
        ' Follows the same steps as pr_x_siProcess, except that no @p_orgElementId parameter is
        ' added. The procedure therefore receives only the schedule XML, @p_enteredBy, the @error
        ' buffer and @debug.
        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
     
        ' Every parameter below is bound by name, so a name that does not match the procedure's
        ' declaration fails at execution time rather than here.
        Dim storedProcedureCommand As DbCommand = dbInstance.GetStoredProcCommand("pr_x_siProcessDelete")
        
        ' The incoming return_value is ignored because of the ReturnValue direction. Only the
        ' status the procedure returns is copied back.
        dbInstance.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        
        ' An empty string is not Nothing and is therefore sent as an empty string, not as NULL.
        ' Only Nothing becomes NULL.
        If p_standinginstructionschedulexml IsNot Nothing Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionScheduleXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionschedulexml)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionScheduleXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        ' The size is set by name after creation because AddParameter here takes no size, using
        ' the same 8000 as the other procedures in this class.
        storedProcedureCommand.Parameters("@p_standingInstructionScheduleXml").Size = 8000
     
        ' An empty p_enteredby is sent as NULL, and the procedure declares no default for this
        ' parameter.
        If p_enteredby.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' The caller's existing @error text is sent in as well, because the direction is
        ' InputOutput.
        dbInstance.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        ' An empty debug value sends NULL, which takes the place of the declared default of 0.
        If debug.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' A Nothing transaction means the library manages the connection for this single call.
            ' Otherwise the command joins the caller's transaction and runs on its connection.
            If transaction Is Nothing Then
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand)
            Else
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand, transaction)
            End if
            
            ' Each output is read only after ExecuteDataSet has consumed all result sets. Outputs
            ' that come back NULL leave the caller's ByRef arguments untouched.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"),Nullable(Of Int32))
            End if
            ' Checking IsDBNull first means a procedure that never sets @error leaves the caller's
            ' string exactly as it was passed in.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@error"),String)
            End if

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for standalone calls. Inside a transaction it must
            ' stay open for the caller's commit or rollback.
            If transaction Is Nothing Then
                If storedProcedureCommand.Connection IsNot Nothing AndAlso storedProcedureCommand.Connection.State = ConnectionState.Open Then
                    storedProcedureCommand.Connection.Close()
                End if
            End if
        End Try
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessPass
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessPass(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone run of pr_x_siProcessPass on the default connection: Nothing for both the
        ' transaction and the connection name.
        Return pr_x_siProcessPass(Nothing, return_value,p_standinginstructionschedulexml,p_enteredby,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessPass
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessPass(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName as String) As DataSet
        ' Standalone run on the named connection string. Nothing or "" for the name resolves to
        ' ConfigManager.ConnectionStringName.
        Return pr_x_siProcessPass(Nothing, return_value,p_standinginstructionschedulexml,p_enteredby,[error],debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessPass
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessPass(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction with the default connection string. The connection
        ' is not closed on return.
        Return pr_x_siProcessPass(transaction, return_value,p_standinginstructionschedulexml,p_enteredby,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siProcessPass
    '''    @p_standingInstructionScheduleXml XML, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siProcessPass(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionschedulexml As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName As String) As DataSet
        ' Builds the same parameter set as pr_x_siProcessDelete (schedule XML, @p_enteredBy,
        ' @error, @debug) but calls pr_x_siProcessPass.
        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
     
        ' Only the procedure name differs from the delete variant. The parameters must still match
        ' this procedure's own declaration by name.
        Dim storedProcedureCommand As DbCommand = dbInstance.GetStoredProcCommand("pr_x_siProcessPass")
        
        ' The ReturnValue parameter receives the procedure's status; its incoming value is not
        ' sent.
        dbInstance.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        
        ' Nothing becomes an explicit SQL NULL, while any other string, including "", is sent as
        ' given.
        If p_standinginstructionschedulexml IsNot Nothing Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionScheduleXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionschedulexml)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionScheduleXml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        storedProcedureCommand.Parameters("@p_standingInstructionScheduleXml").Size = 8000
     
        ' An empty Nullable is sent as NULL, and 0 is sent as 0, so a caller cannot use 0 to mean
        ' "no user".
        If p_enteredby.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' InputOutput direction sends the caller's @error text into the procedure and reads the
        ' final text back, up to the size set next.
        dbInstance.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        ' An empty debug value is sent as NULL, which replaces the declared default of 0. Pass
        ' False to send 0.
        If debug.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' With a transaction, execution uses the transaction's connection, so the chosen
            ' connection string only decides which Database builds the command.
            If transaction Is Nothing Then
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand)
            Else
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand, transaction)
            End if
            
            ' NULL outputs are skipped, so a caller that needs to tell "no status" from an earlier
            ' value should reset return_value first.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"),Nullable(Of Int32))
            End if
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@error"),String)
            End if

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only standalone calls close the connection here. A transaction's connection stays
            ' open for its owner.
            If transaction Is Nothing Then
                If storedProcedureCommand.Connection IsNot Nothing AndAlso storedProcedureCommand.Connection.State = ConnectionState.Open Then
                    storedProcedureCommand.Connection.Close()
                End if
            End if
        End Try
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siSave
    '''    @p_standingInstructionId INT = NULL, 
    '''	@p_DebitAccountHeadId INT, 
    '''	@p_DebitAccountId INT, 
    '''	@p_CreditAccountHeadId INT, 
    '''	@p_CreditAccountId INT, 
    '''	@p_TransferAmount DECIMAL (18,4), 
    '''	@p_FirstExecutionDate DATE, 
    '''	@p_ExecutionFrequency INT, 
    '''	@p_ExecutionPeriod INT, 
    '''	@p_DefaultRemarks VARCHAR (100) = NULL, 
    '''	@p_EnteredBy INT, 
    '''	@p_OrgElementId INT, 
    '''	@p_out_standingInstructionId INT OUTPUT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siSave(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_debitaccountheadid As Nullable(Of Int32),  _
                    ByVal p_debitaccountid As Nullable(Of Int32),  _
                    ByVal p_creditaccountheadid As Nullable(Of Int32),  _
                    ByVal p_creditaccountid As Nullable(Of Int32),  _
                    ByVal p_transferamount As Nullable(Of Decimal),  _
                    ByVal p_firstexecutiondate As Nullable(Of Date),  _
                    ByVal p_executionfrequency As Nullable(Of Int32),  _
                    ByVal p_executionperiod As Nullable(Of Int32),  _
                    ByVal p_defaultremarks As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByVal p_orgelementid As Nullable(Of Int32),  _
                    ByRef p_out_standinginstructionid As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone save on the default connection. All twelve data arguments and both ByRef
        ' outputs pass straight through to the full overload.
        Return pr_x_siSave(Nothing, return_value,p_standinginstructionid,p_debitaccountheadid,p_debitaccountid,p_creditaccountheadid,p_creditaccountid,p_transferamount,p_firstexecutiondate,p_executionfrequency,p_executionperiod,p_defaultremarks,p_enteredby,p_orgelementid,p_out_standinginstructionid,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siSave
    '''    @p_standingInstructionId INT = NULL, 
    '''	@p_DebitAccountHeadId INT, 
    '''	@p_DebitAccountId INT, 
    '''	@p_CreditAccountHeadId INT, 
    '''	@p_CreditAccountId INT, 
    '''	@p_TransferAmount DECIMAL (18,4), 
    '''	@p_FirstExecutionDate DATE, 
    '''	@p_ExecutionFrequency INT, 
    '''	@p_ExecutionPeriod INT, 
    '''	@p_DefaultRemarks VARCHAR (100) = NULL, 
    '''	@p_EnteredBy INT, 
    '''	@p_OrgElementId INT, 
    '''	@p_out_standingInstructionId INT OUTPUT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siSave(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_debitaccountheadid As Nullable(Of Int32),  _
                    ByVal p_debitaccountid As Nullable(Of Int32),  _
                    ByVal p_creditaccountheadid As Nullable(Of Int32),  _
                    ByVal p_creditaccountid As Nullable(Of Int32),  _
                    ByVal p_transferamount As Nullable(Of Decimal),  _
                    ByVal p_firstexecutiondate As Nullable(Of Date),  _
                    ByVal p_executionfrequency As Nullable(Of Int32),  _
                    ByVal p_executionperiod As Nullable(Of Int32),  _
                    ByVal p_defaultremarks As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByVal p_orgelementid As Nullable(Of Int32),  _
                    ByRef p_out_standinginstructionid As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName as String) As DataSet
        ' Standalone save on a chosen connection string. The ByRef outputs are forwarded by
        ' reference, so values set by the full overload reach this caller.
        Return pr_x_siSave(Nothing, return_value,p_standinginstructionid,p_debitaccountheadid,p_debitaccountid,p_creditaccountheadid,p_creditaccountid,p_transferamount,p_firstexecutiondate,p_executionfrequency,p_executionperiod,p_defaultremarks,p_enteredby,p_orgelementid,p_out_standinginstructionid,[error],debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siSave
    '''    @p_standingInstructionId INT = NULL, 
    '''	@p_DebitAccountHeadId INT, 
    '''	@p_DebitAccountId INT, 
    '''	@p_CreditAccountHeadId INT, 
    '''	@p_CreditAccountId INT, 
    '''	@p_TransferAmount DECIMAL (18,4), 
    '''	@p_FirstExecutionDate DATE, 
    '''	@p_ExecutionFrequency INT, 
    '''	@p_ExecutionPeriod INT, 
    '''	@p_DefaultRemarks VARCHAR (100) = NULL, 
    '''	@p_EnteredBy INT, 
    '''	@p_OrgElementId INT, 
    '''	@p_out_standingInstructionId INT OUTPUT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siSave(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_debitaccountheadid As Nullable(Of Int32),  _
                    ByVal p_debitaccountid As Nullable(Of Int32),  _
                    ByVal p_creditaccountheadid As Nullable(Of Int32),  _
                    ByVal p_creditaccountid As Nullable(Of Int32),  _
                    ByVal p_transferamount As Nullable(Of Decimal),  _
                    ByVal p_firstexecutiondate As Nullable(Of Date),  _
                    ByVal p_executionfrequency As Nullable(Of Int32),  _
                    ByVal p_executionperiod As Nullable(Of Int32),  _
                    ByVal p_defaultremarks As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByVal p_orgelementid As Nullable(Of Int32),  _
                    ByRef p_out_standinginstructionid As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Saves inside the caller's transaction on the default connection string. The caller must
        ' commit for the saved row to persist, and it closes the connection afterwards.
        Return pr_x_siSave(transaction, return_value,p_standinginstructionid,p_debitaccountheadid,p_debitaccountid,p_creditaccountheadid,p_creditaccountid,p_transferamount,p_firstexecutiondate,p_executionfrequency,p_executionperiod,p_defaultremarks,p_enteredby,p_orgelementid,p_out_standinginstructionid,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siSave
    '''    @p_standingInstructionId INT = NULL, 
    '''	@p_DebitAccountHeadId INT, 
    '''	@p_DebitAccountId INT, 
    '''	@p_CreditAccountHeadId INT, 
    '''	@p_CreditAccountId INT, 
    '''	@p_TransferAmount DECIMAL (18,4), 
    '''	@p_FirstExecutionDate DATE, 
    '''	@p_ExecutionFrequency INT, 
    '''	@p_ExecutionPeriod INT, 
    '''	@p_DefaultRemarks VARCHAR (100) = NULL, 
    '''	@p_EnteredBy INT, 
    '''	@p_OrgElementId INT, 
    '''	@p_out_standingInstructionId INT OUTPUT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = 0
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siSave(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_debitaccountheadid As Nullable(Of Int32),  _
                    ByVal p_debitaccountid As Nullable(Of Int32),  _
                    ByVal p_creditaccountheadid As Nullable(Of Int32),  _
                    ByVal p_creditaccountid As Nullable(Of Int32),  _
                    ByVal p_transferamount As Nullable(Of Decimal),  _
                    ByVal p_firstexecutiondate As Nullable(Of Date),  _
                    ByVal p_executionfrequency As Nullable(Of Int32),  _
                    ByVal p_executionperiod As Nullable(Of Int32),  _
                    ByVal p_defaultremarks As String,  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByVal p_orgelementid As Nullable(Of Int32),  _
                    ByRef p_out_standinginstructionid As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName As String) As DataSet
        ' Sends thirteen Input parameters, two InputOutput parameters
        ' (@p_out_standingInstructionId and @error) and the return value. Each empty argument
        ' becomes an explicit NULL.
        Dim dbInstance As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            dbInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbInstance = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
     
        Dim storedProcedureCommand As DbCommand = dbInstance.GetStoredProcCommand("pr_x_siSave")
        
        ' The status the procedure returns is read back into return_value after execution; the
        ' value passed in is not sent.
        dbInstance.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        
        ' An empty p_standinginstructionid is sent as an explicit NULL, which is the same value as
        ' the procedure's declared default of NULL.
        If p_standinginstructionid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_standingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_debitaccountheadid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_DebitAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountheadid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_DebitAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_debitaccountid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_DebitAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_debitaccountid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_DebitAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_creditaccountheadid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_CreditAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_CreditAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_creditaccountid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_CreditAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_CreditAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' DbType.Currency carries four decimal places, the same scale as the procedure's
        ' DECIMAL(18,4); for example, 1250.5 is sent as 1250.5000.
        If p_transferamount.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_TransferAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_transferamount)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_TransferAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' The value is sent as DbType.DateTime while the procedure declares DATE. The database
        ' converts it and drops the time part, so an afternoon timestamp arrives as that day.
        If p_firstexecutiondate.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_FirstExecutionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_firstexecutiondate)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_FirstExecutionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_executionfrequency.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_ExecutionFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_executionfrequency)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_ExecutionFrequency", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_executionperiod.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_ExecutionPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_executionperiod)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_ExecutionPeriod", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' An empty string is not Nothing, so "" is sent as an empty VARCHAR rather than NULL. Only
        ' Nothing lets the procedure see NULL, which also matches its declared default.
        If p_defaultremarks IsNot Nothing Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_DefaultRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_defaultremarks)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_DefaultRemarks", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        ' The size of 100 matches the procedure's VARCHAR(100) declaration for this parameter.
        storedProcedureCommand.Parameters("@p_DefaultRemarks").Size = 100
     
        If p_enteredby.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        If p_orgelementid.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        
        ' InputOutput lets the procedure hand back the identifier it stored. The caller's current
        ' value of p_out_standinginstructionid is also sent as input.
        dbInstance.AddParameter(storedProcedureCommand, "@p_out_standingInstructionId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_standinginstructionid)
        
        ' @error follows the same InputOutput pattern as in the other procedures: the caller's
        ' text goes in, and the final text comes back at most 4000 characters long.
        dbInstance.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        ' An empty debug value sends NULL, which overrides the declared default of 0.
        If debug.HasValue Then
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            dbInstance.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End if
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSet As DataSet
            ' A standalone call uses a connection managed by the library. A supplied transaction
            ' makes the save part of the caller's unit of work.
            If transaction Is Nothing Then
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand)
            Else
                dataSet = dbInstance.ExecuteDataSet(storedProcedureCommand, transaction)
            End if
            
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"),Nullable(Of Int32))
            End if
            ' Read back like the other outputs: a NULL result keeps the caller's incoming value. A
            ' caller passing an empty Nullable can test HasValue afterwards to see whether an
            ' identifier came back.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@p_out_standingInstructionId")) Then
                p_out_standinginstructionid = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@p_out_standingInstructionId"),Nullable(Of Int32))
            End if
            ' A NULL @error leaves the caller's string unchanged, so a non-empty value afterwards
            ' may be text the caller sent in rather than a new message.
            If Not IsDBNull(dbInstance.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(dbInstance.GetParameterValue(storedProcedureCommand, "@error"),String)
            End if

            Return dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for standalone calls. Inside a transaction, the caller
            ' still needs it open to commit or roll back the save.
            If transaction Is Nothing Then
                If storedProcedureCommand.Connection IsNot Nothing AndAlso storedProcedureCommand.Connection.State = ConnectionState.Open Then
                    storedProcedureCommand.Connection.Close()
                End if
            End if
        End Try
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siUpdate
    '''    @p_standingInstructionId INT, 
    '''	@p_executionDate DATE = NULL, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = NULL
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siUpdate(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_executiondate As Nullable(Of Date),  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Standalone update on the default connection, forwarding Nothing for both the transaction
        ' and the connection string name. An empty p_executiondate is forwarded unchanged, as is
        ' every other argument.
        Return pr_x_siUpdate(Nothing, return_value,p_standinginstructionid,p_executiondate,p_enteredby,[error],debug, Nothing)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siUpdate
    '''    @p_standingInstructionId INT, 
    '''	@p_executionDate DATE = NULL, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = NULL
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siUpdate(  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_executiondate As Nullable(Of Date),  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean),  _
                    ByVal connectionStringName as String) As DataSet
        ' Standalone update on a chosen connection string, passed through unchanged with every
        ' other argument.
        Return pr_x_siUpdate(Nothing, return_value,p_standinginstructionid,p_executiondate,p_enteredby,[error],debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' An alias of pr_x_siUpdate
    '''    @p_standingInstructionId INT, 
    '''	@p_executionDate DATE = NULL, 
    '''	@p_enteredBy INT, 
    '''	@error VARCHAR (4000) OUTPUT, 
    '''	@debug BIT = NULL
    '''AS
    ''' </summary>
    Public Shared Function pr_x_siUpdate(  _
                    ByVal transaction As DbTransaction,  _
                    ByRef return_value As Nullable(Of Int32),  _
                    ByVal p_standinginstructionid As Nullable(Of Int32),  _
                    ByVal p_executiondate As Nullable(Of Date),  _
                    ByVal p_enteredby As Nullable(Of Int32),  _
                    ByRef [error] As String,  _
                    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Update inside the caller's transaction using the default connection string. Commit,
        ' rollback and closing the connection remain with the caller.
        Return pr_x_siUpdate(transaction, return_value,p_standinginstructionid,p_executiondate,p_enteredby,[error],debug, Nothing)
    End Function
    
End Class
