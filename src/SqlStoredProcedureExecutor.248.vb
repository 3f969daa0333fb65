' Wraps SQL Server stored procedures as shared functions that return the procedure's result sets
' as a DataSet, with output values copied back into ByRef arguments. For each procedure, the
' shorter overloads fill in Nothing for the transaction and/or the connection-string name and
' forward to the longest overload. The longest overload picks a Database, builds the command
' parameter by parameter, runs it inside or outside the caller's transaction, and then reads
' output values. The only state the calls share is what ConfigManager supplies: a default
' connection-string name and a command timeout.
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Runs pr_x_ReconciliationTransaction with an entered-by id and an XML string. It returns the
    ''' procedure's result sets and writes the return code and error text back through the ByRef
    ''' arguments.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransaction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal [connectionStringName] As String) As DataSet
        
        ' A null or empty connectionStringName falls back to the configured default, so callers
        ' that pass Nothing reach the application's usual database.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        ' The command's parameters are added by name below; each name has to match a parameter the
        ' procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_ReconciliationTransaction")
        ' ReturnValue parameters are filled by the server after execution, so the incoming
        ' return_value does not affect the call and is only overwritten afterwards.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nullable arguments without a value are sent as DBNull, so a missing entered-by id
        ' reaches the procedure as SQL NULL rather than as 0.
        If (p_enteredby.HasValue) Then
            db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A Nothing string is sent as DBNull. An empty string is still sent as a real value, so ""
        ' and Nothing reach the procedure differently.
        If (Not p_xml Is Nothing) Then
            db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
        Else
            db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after the parameter is added and caps the text that is sent at 8000
        ' characters; longer XML is cut to that length.
        cmd.Parameters("@p_xml").Size = 8000
        ' @error is InputOutput, so the caller's current text is sent in and may be replaced by
        ' the procedure's message; its size allows up to 4000 characters either way.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' When debug is not given, it goes to the procedure as NULL, and the procedure then
        ' decides what that means.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
        Try
            ' The timeout comes from configuration (in seconds for DbCommand), so every call in
            ' this class shares one limit.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsEnterPrise As DataSet
            ' With no transaction, the Database opens its own connection. With one, the command
            ' joins the caller's transaction and its connection.
            If (transaction Is Nothing) Then
                dsEnterPrise = db.ExecuteDataSet(cmd)
            Else
                dsEnterPrise = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has consumed every result set,
            ' because SQL Server sends output and return values last. A DBNull result leaves the
            ' caller's variable as it was.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, the caller's [error] keeps whatever text it
            ' passed in, so callers should clear it before the call if they test it afterwards.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsEnterPrise
            
        Catch ex As Exception
            
            Throw ex
        Finally
            ' This runs on success and on an exception. A connection is closed only when no
            ' transaction was passed, because a caller-owned transaction still needs its
            ' connection open for commit or rollback.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Runs outside any transaction on the default connection by passing Nothing for both. The
    ''' ByRef return_value and [error] are forwarded ByRef, so the outputs reach the caller.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransactionDetail(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_ReconciliationTransactionDetail(Nothing, return_value, p_accountheadid, p_accountid, p_enteredby, p_xml, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Same as the shorter overload but names the connection string; passing Nothing or "" still
    ''' falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransactionDetail(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal [connectionStringName] As String) As DataSet
        Return pr_x_ReconciliationTransactionDetail(Nothing, return_value, p_accountheadid, p_accountid, p_enteredby, p_xml, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Joins the caller's transaction on the default connection string; the caller stays
    ''' responsible for committing or rolling back and for closing the connection.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransactionDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_ReconciliationTransactionDetail(transaction, return_value, p_accountheadid, p_accountid, p_enteredby, p_xml, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Runs pr_x_ReconciliationTransactionDetail for an account head and account. It returns the
    ''' result sets and copies back the return code and error text, following the same build,
    ''' execute and read-back order as the method above.
    ''' </summary>
    Public Shared Function pr_x_ReconciliationTransactionDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_enteredby As Nullable(Of Integer), ByVal p_xml As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal [connectionStringName] As String) As DataSet
        
        Dim db As Database
        ' Same fallback as above: Nothing or an empty name selects
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_ReconciliationTransactionDetail")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each of the three ids is sent independently, as its value or as NULL, so a caller can
        ' leave out either account filter.
        If (p_accountheadid.HasValue) Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_accountid.HasValue) Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_enteredby.HasValue) Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_xml Is Nothing) Then
            db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
        Else
            db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' This procedure's XML is capped at 4000 characters, half the limit used for
        ' pr_x_ReconciliationTransaction, so XML that fits one call may be shortened in the other.
        cmd.Parameters("@p_xml").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsEnterPrise As DataSet
            ' The transaction decides the connection: Nothing lets the Database manage one, and
            ' otherwise the transaction's own connection is used.
            If (transaction Is Nothing) Then
                dsEnterPrise = db.ExecuteDataSet(cmd)
            Else
                dsEnterPrise = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is read after execution and copied only when it is not NULL.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsEnterPrise
            
        Catch ex As Exception
            
            Throw ex
        Finally
            ' Skips closing when a transaction was passed, so work done by this call stays
            ' uncommitted until the caller ends the transaction.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Forwards with no transaction and the default connection string. p_out_totalrowcount is
    ''' ByRef, so the total row count reported by the procedure comes back to the caller.
    ''' </summary>
    Public Shared Function pr_x_SB_GetLoanRepaymentTran(ByRef return_value As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadcode As String, ByVal p_headname As String, ByVal p_accountnumber As Nullable(Of Integer), ByVal p_accountname As String, ByVal p_totalrepayment As Nullable(Of Decimal), ByVal p_source As String, ByVal p_userid As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_totalrowcount As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_SB_GetLoanRepaymentTran(Nothing, return_value, p_transactiondate, p_accountheadcode, p_headname, p_accountnumber, p_accountname, p_totalrepayment, p_source, p_userid, p_rowcount, p_criteria, p_out_totalrowcount, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Adds only the connection-string name; the transaction is still Nothing, so the call runs on
    ''' its own connection.
    ''' </summary>
    Public Shared Function pr_x_SB_GetLoanRepaymentTran(ByRef return_value As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadcode As String, ByVal p_headname As String, ByVal p_accountnumber As Nullable(Of Integer), ByVal p_accountname As String, ByVal p_totalrepayment As Nullable(Of Decimal), ByVal p_source As String, ByVal p_userid As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_totalrowcount As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal [connectionStringName] As String) As DataSet
        Return pr_x_SB_GetLoanRepaymentTran(Nothing, return_value, p_transactiondate, p_accountheadcode, p_headname, p_accountnumber, p_accountname, p_totalrepayment, p_source, p_userid, p_rowcount, p_criteria, p_out_totalrowcount, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_SB_GetLoanRepaymentTran(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadcode As String, ByVal p_headname As String, ByVal p_accountnumber As Nullable(Of Integer), ByVal p_accountname As String, ByVal p_totalrepayment As Nullable(Of Decimal), ByVal p_source As String, ByVal p_userid As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_totalrowcount As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_SB_GetLoanRepaymentTran(transaction, return_value, p_transactiondate, p_accountheadcode, p_headname, p_accountnumber, p_accountname, p_totalrepayment, p_source, p_userid, p_rowcount, p_criteria, p_out_totalrowcount, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Runs pr_x_SB_GetLoanRepaymentTran with optional filters, a row limit and criteria text. It
    ''' returns the result sets and copies back the return code, total row count and error text.
    ''' </summary>
    Public Shared Function pr_x_SB_GetLoanRepaymentTran(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadcode As String, ByVal p_headname As String, ByVal p_accountnumber As Nullable(Of Integer), ByVal p_accountname As String, ByVal p_totalrepayment As Nullable(Of Decimal), ByVal p_source As String, ByVal p_userid As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByVal p_criteria As String, ByRef p_out_totalrowcount As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal [connectionStringName] As String) As DataSet
        
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_SB_GetLoanRepaymentTran")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A date without a value is sent as NULL. A date with a value keeps its time part as a
        ' DbType.DateTime value.
        If (p_transactiondate.HasValue) Then
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(cmd, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_accountheadcode Is Nothing) Then
            db.AddParameter(cmd, "@p_AccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadcode)
        Else
            db.AddParameter(cmd, "@p_AccountHeadCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Caps the code at 5 characters; for example, a 7-character code is sent as its first 5.
        cmd.Parameters("@p_AccountHeadCode").Size = 5
        If (Not p_headname Is Nothing) Then
            db.AddParameter(cmd, "@p_HeadName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_headname)
        Else
            db.AddParameter(cmd, "@p_HeadName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Head names longer than 100 characters are shortened to 100 when sent.
        cmd.Parameters("@p_HeadName").Size = 100
        If (p_accountnumber.HasValue) Then
            db.AddParameter(cmd, "@p_AccountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(cmd, "@p_AccountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_accountname Is Nothing) Then
            db.AddParameter(cmd, "@p_AccountName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountname)
        Else
            db.AddParameter(cmd, "@p_AccountName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Account names are capped at 350 characters.
        cmd.Parameters("@p_AccountName").Size = 350
        If (p_totalrepayment.HasValue) Then
            ' DbType.Currency maps to SQL Server money, which keeps four decimal places, so a
            ' repayment of 12.34567 is sent as 12.3457.
            db.AddParameter(cmd, "@p_TotalRepayment", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_totalrepayment)
        Else
            db.AddParameter(cmd, "@p_TotalRepayment", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_source Is Nothing) Then
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Source text is capped at 20 characters.
        cmd.Parameters("@p_Source").Size = 20
        If (p_userid.HasValue) Then
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The row limit is sent as NULL when not given, and the procedure decides what an unset
        ' limit means.
        If (p_rowcount.HasValue) Then
            db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(cmd, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If (Not p_criteria Is Nothing) Then
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(cmd, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Criteria text longer than 1000 characters is cut to 1000 before it reaches the
        ' procedure.
        cmd.Parameters("@p_criteria").Size = 1000
        ' InputOutput lets the procedure report a total count separate from the rows it returns.
        ' For example, a row limit of 50 can return 50 rows while this reports 1200.
        db.AddParameter(cmd, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' This procedure's debug parameter is named @Debug, unlike @debug in the two procedures
        ' above.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dsEnterPrise As DataSet
            ' As in the other methods, a non-null transaction makes the procedure part of the
            ' caller's unit of work.
            If (transaction Is Nothing) Then
                dsEnterPrise = db.ExecuteDataSet(cmd)
            Else
                dsEnterPrise = db.ExecuteDataSet(cmd, transaction)
            End If
            ' All three outputs are read only after the DataSet has been filled; each one is
            ' copied only when non-NULL, so a NULL total row count leaves the caller's previous
            ' value unchanged.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@p_out_totalRowCount"))) Then
                p_out_totalrowcount = CType(db.GetParameterValue(cmd, "@p_out_totalRowCount"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsEnterPrise
            
        Catch ex As Exception
            
            Throw ex
        Finally
            ' Exceptions from execution propagate to the caller after this block. The connection
            ' is closed only when this call did not run in the caller's transaction.
            If (transaction Is Nothing) Then
                If (Not cmd.Connection Is Nothing) Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Forwards to the overload that takes a transaction and a connection-string name, passing
    ''' Nothing for both. Its ByRef row count, return code and error text carry the outputs back.
    ''' </summary>
    Public Shared Function pr_x_SB_GetSbCaRdAccClosing(ByRef return_value As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_source As String, ByVal p_workingdate As Nullable(Of DateTime), ByVal p_criteria As String, ByVal p_scrollno As Nullable(Of Integer), ByVal p_accountheadcode As String, ByVal p_accountno As String, ByVal p_accountname As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_SB_GetSbCaRdAccClosing(Nothing, return_value, p_rowcount, p_out_totalrowcount, p_source, p_workingdate, p_criteria, p_scrollno, p_accountheadcode, p_accountno, p_accountname, p_enteredby, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Passes the named connection string through with no transaction; an empty or null name
    ''' selects the configured default there.
    ''' </summary>
    Public Shared Function pr_x_SB_GetSbCaRdAccClosing(ByRef return_value As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_source As String, ByVal p_workingdate As Nullable(Of DateTime), ByVal p_criteria As String, ByVal p_scrollno As Nullable(Of Integer), ByVal p_accountheadcode As String, ByVal p_accountno As String, ByVal p_accountname As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal [connectionStringName] As String) As DataSet
        Return pr_x_SB_GetSbCaRdAccClosing(Nothing, return_value, p_rowcount, p_out_totalrowcount, p_source, p_workingdate, p_criteria, p_scrollno, p_accountheadcode, p_accountno, p_accountname, p_enteredby, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Passes the caller's transaction through with Nothing for the connection-string name, so the
    ''' default connection string is used.
    ''' </summary>
    Public Shared Function pr_x_SB_GetSbCaRdAccClosing(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_source As String, ByVal p_workingdate As Nullable(Of DateTime), ByVal p_criteria As String, ByVal p_scrollno As Nullable(Of Integer), ByVal p_accountheadcode As String, ByVal p_accountno As String, ByVal p_accountname As String, ByVal p_enteredby As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_x_SB_GetSbCaRdAccClosing(transaction, return_value, p_rowcount, p_out_totalrowcount, p_source, p_workingdate, p_criteria, p_scrollno, p_accountheadcode, p_accountno, p_accountname, p_enteredby, [error], debug, Nothing)
    End Function
    
End Class
