' Runs stored procedures through the data access library and returns each result as a DataSet,
' with the procedure's return code and text outputs passed back through ByRef arguments. Most
' procedures have short overloads that pass Nothing for the transaction, the connection-string
' name, or both, and forward to a six-argument overload that does the work. Each working overload
' picks a Database, builds the command and its parameters, and runs it either on its own
' connection or inside the caller's transaction. It then copies non-null output values into the
' ByRef arguments before returning the DataSet. No state is kept between calls; only ConfigManager
' settings are read on each call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Gets the period of authorisation.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	        DataType	Direction
    ''' @societyid	int	        Input
    ''' @error	    Varchar(max)	InputOutput    
    ''' @Debug	    bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetPeriodofAuthorisation(transaction As DbTransaction, ByRef return_value As Int32?, societyid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' A Database is resolved on every call, so a caller can point one invocation at another
        ' configured connection without affecting later calls.
        Dim db As Database
        ' Both Nothing and "" fall back to ConfigManager.ConnectionStringName; any other value,
        ' for example "Reporting", is used as the name as given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        ' The command is built as a stored-procedure call, so the name must match the procedure in
        ' the target database exactly, and the parameters below are bound by name.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_b_GetPeriodofAuthorisation")
        ' Because the direction is ReturnValue, the value passed in here only fills the slot; what
        ' matters is the integer the procedure returns, which is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' If needs a common type for DBNull.Value and the nullable, so the Int32? is boxed to
        ' Object; a caller passing Nothing sends SQL NULL rather than 0.
        db.AddParameter(cmd, "@societyId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, If(societyid Is Nothing, DBNull.Value, CType(societyid, Object)))
        ' The caller's current text goes in as the input half of @error, and the procedure may
        ' overwrite it; Nothing is passed as-is to the library.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size for its output buffer; 4000
        ' limits how many characters of the procedure's message can come back.
        cmd.Parameters("@error").Size = 4000
        ' A Nothing debug flag becomes SQL NULL, so the procedure's own default handling of NULL
        ' decides what happens, not False.
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, If(debug Is Nothing, DBNull.Value, CType(debug, Object)))
        Try
            ' The timeout is taken from ConfigManager on every call, so changing that setting
            ' affects the next call without rebuilding anything.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction the library manages its own connection; with one, the command
            ' runs on the transaction's connection so it joins the caller's unit of work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are only read after ExecuteDataSet has consumed every
            ' result set; a DBNull leaves the caller's ByRef value unchanged instead of turning it
            ' into Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' If the procedure sets @error to NULL, the caller keeps the text it passed in, so
            ' callers that test this argument should clear it before the call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            ' The DataSet holds one table per result set the procedure produced; if the procedure
            ' returns no rows, a DataSet with no rows is returned rather than Nothing.
            Return ds
        Catch ex As Exception
            ' Any failure from building the command's execution, running it or converting outputs
            ' goes to the caller, and the Finally below still runs first.
            Throw ex
        Finally
            ' The connection is closed only when this method owned it (no transaction) and it is
            ' still open; a caller's transaction connection is left open so the caller can commit
            ' or roll back.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Get ecs company for ecs type.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsCompany(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs pr_b_GetSBQEcsCompany with no transaction and the default connection string;
        ' return_query and [error] are updated in place after the call.
        Dim result As DataSet = pr_b_GetSBQEcsCompany(Nothing, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Get ecs company for ecs type.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsCompany(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Uses the named connection string but no transaction, so the procedure runs and commits
        ' on its own connection.
        Dim result As DataSet = pr_b_GetSBQEcsCompany(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Get ecs company for ecs type.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsCompany(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Joins the caller's transaction while using the default connection-string name; the
        ' Database is still created from configuration, so it should describe the same database as
        ' the transaction's connection.
        Dim result As DataSet = pr_b_GetSBQEcsCompany(transaction, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function


    ''' <summary>
    ''' Get ecs company for ecs type.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsCompany(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Same connection selection as the other working overloads: Nothing or "" uses the
        ' configured default name.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
                
        ' This procedure takes no input values; all parameters after the return value are outputs
        ' or the debug flag.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_b_GetSBQEcsCompany")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @Return_Query is InputOutput, so the caller's current string is sent in and replaced
        ' only if the procedure returns a non-null value.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Capped at 4000 characters like @error; longer text produced by the procedure cannot come
        ' back through this parameter.
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, If(debug Is Nothing, DBNull.Value, CType(debug, Object)))
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' The transaction decides both which connection runs the command and whether the
            ' Finally below may close it.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The three outputs are copied in a fixed order, but each check is independent, so a
            ' NULL in one does not stop the others from being copied.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' A NULL @Return_Query leaves the caller's return_query as it was before the call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' For example, with transaction = Nothing and the connection still open, it is closed
            ' here; with a transaction passed in, nothing is closed whatever the state.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Gets ecs types.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsType(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs pr_b_GetSBQEcsType on its own connection from the configured default name.
        Dim result As DataSet = pr_b_GetSBQEcsType(Nothing, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Gets ecs types.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsType(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Uses the given connection-string name and no transaction; an empty name still falls back
        ' to the default.
        Dim result As DataSet = pr_b_GetSBQEcsType(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Gets ecs types.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsType(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs inside the caller's transaction; the caller owns that connection and must commit or
        ' roll back after reading the DataSet.
        Dim result As DataSet = pr_b_GetSBQEcsType(transaction, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function


    ''' <summary>
    ''' Gets ecs types.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQEcsType(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The Database is chosen before the command is built, because the command and its
        ' parameters come from that Database's provider.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
                
        ' Parameters are added in the same layout as pr_b_GetSBQEcsCompany, so both calls return
        ' the same kinds of outputs.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_b_GetSBQEcsType")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The input half of @Return_Query is whatever the caller passes, including Nothing.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, If(debug Is Nothing, DBNull.Value, CType(debug, Object)))
        Try
            ' The timeout is set inside the Try, so a failure reading the setting is handled by
            ' the same Finally as an execution failure.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' return_query is only changed when the procedure supplies a value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            ' As with the other procedures, a non-null @error replaces the caller's text and a
            ' NULL leaves it unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing only owned connections keeps transaction-bound calls usable for later
            ' commands on the same transaction.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Gets SBQ societys.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQSocietys(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs pr_b_GetSBQSocietys on its own connection from the configured default name.
        Dim result As DataSet = pr_b_GetSBQSocietys(Nothing, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Gets SBQ societys.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQSocietys(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The named connection is used for this call only; the next call resolves its Database
        ' again.
        Dim result As DataSet = pr_b_GetSBQSocietys(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Gets SBQ societys.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQSocietys(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Passes Nothing for the name, so the configured default Database is paired with the
        ' caller's transaction.
        Dim result As DataSet = pr_b_GetSBQSocietys(transaction, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function


    ''' <summary>
    ''' Gets SBQ societys.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQSocietys(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The named connection string, or the default when empty, selects the Database for this
        ' call only.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
                
        ' No input values are sent apart from the debug flag; the procedure's selection rules live
        ' on the server side.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_b_GetSBQSocietys")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' As in the other SBQ calls, @Return_Query carries text out of the procedure through this
        ' InputOutput parameter.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, If(debug Is Nothing, DBNull.Value, CType(debug, Object)))
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            If transaction Is Nothing Then
                ' ExecuteDataSet fills the whole DataSet before returning, which is why the output
                ' parameters can be read right after.
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' For example, if the procedure leaves @Return_Query NULL and the caller passed "x",
            ' return_query is still "x" afterwards.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            ' The exception is rethrown after nothing else is done, so the ByRef outputs keep
            ' whatever values they had when the failure happened.
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Gets SBQ statement no9.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQStatementNo9(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs pr_b_GetSBQStatementNo9 without a transaction, using the configured default
        ' connection string.
        Dim result As DataSet = pr_b_GetSBQStatementNo9(Nothing, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' Gets SBQ statement no9.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQStatementNo9(ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Named-connection variant without a transaction; the Finally in the working overload
        ' closes the connection if it is still open.
        Dim result As DataSet = pr_b_GetSBQStatementNo9(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Gets SBQ statement no9.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQStatementNo9(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Transaction variant with the default connection-string name.
        Dim result As DataSet = pr_b_GetSBQStatementNo9(transaction, return_value, return_query, [error], debug, Nothing)
        Return result
    End Function


    ''' <summary>
    ''' Gets SBQ statement no9.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	                DataType	Direction
    ''' @error	            Varchar(max)	InputOutput    
    ''' @Debug	            bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSBQStatementNo9(transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' The Database selection step matches every other working overload in this class.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
                
        ' Same parameter layout as the other SBQ procedures: return value, @Return_Query, @error
        ' and @Debug.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_b_GetSBQStatementNo9")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's return_query value is the input half of the parameter and may be
        ' overwritten by the procedure.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, If(debug Is Nothing, DBNull.Value, CType(debug, Object)))
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            If transaction Is Nothing Then
                ' Without a transaction the library opens a connection for this call, and the
                ' Finally closes it if it is left open.
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' The three outputs are read after the DataSet is filled; any one of them may stay
            ' unchanged if the procedure returns NULL for it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections this method opened for itself are closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetail(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs pr_b_GetSavingInterestChartDetail on its own connection from the configured
        ' default; unlike the SBQ calls it has no return_query output.
        Dim result As DataSet = pr_b_GetSavingInterestChartDetail(Nothing, return_value, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetail(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Uses the named connection string; Nothing or "" falls back to the configured default.
        Dim result As DataSet = pr_b_GetSavingInterestChartDetail(Nothing, return_value, [error], debug, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetail(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs inside the caller's transaction using the configured default connection-string
        ' name.
        Dim result As DataSet = pr_b_GetSavingInterestChartDetail(transaction, return_value, [error], debug, Nothing)
        Return result
    End Function


    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetail(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Resolves the Database from the given name or, when it is empty, from the configured
        ' default.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
                
        ' This procedure is bound with only a return value, @error and @Debug, so any query text
        ' it produces comes back as result sets in the DataSet.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_b_GetSavingInterestChartDetail")
        ' return_value is replaced only when the procedure's return code is not DBNull.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' A Nothing debug flag is sent as SQL NULL.
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, If(debug Is Nothing, DBNull.Value, CType(debug, Object)))
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Int32?)
            End If
            ' @error is the only text output for this procedure; a NULL keeps the caller's value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as above: with a transaction passed in, the connection stays
            ' open for the caller.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetailRecord(ByRef return_value As Int32?, p_savinginterestchartid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Passes the chart id through unchanged, with no transaction and the default connection
        ' string; a Nothing id is forwarded as Nothing, and the working overload decides how it is
        ' sent.
        Dim result As DataSet = pr_b_GetSavingInterestChartDetailRecord(Nothing, return_value, p_savinginterestchartid, [error], debug, Nothing)
        Return result
    End Function
    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetailRecord(ByRef return_value As Int32?, p_savinginterestchartid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet
        ' Adds only the connection-string name to the previous overload; the chart id and outputs
        ' are forwarded as given.
        Dim result As DataSet = pr_b_GetSavingInterestChartDetailRecord(Nothing, return_value, p_savinginterestchartid, [error], debug, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' get saving interest chart detail master.
    '''</summary>
    ''' <param name="return_value">
    ''' Name	            DataType	Direction
    ''' @error	        Varchar(max)	InputOutput    
    ''' @Debug	        bit	        Input      
    ''' </param>
    Public Overloads Shared Function pr_b_GetSavingInterestChartDetailRecord(transaction As DbTransaction, ByRef return_value As Int32?, p_savinginterestchartid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet
        ' Runs the chart-detail lookup for one chart id inside the caller's transaction, with
        ' Nothing as the connection-string name so the configured default applies.
        Dim result As DataSet = pr_b_GetSavingInterestChartDetailRecord(transaction, return_value, p_savinginterestchartid, [error], debug, Nothing)
        Return result
    End Function

End Class
