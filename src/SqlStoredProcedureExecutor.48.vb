' Wraps several SQL Server stored procedures as shared functions, each returning the procedure's
' result sets as a DataSet. For each procedure, the shorter overloads forward to a fuller
' overload, passing Nothing for the transaction and for the connection string name when the caller
' leaves them out. The full overload picks a database from the given or configured connection
' string name and builds a stored-procedure command. That command gets a return-value parameter,
' one input parameter per argument (DBNull when the argument is Nothing) and any input/output
' parameters, and runs inside or outside the caller's transaction. Afterwards it copies the return
' value and non-null outputs back into the caller's ByRef arguments, and it closes the command's
' connection only when no transaction was supplied.
Option Strict On
Option Explicit On

#Region "Namespace Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlTypes

#End Region

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_b_DDPOPrintSetting"

    ' Executes Sql Server Stored Procedure - pr_b_DDPOPrintSetting
    Public Shared Function pr_b_DDPOPrintSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), ddponumbersid As String, isdd As System.Nullable(Of [Int32]), p_passbookformatid As System.Nullable(Of [Int32]), demanddraftid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to the configured default
        ' name. For example, every short overload passes Nothing and ends up on
        ' ConfigManager.ConnectionStringName. Any other text must name a connection string the
        ' factory can resolve, or CreateDatabase fails before a command exists.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The name must match the procedure on the server. With a stored-procedure command,
        ' parameters are matched by name, so their names, not the order they are added, must agree
        ' with the procedure's declaration.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_DDPOPrintSetting")
        ' With ReturnValue direction the value passed in is not sent to the server. After
        ' execution this parameter holds the integer from the procedure's RETURN statement, which
        ' is read back further down.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Optional Parameter
        If ddponumbersid IsNot Nothing Then
            db.AddParameter(command, "@DDPONumbersId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, ddponumbersid)
        Else
            db.AddParameter(command, "@DDPONumbersId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after the If so that both branches, including the NULL case, declare the
        ' same varchar length of 100. A longer ddponumbersid is limited to 100 characters by the
        ' provider when sent.
        command.Parameters("@DDPONumbersId").Size = 100
        ' Optional Parameter
        If isdd IsNot Nothing Then
            db.AddParameter(command, "@IsDD", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, isdd)
        Else
            db.AddParameter(command, "@IsDD", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional Parameter
        If p_passbookformatid IsNot Nothing Then
            db.AddParameter(command, "@p_PassBookFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passbookformatid)
        Else
            db.AddParameter(command, "@p_PassBookFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional Parameter
        If demanddraftid IsNot Nothing Then
            db.AddParameter(command, "@DemandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, demanddraftid)
        Else
            db.AddParameter(command, "@DemandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error travels both ways: the caller's current text goes in and the procedure may
        ' replace it. The ByRef argument changes only after a run that does not throw.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit Size so the provider can reserve room for
        ' the text coming back. 4000 is the most this wrapper can return in [error].
        command.Parameters("@error").Size = 4000
        ' Optional Parameter
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is taken from configuration on every call and replaces the command's
            ' default, so long-running procedures are governed by that one setting.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the library supplies and opens a connection just for this
            ' call. With one, the command runs on the transaction's connection, so its work
            ' commits or rolls back together with the caller's other statements.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Output values exist only after execution. A DBNull return leaves return_value as the
            ' caller passed it. For example, a procedure that ends with RETURN 0 sets return_value
            ' to 0, while an exception skips this copy entirely.
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' [error] is overwritten only when the procedure leaves a non-null value in @error. A
            ' NULL output keeps the caller's original text, so callers should not assume the
            ' variable was cleared.
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure. When a transaction was supplied, its connection is
            ' left open: the caller owns it and must close it after commit or rollback, and
            ' closing it here would cut off work still pending in that transaction.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
                AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_b_FDPrintSetting"

    ' Executes Sql Server Stored Procedure - pr_b_FDPrintSetting
    Public Shared Function pr_b_FDPrintSetting(ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), p_passbookformatid As System.Nullable(Of [Int32]), p_fdcounterformatid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' The shortest form runs with no transaction and the configured connection string.
        ' return_value and [error] are passed on ByRef, so whatever the full overload writes back
        ' reaches this caller.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_FDPrintSetting(Nothing, return_value, accountid, p_passbookformatid, p_fdcounterformatid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_FDPrintSetting
    Public Shared Function pr_b_FDPrintSetting(ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), p_passbookformatid As System.Nullable(Of [Int32]), p_fdcounterformatid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        ' Takes an explicit connection string name but no transaction. A Nothing or empty name
        ' still resolves to the configured default inside the full overload.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_FDPrintSetting(Nothing, return_value, accountid, p_passbookformatid, p_fdcounterformatid, [error], debug, connectionStringName)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_FDPrintSetting
    Public Shared Function pr_b_FDPrintSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), p_passbookformatid As System.Nullable(Of [Int32]), p_fdcounterformatid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Joins the caller's transaction while passing Nothing for the connection string name. The
        ' command then executes on the transaction's own connection, and the Finally block leaves
        ' that connection open.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_FDPrintSetting(transaction, return_value, accountid, p_passbookformatid, p_fdcounterformatid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_FDPrintSetting
    Public Shared Function pr_b_FDPrintSetting(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), accountid As System.Nullable(Of [Int32]), p_passbookformatid As System.Nullable(Of [Int32]), p_fdcounterformatid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Same build-execute-copy sequence as the other full overloads. Only the procedure name
        ' and the middle input parameters differ.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_FDPrintSetting")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Optional Parameter
        If accountid IsNot Nothing Then
            ' AccountId, PassBookFormatId and FDCounterFormatId are each sent as NULL when
            ' omitted. Passing Nothing for all three sends three NULLs, and the procedure decides
            ' what that means.
            db.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(command, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional Parameter
        If p_passbookformatid IsNot Nothing Then
            db.AddParameter(command, "@p_PassBookFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passbookformatid)
        Else
            db.AddParameter(command, "@p_PassBookFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional Parameter
        If p_fdcounterformatid IsNot Nothing Then
            db.AddParameter(command, "@p_FDCounterFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fdcounterformatid)
        Else
            db.AddParameter(command, "@p_FDCounterFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' As in the other procedures, the 4000-character size caps the text that can come back
        ' through [error].
        command.Parameters("@error").Size = 4000
        ' Optional Parameter
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ' Each table the procedure selects becomes one DataTable in the returned DataSet,
                ' in the order the procedure produces them. Callers index into ds.Tables on that
                ' basis.
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Identical cleanup rule: only a connection this call obtained itself, with no
            ' transaction supplied, is closed here.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
                AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_b_GetAccountList"

    ' Executes Sql Server Stored Procedure - pr_b_GetAccountList
    Public Shared Function pr_b_GetAccountList(ByRef return_value As System.Nullable(Of [Int32]), p_accountheadid As System.Nullable(Of [Int32]), p_accountnumber As System.Nullable(Of [Int32]), p_criteria As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Defaults to no transaction and the configured connection. There is no [error] argument
        ' in this family because the procedure takes no @error parameter.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAccountList(Nothing, return_value, p_accountheadid, p_accountnumber, p_criteria, debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAccountList
    Public Shared Function pr_b_GetAccountList(ByRef return_value As System.Nullable(Of [Int32]), p_accountheadid As System.Nullable(Of [Int32]), p_accountnumber As System.Nullable(Of [Int32]), p_criteria As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAccountList(Nothing, return_value, p_accountheadid, p_accountnumber, p_criteria, debug, connectionStringName)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAccountList
    Public Shared Function pr_b_GetAccountList(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_accountheadid As System.Nullable(Of [Int32]), p_accountnumber As System.Nullable(Of [Int32]), p_criteria As String, debug As System.Nullable(Of [Boolean])) As DataSet
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAccountList(transaction, return_value, p_accountheadid, p_accountnumber, p_criteria, debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAccountList
    Public Shared Function pr_b_GetAccountList(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_accountheadid As System.Nullable(Of [Int32]), p_accountnumber As System.Nullable(Of [Int32]), p_criteria As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetAccountList")
        ' The return value is the only output of this procedure besides its result sets.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Optional Parameter
        If p_accountheadid IsNot Nothing Then
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional Parameter
        If p_accountnumber IsNot Nothing Then
            db.AddParameter(command, "@p_AccountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(command, "@p_AccountNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional Parameter
        If p_criteria IsNot Nothing Then
            ' The criteria text is passed through unchanged. An empty string is sent as an empty
            ' varchar rather than NULL, because only Nothing switches to DBNull.Value.
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Caps @p_criteria at 1000 characters. The size is set after the If, so it applies to the
        ' NULL case as well.
        command.Parameters("@p_criteria").Size = 1000
        ' Optional Parameter
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Only @RETURN_VALUE is copied back here. A maintainer adding an output parameter to
            ' the procedure must also add it to the parameter list and read it back after
            ' execution.
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection cleanup follows the same transaction-ownership rule as the other
            ' procedures.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
                AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_b_GetAgentFDLienAccounts"

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentFDLienAccounts
    Public Shared Function pr_b_GetAgentFDLienAccounts(ByRef return_value As System.Nullable(Of [Int32]), p_agentaccountid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Shortest overload; it forwards Nothing for the transaction and the connection string
        ' name and passes return_value and [error] through by reference.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentFDLienAccounts(Nothing, return_value, p_agentaccountid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentFDLienAccounts
    Public Shared Function pr_b_GetAgentFDLienAccounts(ByRef return_value As System.Nullable(Of [Int32]), p_agentaccountid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        ' Outside any transaction, with a chosen or default connection string name.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentFDLienAccounts(Nothing, return_value, p_agentaccountid, [error], debug, connectionStringName)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentFDLienAccounts
    Public Shared Function pr_b_GetAgentFDLienAccounts(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_agentaccountid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Inside the caller's transaction, using the configured connection string name.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentFDLienAccounts(transaction, return_value, p_agentaccountid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentFDLienAccounts
    Public Shared Function pr_b_GetAgentFDLienAccounts(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_agentaccountid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetAgentFDLienAccounts")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Optional Parameter
        If p_agentaccountid IsNot Nothing Then
            ' The single filter for this procedure; when it is Nothing, the procedure receives a
            ' NULL @p_agentAccountId.
            db.AddParameter(command, "@p_agentAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentaccountid)
        Else
            db.AddParameter(command, "@p_agentAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Sent with the caller's current [error] value and read back after execution.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' Optional Parameter
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' The return value and @error are read back in sequence, each only when not DBNull, so
            ' either can change independently of the other.
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction, if any, keeps its connection open after this call.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
                AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_b_GetAgentIdFromAcNo"

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAcNo
    Public Shared Function pr_b_GetAgentIdFromAcNo(ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Forwards with no transaction and the default connection. p_outclientid is ByRef, so the
        ' client id found by the procedure flows back to this caller.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentIdFromAcNo(Nothing, return_value, p_accountid, p_outclientid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAcNo
    Public Shared Function pr_b_GetAgentIdFromAcNo(ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        ' Explicit connection string name, no transaction; p_outclientid still returns through the
        ' full overload.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentIdFromAcNo(Nothing, return_value, p_accountid, p_outclientid, [error], debug, connectionStringName)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAcNo
    Public Shared Function pr_b_GetAgentIdFromAcNo(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Runs in the caller's transaction with the configured connection string name.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentIdFromAcNo(transaction, return_value, p_accountid, p_outclientid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAcNo
    Public Shared Function pr_b_GetAgentIdFromAcNo(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_b_GetAgentIdFromAcNo")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Optional Parameter
        If p_accountid IsNot Nothing Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Input/output Int32: the caller's current p_outclientid is sent in and the procedure may
        ' replace it. No Size is set because Int32 is fixed-width.
        db.AddParameter(command, "@p_outClientId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outclientid)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' Optional Parameter
        If debug IsNot Nothing Then
            ' Unlike the other procedures in this file, the parameter here is spelled @Debug. It
            ' is bound by this exact name when read from the command.
            db.AddParameter(command, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = DirectCast(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of [Int32]))
            End If
            ' Copied back only when non-null. For example, if the procedure sets the output to 42,
            ' p_outclientid becomes 42, while a NULL output leaves the caller's prior value
            ' unchanged.
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@p_outClientId"))) Then
                p_outclientid = DirectCast(db.GetParameterValue(command, "@p_outClientId"), System.Nullable(Of [Int32]))
            End If
            ' [error] is read after the client id; both come from the same executed command.
            If (Not Information.IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup closes the connection only when this call was made without a transaction.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing _
                AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "pr_b_GetAgentIdFromAccountNumber"

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAccountNumber
    Public Shared Function pr_b_GetAgentIdFromAccountNumber(ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Forwards with Nothing for both the transaction and the connection string name, so the
        ' call uses the configured connection outside any caller transaction. return_value,
        ' p_outclientid and [error] pass through by reference.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentIdFromAccountNumber(Nothing, return_value, p_accountid, p_outclientid, [error], debug, Nothing)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAccountNumber
    Public Shared Function pr_b_GetAgentIdFromAccountNumber(ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean]), connectionStringName As String) As DataSet
        ' Adds a connection string name but still passes no transaction; a Nothing or empty name
        ' again means the configured default.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentIdFromAccountNumber(Nothing, return_value, p_accountid, p_outclientid, [error], debug, connectionStringName)
        Return ds
    End Function

    ' Executes Sql Server Stored Procedure - pr_b_GetAgentIdFromAccountNumber
    Public Shared Function pr_b_GetAgentIdFromAccountNumber(transaction As DbTransaction, ByRef return_value As System.Nullable(Of [Int32]), p_accountid As System.Nullable(Of [Int32]), ByRef p_outclientid As System.Nullable(Of [Int32]), ByRef [error] As String, debug As System.Nullable(Of [Boolean])) As DataSet
        ' Runs within the caller's transaction and passes Nothing for the connection string name.
        ' The caller keeps ownership of the transaction's connection.
        Dim ds As DataSet = SqlStoredProcedureExecutor.pr_b_GetAgentIdFromAccountNumber(transaction, return_value, p_accountid, p_outclientid, [error], debug, Nothing)
        Return ds
    End Function

#End Region

End Class
