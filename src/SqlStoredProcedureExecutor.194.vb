' Wraps a set of read-only stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. For each procedure, the shorter overloads fill in a missing
' transaction or connection-string name and pass everything to one full overload, which does the
' actual work. That full overload picks a Database from the given connection-string name or from
' ConfigManager's default, then builds a stored-procedure command. It binds a return value, the
' optional inputs, an in/out error string and a debug flag, then runs the command inside or
' outside the caller's transaction. Afterwards it copies the return value and error text back
' through the ByRef arguments.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Full worker for pr_s_getNHFSummary: one optional salary date plus the shared return-value,
    ''' error and debug parameters. The ByRef return_value and [error] are both sent in and, when
    ''' the procedure yields non-null values, overwritten on exit.
    ''' </summary>
    Public Overloads Shared Function pr_s_getNHFSummary(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, so "" and
        ' Nothing behave the same; only a non-empty name selects a different configured database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command carries only the procedure name here; the parameters added next are bound by
        ' name, and these names must match the procedure's declared parameters.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getNHFSummary")
        ' A ReturnValue-direction parameter's incoming value is not sent to the server; the
        ' caller's return_value only matters as the value kept when nothing comes back.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing nullable date is sent as DBNull.Value, which the procedure receives as SQL
        ' NULL rather than a default date.
        If p_salarydate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
        Else
            db.AddParameter(dbCommand, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's current [error] text is sent in as well as read back, so a leftover message
        ' from an earlier call goes to the procedure unless the caller clears it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size for the returned text to be read
        ' back; 4000 sets how many characters of the error message can come back.
        dbCommand.Parameters("@error").Size = 4000
        ' As with the date, a Nothing debug flag becomes SQL NULL, so the procedure's own handling
        ' of NULL decides the behaviour.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and applies to this one execution, including
            ' reading every result set into the DataSet.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Open Connection.
            Dim result As DataSet
            ' With no transaction, the Database object opens and closes its own connection. With a
            ' transaction, the command runs on that transaction's connection so it sees the
            ' caller's uncommitted work.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed all result
            ' sets, which is when ADO.NET makes them available. A DBNull leaves return_value
            ' untouched. For example, a caller passing 5 keeps 5 if the procedure returns nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' The same rule applies to the error text: a NULL from the procedure leaves the
            ' caller's [error] string exactly as it was passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return result
        Catch e As Exception
            ' On any failure the exception reaches the caller before the copy-back steps, so
            ' return_value and [error] keep their incoming values.
            Throw e
        Finally
            ' The connection is closed here only for the non-transactional path. A transaction's
            ' connection stays open because the caller still needs it to commit or roll back.
            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Convenience overload: no transaction and the default configured connection, forwarding to
    ''' the seven-argument worker below.
    ''' </summary>
    Public Shared Function pr_s_getPayrollSummaries(ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByVal p_parentorgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getPayrollSummaries(Nothing, return_value, p_salarydate, p_parentorgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Same as above but on a named connection; a Nothing or empty name still ends up at the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_s_getPayrollSummaries(ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByVal p_parentorgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getPayrollSummaries(Nothing, return_value, p_salarydate, p_parentorgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection; the transaction's connection
    ''' is left open afterwards.
    ''' </summary>
    Public Shared Function pr_s_getPayrollSummaries(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByVal p_parentorgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getPayrollSummaries(transaction, return_value, p_salarydate, p_parentorgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full worker for pr_s_getPayrollSummaries. It follows the same steps as the NHF summary
    ''' worker above, adding an optional parent org element id after the salary date.
    ''' </summary>
    Public Shared Function pr_s_getPayrollSummaries(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_salarydate As Nullable(Of DateTime), ByVal p_parentorgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            ' The default-connection fallback is repeated in every worker, so changing
            ' ConfigManager.ConnectionStringName moves all of these procedures together.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getPayrollSummaries")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_salarydate IsNot Nothing Then
            ' A supplied date is passed as the boxed nullable; a Nothing date becomes SQL NULL on
            ' the next branch.
            db.AddParameter(dbCommand, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
        Else
            db.AddParameter(dbCommand, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A Nothing org element id is sent as SQL NULL, not as zero. An id of 0 is sent as the
        ' value 0, so the two can reach the procedure as different cases.
        If p_parentorgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_parentOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parentorgelementid)
        Else
            db.AddParameter(dbCommand, "@p_parentOrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Caps the error text read back at 4000 characters, matching the other workers so every
        ' procedure's error output is sized the same.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Open Connection.
            Dim result As DataSet
            If (transaction Is Nothing) Then
                ' The no-transaction path leaves opening and closing the connection to the
                ' Database object; the Finally block below adds a close only if the connection is
                ' still open.
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return value copy-back happens only after a successful execution; a NULL leaves the
            ' caller's value as passed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' Skipping the close when a transaction is given keeps the caller's connection usable
            ' for later commands in the same transaction.
            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' pr_s_getRelief takes no business inputs; only return value, error and debug are exchanged.
    ''' This overload uses no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_s_getRelief(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getRelief(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant with no transaction.
    ''' </summary>
    Public Shared Function pr_s_getRelief(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getRelief(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional variant on the default connection.
    ''' </summary>
    Public Shared Function pr_s_getRelief(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getRelief(transaction, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full worker for pr_s_getRelief: three parameters are bound, and the rest of the flow matches
    ''' the other workers.
    ''' </summary>
    Public Shared Function pr_s_getRelief(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getRelief")
        ' Only the return value, error and debug parameters are bound, so the result depends
        ' solely on the procedure's own query and the connection chosen.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Open Connection.
            Dim result As DataSet
            If (transaction Is Nothing) Then
                ' The DataSet holds one table per result set the procedure returns, in the order
                ' they are produced.
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' pr_s_getReliefDetails with one optional allowance/deduction id; no transaction, default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_s_getReliefDetails(ByRef return_value As Nullable(Of Int32), ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getReliefDetails(Nothing, return_value, p_allowancedeductionid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant; an empty name still means the default.
    ''' </summary>
    Public Shared Function pr_s_getReliefDetails(ByRef return_value As Nullable(Of Int32), ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getReliefDetails(Nothing, return_value, p_allowancedeductionid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional variant on the default connection.
    ''' </summary>
    Public Shared Function pr_s_getReliefDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getReliefDetails(transaction, return_value, p_allowancedeductionid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full worker for pr_s_getReliefDetails; same flow as the others with one optional integer
    ''' input.
    ''' </summary>
    Public Shared Function pr_s_getReliefDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_allowancedeductionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getReliefDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing id becomes SQL NULL. Passing 0 instead sends the number 0, which the procedure
        ' may treat differently from NULL.
        If p_allowancedeductionid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_allowanceDeductionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_allowancedeductionid)
        Else
            db.AddParameter(dbCommand, "@p_allowanceDeductionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Open Connection.
            Dim result As DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The return value comes back as Object and is assigned to a Nullable(Of Int32) by
                ' implicit conversion; a DBNull result is filtered out first.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' pr_s_getRentAllowanceDeduction with no business inputs; no transaction, default connection.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeduction(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getRentAllowanceDeduction(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeduction(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getRentAllowanceDeduction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional variant on the default connection.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getRentAllowanceDeduction(transaction, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full worker for pr_s_getRentAllowanceDeduction; it binds only the return value, error and
    ''' debug parameters.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getRentAllowanceDeduction")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sets the same 4000-character cap on the returned error text as the other workers.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Open Connection.
            Dim result As DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                ' The transaction must belong to the same database the connection-string name
                ' points at, because the command is executed on the transaction's connection.
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' Connection cleanup follows the same rule as the other workers: close only when no
            ' transaction was supplied.
            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' pr_s_getRentAllowanceDeductionList with no business inputs; no transaction, default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeductionList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getRentAllowanceDeductionList(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeductionList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getRentAllowanceDeductionList(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional variant on the default connection.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeductionList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getRentAllowanceDeductionList(transaction, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full worker for pr_s_getRentAllowanceDeductionList. Apart from the debug parameter's
    ''' spelling, it matches the rent allowance deduction worker.
    ''' </summary>
    Public Shared Function pr_s_getRentAllowanceDeductionList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_s_getRentAllowanceDeductionList")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' The debug parameter is spelled "@debug" here, unlike "@Debug" in the other workers. The
        ' name sent is exactly this spelling, so it has to match this procedure's declaration.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            ' Open Connection.
            Dim result As DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' As in every worker, the return value is copied back only after the result sets have
            ' been fully read.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' The open-state check avoids closing a connection that never opened or was already
            ' closed by the Database object.
            If transaction Is Nothing AndAlso dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' pr_s_getSalary with an optional salary-year date and org element id; it forwards with no
    ''' transaction and Nothing as the connection name.
    ''' </summary>
    Public Shared Function pr_s_getSalary(ByRef return_value As Nullable(Of Int32), ByVal p_salaryforyear As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getSalary(Nothing, return_value, p_salaryforyear, p_orgelementid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection variant of pr_s_getSalary, forwarding with no transaction.
    ''' </summary>
    Public Shared Function pr_s_getSalary(ByRef return_value As Nullable(Of Int32), ByVal p_salaryforyear As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_getSalary(Nothing, return_value, p_salaryforyear, p_orgelementid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional variant of pr_s_getSalary; it forwards Nothing as the connection name, so the
    ''' configured default connection is meant.
    ''' </summary>
    Public Shared Function pr_s_getSalary(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_salaryforyear As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_getSalary(transaction, return_value, p_salaryforyear, p_orgelementid, [error], debug, Nothing)
    End Function
End Class
