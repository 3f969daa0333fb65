' Wraps database stored procedures in shared methods that each return the procedure's result sets
' as a DataSet. Most procedures here have short overloads that pass Nothing for the transaction
' and/or the connection-string name and forward to one full overload that does the work. The full
' overload picks a Database from the given connection-string name or the ConfigManager default. It
' builds a stored-procedure command with a return-value slot, the inputs (empty nullables become
' DBNull), an InputOutput @error of size 4000 and a debug flag, and runs it with
' ConfigManager.CommandTimeOut. It then copies the return value and @error back through the ByRef
' arguments, and closes the connection itself only when no transaction was given.
Option Strict On

Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    
    Public Shared Function pr_x_r_getAgentName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so passing ""
        ' behaves exactly like passing Nothing. Any other text is handed to DatabaseFactory as the
        ' name of a configured connection.
        If String.IsNullOrEmpty(connectionStringName) Then
             db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
             db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        ' The command text is the procedure name and parameters are bound by name, so every name
        ' added below must match the procedure's own parameter names, spelling included.
        Dim storedProcedureCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getAgentName")
         ' The ReturnValue slot receives the integer from the procedure's RETURN statement. The
         ' value passed in here is not sent to the server, so what return_value holds on entry has
         ' no effect on the call.
         db.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' [error] is both sent and read back. Unlike the nullable inputs, it is passed as it
        ' stands, with no swap to DBNull.
        db.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set afterwards because this AddParameter call takes none. A variable-length
        ' output parameter needs a size so the provider can hold the text the procedure writes
        ' back, and that text is limited to 4000 characters.
        storedProcedureCommand.Parameters("@error").Size = 4000
        ' An empty nullable is sent as DBNull.Value so the procedure receives SQL NULL. A bare
        ' Nothing value would instead leave the parameter treated as not supplied.
        If debug.HasValue Then
            db.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' CommandTimeout is in seconds, and every method here reads the same configured value,
            ' so they all wait equally long before abandoning a slow procedure.
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim oDataSet As DataSet
            ' Without a transaction the command runs on a connection the library opens for it.
            ' With one, the command joins the caller's transaction and its connection, so its
            ' effects commit or roll back with the caller's other work.
            If transaction Is Nothing Then
                oDataSet = db.ExecuteDataSet(storedProcedureCommand)
            Else
                oDataSet = db.ExecuteDataSet(storedProcedureCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has returned, because the provider
            ' fills output and return parameters once the results have been consumed. The DBNull
            ' check keeps return_value at its incoming value when nothing comes back.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter unboxes directly into Nullable(Of Integer). A
                ' procedure ending with RETURN 0 leaves return_value = 0.
                return_value = DirectCast(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            
            ' If the procedure leaves @error as NULL, the caller's [error] keeps whatever it held
            ' before the call. Otherwise [error] receives the returned text, within the
            ' 4000-character size set above.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(storedProcedureCommand, "@error"), String)
            End If
            
            Return oDataSet
        
        Catch ex As Exception
            Throw ex
        
        Finally
            ' The connection is closed here only when this method owns it. Under a caller's
            ' transaction, closing the connection would end a transaction the caller still has to
            ' commit or roll back.
            If transaction Is Nothing Then
                ' The connection is null-checked and only an open one is closed, so Close is never
                ' called on a missing or already closed connection.
                If (storedProcedureCommand.Connection IsNot Nothing) Then
                    If (storedProcedureCommand.Connection.State = ConnectionState.Open) Then
                        storedProcedureCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Overload for the default connection with no transaction. It passes Nothing for both, so the
    ''' full overload uses ConfigManager.ConnectionStringName and runs on its own connection.
    ''' </summary>
    Public Shared Function pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(ByRef return_value As Nullable(Of Integer), ByVal p_lastinspectiondate As Nullable(Of Date), ByVal p_currentinspectiondate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_loanadvordeposit As Nullable(Of Boolean), ByVal p_denominator As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(Nothing, return_value, p_lastinspectiondate, p_currentinspectiondate, p_orgelementid, p_loanadvordeposit, p_denominator, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Same as the overload above but with an explicit connection-string name. Nothing or "" here
    ''' still means the configured default.
    ''' </summary>
    Public Shared Function pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(ByRef return_value As Nullable(Of Integer), ByVal p_lastinspectiondate As Nullable(Of Date), ByVal p_currentinspectiondate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_loanadvordeposit As Nullable(Of Boolean), ByVal p_denominator As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(Nothing, return_value, p_lastinspectiondate, p_currentinspectiondate, p_orgelementid, p_loanadvordeposit, p_denominator, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Overload for running inside a caller's transaction with the default connection name. The
    ''' transaction's connection is used for execution and is left open afterwards.
    ''' </summary>
    Public Shared Function pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lastinspectiondate As Nullable(Of Date), ByVal p_currentinspectiondate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_loanadvordeposit As Nullable(Of Boolean), ByVal p_denominator As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(transaction, return_value, p_lastinspectiondate, p_currentinspectiondate, p_orgelementid, p_loanadvordeposit, p_denominator, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' The three pr_x_r_getAmountWiseClassificationOfLoansAndAdvances overloads above forward here.
    ''' It binds the two inspection dates, the org element id, the loan/deposit flag and the
    ''' denominator, and sends each as NULL when its nullable is empty.
    ''' </summary>
    Public Shared Function pr_x_r_getAmountWiseClassificationOfLoansAndAdvances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_lastinspectiondate As Nullable(Of Date), ByVal p_currentinspectiondate As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_loanadvordeposit As Nullable(Of Boolean), ByVal p_denominator As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
             db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
             db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getAmountWiseClassificationOfLoansAndAdvances")
         db.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each input follows the same rule: HasValue sends the value, otherwise DBNull.Value is
        ' sent. For example, p_lastinspectiondate = Nothing reaches the procedure as NULL, while a
        ' set date goes as DbType.DateTime.
        If p_lastinspectiondate.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_lastInspectionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_lastinspectiondate)
        Else
            db.AddParameter(storedProcedureCommand, "@p_lastInspectionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_currentinspectiondate.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_currentInspectionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_currentinspectiondate)
        Else
            db.AddParameter(storedProcedureCommand, "@p_currentInspectionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_orgelementid.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(storedProcedureCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        ' The flag has three possible states on the way in: True, False, or NULL when the caller
        ' leaves it empty.
        If p_loanadvordeposit.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_LoanAdvOrDeposit", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_loanadvordeposit)
        Else
            db.AddParameter(storedProcedureCommand, "@p_LoanAdvOrDeposit", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        ' The decimal denominator is typed as DbType.Currency rather than DbType.Decimal, so it is
        ' bound as a money value. An empty nullable sends NULL, not 0.
        If p_denominator.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_denominator", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_denominator)
        Else
            db.AddParameter(storedProcedureCommand, "@p_denominator", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
         ' As in the other wrappers, the caller's current [error] text is sent and then read back
         ' after execution. The 4000 size on the next line must be in place before the command
         ' runs.
         db.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim oDataSet As DataSet
            ' Passing a transaction selects the ExecuteDataSet overload that enlists the command
            ' in it, so the transaction must still be active when this runs.
            If transaction Is Nothing Then
                oDataSet = db.ExecuteDataSet(storedProcedureCommand)
            Else
                oDataSet = db.ExecuteDataSet(storedProcedureCommand, transaction)
            End If
            ' If the procedure ends with RETURN 2, return_value becomes 2 here. A DBNull result
            ' leaves the caller's variable untouched.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            
            ' The CType conversion turns the returned object into a String for the ByRef [error].
            ' The DBNull guard matters here, because converting DBNull to String would fail.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(storedProcedureCommand, "@error"), String)
            End If
            
            Return oDataSet
        
        Catch ex As Exception
            Throw ex
        
        Finally
            ' Closing is skipped under a transaction, which leaves the caller responsible for that
            ' connection's lifetime.
            If transaction Is Nothing Then
                If (storedProcedureCommand.Connection IsNot Nothing) Then
                    If (storedProcedureCommand.Connection.State = ConnectionState.Open) Then
                        storedProcedureCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction: forwards with Nothing for both the transaction and the
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageDeposit(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cainterestrate As Nullable(Of Decimal), ByVal p_isfd As Nullable(Of Boolean), ByVal p_isrd As Nullable(Of Boolean), ByVal p_issb As Nullable(Of Boolean), ByVal p_isca As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAverageDeposit(Nothing, return_value, p_date, p_orgelementid, p_cainterestrate, p_isfd, p_isrd, p_issb, p_isca, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection without a transaction. An empty name still falls back to the configured
    ''' default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageDeposit(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cainterestrate As Nullable(Of Decimal), ByVal p_isfd As Nullable(Of Boolean), ByVal p_isrd As Nullable(Of Boolean), ByVal p_issb As Nullable(Of Boolean), ByVal p_isca As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAverageDeposit(Nothing, return_value, p_date, p_orgelementid, p_cainterestrate, p_isfd, p_isrd, p_issb, p_isca, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageDeposit(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cainterestrate As Nullable(Of Decimal), ByVal p_isfd As Nullable(Of Boolean), ByVal p_isrd As Nullable(Of Boolean), ByVal p_issb As Nullable(Of Boolean), ByVal p_isca As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAverageDeposit(transaction, return_value, p_date, p_orgelementid, p_cainterestrate, p_isfd, p_isrd, p_issb, p_isca, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Full overload for pr_x_r_getAverageDeposit. The four Boolean flags p_isfd, p_isrd, p_issb
    ''' and p_isca are independent inputs, each sent as True, False or NULL.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageDeposit(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_cainterestrate As Nullable(Of Decimal), ByVal p_isfd As Nullable(Of Boolean), ByVal p_isrd As Nullable(Of Boolean), ByVal p_issb As Nullable(Of Boolean), ByVal p_isca As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
             db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
             db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getAverageDeposit")
         db.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(storedProcedureCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_orgelementid.HasValue Then
            ' The parameter name @p_OrgELementId is passed exactly as written, since binding is by
            ' name; keep its spelling when editing.
            db.AddParameter(storedProcedureCommand, "@p_OrgELementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(storedProcedureCommand, "@p_OrgELementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        ' p_cainterestrate is a decimal sent as DbType.Currency, and an empty nullable sends NULL
        ' rather than 0.
        If p_cainterestrate.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_CAInterestRate", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_cainterestrate)
        Else
            db.AddParameter(storedProcedureCommand, "@p_CAInterestRate", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_isfd.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_isFd", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isfd)
        Else
            db.AddParameter(storedProcedureCommand, "@p_isFd", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_isrd.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_isRd", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isrd)
        Else
            db.AddParameter(storedProcedureCommand, "@p_isRd", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_issb.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_isSB", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_issb)
        Else
            db.AddParameter(storedProcedureCommand, "@p_isSB", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_isca.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_isCA", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isca)
        Else
            db.AddParameter(storedProcedureCommand, "@p_isCA", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
         db.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' This procedure's flag is written @Debug, while pr_x_r_getAgentName uses @debug. Each
            ' name is passed through unchanged, so keep each spelling as it stands.
            db.AddParameter(storedProcedureCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcedureCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim oDataSet As DataSet
            ' A Nothing transaction, as sent by the two overloads that take none, takes this
            ' branch.
            If transaction Is Nothing Then
                oDataSet = db.ExecuteDataSet(storedProcedureCommand)
            Else
                oDataSet = db.ExecuteDataSet(storedProcedureCommand, transaction)
            End If
            ' Return value and @error are read only after the result sets have been fetched into
            ' the DataSet, the point at which the provider has filled them.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(storedProcedureCommand, "@error"), String)
            End If
            
            Return oDataSet
        
        Catch ex As Exception
            Throw ex
        
        Finally
            ' Only a connection this method caused to be opened is closed. A caller's transaction
            ' keeps its connection open for further commands.
            If transaction Is Nothing Then
                If (storedProcedureCommand.Connection IsNot Nothing) Then
                    If (storedProcedureCommand.Connection.State = ConnectionState.Open) Then
                        storedProcedureCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction for pr_x_r_getAverageLoanAndAdvances.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageLoanAndAdvances(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAverageLoanAndAdvances(Nothing, return_value, p_date, p_orgelementid, p_criteria, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection without a transaction, forwarding the name unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageLoanAndAdvances(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getAverageLoanAndAdvances(Nothing, return_value, p_date, p_orgelementid, p_criteria, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Caller's transaction with the default connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getAverageLoanAndAdvances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getAverageLoanAndAdvances(transaction, return_value, p_date, p_orgelementid, p_criteria, [error], debug, Nothing)
    End Function
    
    Public Shared Function pr_x_r_getAverageLoanAndAdvances(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of Date), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_criteria As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
             db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
             db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getAverageLoanAndAdvances")
         db.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(storedProcedureCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        If p_orgelementid.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_OrgELementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(storedProcedureCommand, "@p_OrgELementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        ' The string check is against Nothing only, so p_criteria = "" is sent as an empty string,
        ' not NULL.
        If (Not (p_criteria) Is Nothing) Then
            db.AddParameter(storedProcedureCommand, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(storedProcedureCommand, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The criterion is sent with a size of 50, so longer text is cut to its first 50
        ' characters before it reaches the procedure.
        storedProcedureCommand.Parameters("@p_Criteria").Size = 50
        ' [error] travels in and out through this parameter. Its size is fixed right after it is
        ' added, because AddParameter does not set one.
        db.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(storedProcedureCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcedureCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim oDataSet As DataSet
            ' With no transaction the library manages the connection for this call. Otherwise the
            ' caller's open transaction supplies it.
            If transaction Is Nothing Then
                oDataSet = db.ExecuteDataSet(storedProcedureCommand)
            Else
                oDataSet = db.ExecuteDataSet(storedProcedureCommand, transaction)
            End If
            ' A procedure that returns no status leaves DBNull here, and return_value then stays
            ' as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(storedProcedureCommand, "@error"), String)
            End If
            
            Return oDataSet
        
        Catch ex As Exception
            Throw ex
        
        Finally
            ' Closing only applies to the non-transaction path, for the same ownership reason as
            ' the other wrappers.
            If transaction Is Nothing Then
                If (storedProcedureCommand.Connection IsNot Nothing) Then
                    If (storedProcedureCommand.Connection.State = ConnectionState.Open) Then
                        storedProcedureCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction for pr_x_r_getBankBranchList.
    ''' </summary>
    Public Shared Function pr_x_r_getBankBranchList(ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getBankBranchList(Nothing, return_value, p_banklistid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection without a transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getBankBranchList(ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_r_getBankBranchList(Nothing, return_value, p_banklistid, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Caller's transaction with the default connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getBankBranchList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getBankBranchList(transaction, return_value, p_banklistid, [error], debug, Nothing)
    End Function
    
    Public Shared Function pr_x_r_getBankBranchList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_banklistid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
             db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
             db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getBankBranchList")
         db.AddParameter(storedProcedureCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' With p_banklistid = 7 the procedure receives 7. With Nothing it receives NULL, and any
        ' meaning of NULL is up to the procedure.
        If p_banklistid.HasValue Then
            db.AddParameter(storedProcedureCommand, "@p_bankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_banklistid)
        Else
            db.AddParameter(storedProcedureCommand, "@p_bankListId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
         ' [error] is passed without a DBNull swap, so whatever the caller holds in it is what the
         ' procedure receives.
         db.AddParameter(storedProcedureCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        storedProcedureCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcedureCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            storedProcedureCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim oDataSet As DataSet
            ' Both execution paths fill the same oDataSet, so the read-back of output values below
            ' runs the same way either way.
            If transaction Is Nothing Then
                oDataSet = db.ExecuteDataSet(storedProcedureCommand)
            Else
                oDataSet = db.ExecuteDataSet(storedProcedureCommand, transaction)
            End If
            ' The return value is fetched again for the cast after the DBNull check; the two reads
            ' return the same stored parameter value.
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(db.GetParameterValue(storedProcedureCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            
            If Not IsDBNull(db.GetParameterValue(storedProcedureCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(storedProcedureCommand, "@error"), String)
            End If
            
            Return oDataSet
        
        Catch ex As Exception
            Throw ex
        
        Finally
            ' Under a transaction this block does nothing, so the caller's connection stays open
            ' for later commands in that transaction.
            If transaction Is Nothing Then
                If (storedProcedureCommand.Connection IsNot Nothing) Then
                    If (storedProcedureCommand.Connection.State = ConnectionState.Open) Then
                        storedProcedureCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction for pr_x_r_getBillHundiInformation. It forwards Nothing
    ''' for the transaction and the connection-string name, leaving both defaults to the fuller
    ''' overload.
    ''' </summary>
    Public Shared Function pr_x_r_getBillHundiInformation(ByRef return_value As Nullable(Of Integer), ByVal p_billcollectionid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_r_getBillHundiInformation(Nothing, return_value, p_billcollectionid, [error], debug, Nothing)
    End Function
    
End Class
