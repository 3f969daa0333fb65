' Wraps a set of SQL Server stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. Each full wrapper picks a database from a named or default connection
' string. It builds a stored-procedure command with a return value, the procedure's own inputs,
' two 4000-character in/out text parameters and a debug flag, then runs it inside the caller's
' transaction or on its own connection. Afterwards it copies the return value and the in/out text
' back through ByRef arguments. The shorter overloads only fill in Nothing for the transaction,
' the connection string name or both, and forward to a full overload.
Option Strict Off

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System


Partial Public Class SqlStoredProcedureExecutor

#Region " pr_p_GetSQLoanAnnexes "
    ''' <summary>
    ''' Runs pr_p_GetSQLoanAnnexes for one loancaseid and returns every result set it produces.
    ''' return_value, return_query and [error] are ByRef so the procedure's outputs reach the
    ''' caller. A transaction of Nothing means the command runs outside any caller transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanAnnexes(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Nothing and an empty name both choose the configured default connection string name. Any
        ' other name must match a configured connection string entry, or CreateDatabase fails
        ' before any command is built.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is of stored-procedure type, so SqlClient binds the parameters below by
        ' name. Each name added here must match a parameter the procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanAnnexes")
        ' For a ReturnValue parameter the value passed in is not sent to the server. It only gives
        ' the procedure's RETURN status a slot that is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is sent as DBNull, so the procedure receives SQL NULL. In
        ' SqlClient a parameter whose value is Nothing is treated as not supplied, which makes the
        ' procedure use its default or fail for a missing argument.
        If loancaseid.HasValue Then
            db.AddParameter(cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput lets the procedure read whatever text the caller passed in and overwrite it.
        ' AnsiString maps to varchar, so non-ANSI characters are not kept.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Variable-length output parameters need a Size so the provider can hold the returned
        ' value. Output text longer than 4000 characters comes back cut to 4000.
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' The debug flag gets the same treatment as the key argument: no value becomes SQL NULL
        ' rather than being left out.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from shared configuration on every call and must be set before
            ' execution, because it applies while the command runs.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' With a caller transaction, the command runs on that transaction's connection, so the
            ' transaction must belong to the same database that db points at. Without one, the
            ' library opens the connection itself.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet, because SqlClient fills
            ' them once all result sets have been read, and filling the DataSet does that. The
            ' IsDBNull guard means a NULL output leaves the caller's ByRef value unchanged. For
            ' example, if the caller passes return_query as "abc" and the procedure leaves it
            ' NULL, "abc" is still there after the call.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' This runs on both the success path and the exception path. The connection is closed
            ' only when no caller transaction was given, because with a transaction the connection
            ' belongs to the caller and must stay open until they commit or roll back.
            ' cmd.Connection can be Nothing if no connection was ever attached.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_p_GetSQLoanAnnexesSelector outside any transaction on the default configured
    ''' connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanAnnexesSelector(ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanAnnexesSelector(Nothing, return_value, loancaseid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs outside any transaction, on the named connection string or on the default when the name
    ''' is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanAnnexesSelector(ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQLoanAnnexesSelector(Nothing, return_value, loancaseid, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the given transaction on the default connection string, so the transaction must
    ''' come from that same database.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanAnnexesSelector(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanAnnexesSelector(transaction, return_value, loancaseid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Follows the same build, execute, read-back and close sequence as pr_p_GetSQLoanAnnexes with
    ''' the same parameter list, but calls a different procedure. Because the two share one
    ''' parameter layout, a change to one layout usually needs the same change in the other.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanAnnexesSelector(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Only this procedure name differs from the first wrapper in this region. The parameters
        ' below must match what this procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanAnnexesSelector")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A loancaseid without a value is sent as SQL NULL, so the procedure decides what a
        ' missing key means.
        If loancaseid.HasValue Then
            db.AddParameter(cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(cmd, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' As in the first wrapper, returned query text is capped at 4000 characters.
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The configured timeout applies to this call too. A timeout raises an exception, which
        ' skips the read-back but still reaches the Finally block.
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return status overwrites whatever the caller passed. For example, a procedure
            ' ending in RETURN 0 leaves return_value at 0 even if the caller sent 5.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped inside a caller transaction for the same ownership reason as
            ' above.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region " pr_p_GetSQLoanCaseFlowLoanCaseNo "
    ''' <summary>
    ''' Runs pr_p_GetSQLoanCaseFlowLoanCaseNo outside any transaction on the default connection,
    ''' keyed by orgelementid.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseFlowLoanCaseNo(ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanCaseFlowLoanCaseNo(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Outside any transaction, with connectionStringName choosing the database. Nothing or empty
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseFlowLoanCaseNo(ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQLoanCaseFlowLoanCaseNo(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseFlowLoanCaseNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanCaseFlowLoanCaseNo(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' The full wrapper that the three overloads above forward to. It follows the same sequence as
    ''' the other full wrappers, with orgelementid as the only procedure-specific input.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseFlowLoanCaseNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure is called by name, so renaming it on the server breaks this call at
        ' execution time, not at compile time.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanCaseFlowLoanCaseNo")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An orgelementid without a value becomes SQL NULL rather than an omitted parameter.
        If orgelementid.HasValue Then
            db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's return_query text is sent in, and the procedure may replace it.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on each call, so configuration changes apply
            ' to later calls without a restart of this class.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each output is guarded separately, so one NULL output does not stop the others from
            ' being copied back.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connections opened for a non-transactional call are closed here even if execution
            ' threw.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region " pr_p_GetSQLoanCaseNo "
    ''' <summary>
    ''' Runs pr_p_GetSQLoanCaseNo with a text select mode and an organisation key, outside any
    ''' transaction on the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseNo(ByRef return_value As Nullable(Of Integer), ByVal selectmode As String, ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanCaseNo(Nothing, return_value, selectmode, orgelementid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Outside any transaction, on the named or default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseNo(ByRef return_value As Nullable(Of Integer), ByVal selectmode As String, ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQLoanCaseNo(Nothing, return_value, selectmode, orgelementid, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal selectmode As String, ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanCaseNo(transaction, return_value, selectmode, orgelementid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' The full wrapper for this region. It differs from the others by taking a string input,
    ''' selectmode, before orgelementid, in the same order the parameters are added to the command
    ''' below.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanCaseNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal selectmode As String, ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanCaseNo")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Strings use an IsNot Nothing test instead of HasValue. Only Nothing becomes SQL NULL,
        ' and any other string is sent as given.
        If selectmode IsNot Nothing Then
            db.AddParameter(cmd, "@selectmode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, selectmode)
        Else
            db.AddParameter(cmd, "@selectmode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Size is set after either branch, so it also applies when NULL is sent. An input longer
        ' than 10 characters is cut to 10. For example, a 12-character mode arrives as its first
        ' 10 characters.
        cmd.Parameters("@selectmode").Size = 10
        If orgelementid.HasValue Then
            db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The in/out text parameters follow the procedure-specific inputs, the same layout every
        ' wrapper here uses.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The configured timeout is applied before execution, as in the other wrappers.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return status, query text and error text are copied back only after the DataSet
            ' is filled.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-owned transaction keeps its connection open, and a self-opened connection
            ' is closed.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region " pr_p_GetSQLoanNumberAnnexPre "
    ''' <summary>
    ''' Runs pr_p_GetSQLoanNumberAnnexPre with three integer keys, outside any transaction on the
    ''' default connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberAnnexPre(ByRef return_value As Nullable(Of Integer), ByVal caseno As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanNumberAnnexPre(Nothing, return_value, caseno, orgelementid, schemepurposeid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Outside any transaction, with a chosen connection string name.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberAnnexPre(ByRef return_value As Nullable(Of Integer), ByVal caseno As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQLoanNumberAnnexPre(Nothing, return_value, caseno, orgelementid, schemepurposeid, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberAnnexPre(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal caseno As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanNumberAnnexPre(transaction, return_value, caseno, orgelementid, schemepurposeid, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function pr_p_GetSQLoanNumberAnnexPre(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal caseno As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_p_GetSQLoanNumberAnnexPre")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The checks on the three keys run separately, so any mix of present and missing keys
        ' reaches the procedure unchanged.
        If caseno.HasValue Then
            db.AddParameter(cmd, "@caseNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, caseno)
        Else
            db.AddParameter(cmd, "@caseNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If orgelementid.HasValue Then
            db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(cmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' schemepurposeid is the last procedure-specific input, added before the shared in/out
        ' text parameters.
        If schemepurposeid.HasValue Then
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            db.AddParameter(cmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The query text parameter uses the same 4000-character in/out handling as the other
        ' wrappers.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The command timeout comes from configuration, as in every wrapper here.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(cmd)
            Else
                dataSetValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A non-NULL return status replaces the caller's return_value, and a NULL one leaves
            ' it untouched.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block closes only connections that this call opened itself.
            If transaction Is Nothing Then
                If cmd.Connection Is Nothing = False Then
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
#End Region

#Region " pr_p_GetSQLoanNumberSelector "
    ''' <summary>
    ''' Runs pr_p_GetSQLoanNumberSelector for one loancaseid outside any transaction, with no
    ''' connection name, by forwarding to the overload that takes a transaction and a connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberSelector(ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanNumberSelector(Nothing, return_value, loancaseid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Outside any transaction, passing the connection string name through unchanged.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberSelector(ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_p_GetSQLoanNumberSelector(Nothing, return_value, loancaseid, return_query, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Inside the caller's transaction with no connection name, so the forwarded call uses the
    ''' default configured connection string.
    ''' </summary>
    Public Shared Function pr_p_GetSQLoanNumberSelector(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal loancaseid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_p_GetSQLoanNumberSelector(transaction, return_value, loancaseid, return_query, [error], debug, Nothing)
    End Function
#End Region

End Class
